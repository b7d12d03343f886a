' Builds the empty work-table rows for the annual report. J07026FS1 fills JISYFINP1 and J07026FS2
' fills JISYFINP2, and both follow the same three steps. Each method first deletes every row of
' its table. It then reads NENDO, TCD and HCD keys from JISY08F21B, filtered by Me.gﾈﾝﾄﾞ,
' Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the g選択 mode, together with either Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or the SEL flag in
' 保険者マスタ. Finally it inserts one row per key, with the first fifteen report columns null and the
' other 150 set to zero. Both methods share the Me.db wrapper and those instance values, which
' must be set before a call, and each method either returns True or throws an exception prefixed
' with its own name.
Partial Public Class ClsPrtput

    ''' <summary>
    ''' 事業年報用ワークテーブル作成　（総括部）
    ''' </summary>
    Public Function J07026FS1(ByVal g選択 As Integer) As Boolean

        ' Declared outside the Try so that the Finally block can dispose it. It stays Nothing if
        ' the delete or ExecuteSql2 throws before the assignment, and the Finally guard allows for
        ' that case.
        Dim reader As Odbc.OdbcDataReader = Nothing
        ' Becomes True only after the delete, the select and every insert have finished. Because
        ' the Catch always rethrows, this False start value is never returned, so the caller gets
        ' either True or an exception.
        Dim OK As Boolean = False

        '事業年報ワークテーブルクリア
        Dim WW_SQL As String = "delete from JISYFINP1;"

        ' Each selected column gets a tb1_ alias, and the insert loop reads values back by exactly
        ' those alias strings. Renaming an alias on one side only compiles fine but fails at run
        ' time when the reader looks the name up.
        Dim sql2 As String = "select "
        sql2 &= " tb1.NENDO as tb1_NENDO"
        sql2 &= ",tb1.TCD as tb1_TCD"
        sql2 &= ",tb1.HCD as tb1_HCD"
        ' A row of JISY08F21B passes the filter below only when DIV = 1 and HCD lies between 1 and
        ' 299; the literals 001 and 299 are numeric. Both conditions apply in either mode, so with
        ' g選択 = 0 a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 300 selects nothing. In the g選択 = 1 branch, the scalar
        ' subquery into 保険者マスタ must yield at most one SEL for a TCD and HCD pair. If no master row
        ' exists, the subquery yields null, which never equals 1, so that HCD is dropped.
        sql2 &= " from JISY08F21B as tb1"
        ' The filter is built by concatenation. NENDO is compared as a quoted text literal, while
        ' TCD and HCD are compared as bare numbers. g選択 is spliced in as a literal, so the
        ' database itself picks the branch. With g選択 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 12, the condition
        ' reads (HCD = 12 and 0 = 0) or (SEL = 1 and 0= 1), which reduces to HCD = 12. With g選択 =
        ' 1, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is ignored. Any other value makes both branches false, and no keys are
        ' selected.
        sql2 &= "  where tb1.NENDO =  '" & Me.gﾈﾝﾄﾞ & "' " & " and " _
             & " tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " _
             & " (" _
             & "(tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and " _
                   & "  " & g選択.ToString & " = 0) or " _
             & "( " _
                   & "(select SEL from 保険者マスタ where " _
                   & " TCD = tb1.TCD " & " and " _
                   & " HCD = tb1.HCD) " _
                   & " = 1 " _
                   & " and " _
                        & "  " & g選択.ToString & "= 1" _
                        & "))  and " _
             & " tb1.HCD between 001 and 299 " & " and " _
             & " tb1.DIV" _
             & " = 1"

        ' All database work sits inside one Try. A failure anywhere from the delete to the last
        ' insert therefore reaches the same Catch and the same Finally.
        Try
            ' Clearing runs before the select, even when the select later finds nothing. An empty
            ' key set therefore leaves JISYFINP1 empty rather than holding rows from an earlier
            ' run.
            Me.db.ExecuteSql(WW_SQL, -1)

            ' The select goes through ExecuteSql2, whose return value is used as an
            ' OdbcDataReader. The delete and the inserts use ExecuteSql and ignore any result it
            ' returns.
            reader = db.ExecuteSql2(sql2, -1)

            ' HasRows only short-cuts the empty case, because Read would return False at once
            ' anyway. Either way the method still reaches OK = True after zero inserts.
            If reader.HasRows = True Then
                ' Builds and runs one insert for each key row while the reader stays open on that
                ' row. Nothing is batched, so n selected keys mean n separate ExecuteSql calls.
                While reader.Read = True
                    'Insert文
                    Dim InsertSql = "insert into JISYFINP1("
                    ' The column list must match the values list built after "values(" position
                    ' for position: three key columns followed by 165 report columns.
                    InsertSql &= "  NENDO"
                    InsertSql &= " ,TCD"
                    InsertSql &= " ,HCD"
                    ' J101001 to J101015 are the fifteen columns that receive null in the values
                    ' list.
                    InsertSql &= " ,J101001"
                    InsertSql &= " ,J101002"
                    InsertSql &= " ,J101003"
                    InsertSql &= " ,J101004"
                    InsertSql &= " ,J101005"
                    InsertSql &= " ,J101006"
                    InsertSql &= " ,J101007"
                    InsertSql &= " ,J101008"
                    InsertSql &= " ,J101009"
                    InsertSql &= " ,J101010"
                    InsertSql &= " ,J101011"
                    InsertSql &= " ,J101012"
                    InsertSql &= " ,J101013"
                    InsertSql &= " ,J101014"
                    InsertSql &= " ,J101015"
                    ' Every column from J101101 down to J116115 receives 0. That covers nine
                    ' blocks, J1011xx to J1019xx, of fifteen columns each (135), plus the J1161xx
                    ' block (15), for 150 in all.
                    InsertSql &= " ,J101101"
                    InsertSql &= " ,J101102"
                    InsertSql &= " ,J101103"
                    InsertSql &= " ,J101104"
                    InsertSql &= " ,J101105"
                    InsertSql &= " ,J101106"
                    InsertSql &= " ,J101107"
                    InsertSql &= " ,J101108"
                    InsertSql &= " ,J101109"
                    InsertSql &= " ,J101110"
                    InsertSql &= " ,J101111"
                    InsertSql &= " ,J101112"
                    InsertSql &= " ,J101113"
                    InsertSql &= " ,J101114"
                    InsertSql &= " ,J101115"
                    InsertSql &= " ,J101201"
                    InsertSql &= " ,J101202"
                    InsertSql &= " ,J101203"
                    InsertSql &= " ,J101204"
                    InsertSql &= " ,J101205"
                    InsertSql &= " ,J101206"
                    InsertSql &= " ,J101207"
                    InsertSql &= " ,J101208"
                    InsertSql &= " ,J101209"
                    InsertSql &= " ,J101210"
                    InsertSql &= " ,J101211"
                    InsertSql &= " ,J101212"
                    InsertSql &= " ,J101213"
                    InsertSql &= " ,J101214"
                    InsertSql &= " ,J101215"
                    InsertSql &= " ,J101301"
                    InsertSql &= " ,J101302"
                    InsertSql &= " ,J101303"
                    InsertSql &= " ,J101304"
                    InsertSql &= " ,J101305"
                    InsertSql &= " ,J101306"
                    InsertSql &= " ,J101307"
                    InsertSql &= " ,J101308"
                    InsertSql &= " ,J101309"
                    InsertSql &= " ,J101310"
                    InsertSql &= " ,J101311"
                    InsertSql &= " ,J101312"
                    InsertSql &= " ,J101313"
                    InsertSql &= " ,J101314"
                    InsertSql &= " ,J101315"
                    InsertSql &= " ,J101401"
                    InsertSql &= " ,J101402"
                    InsertSql &= " ,J101403"
                    InsertSql &= " ,J101404"
                    InsertSql &= " ,J101405"
                    InsertSql &= " ,J101406"
                    InsertSql &= " ,J101407"
                    InsertSql &= " ,J101408"
                    InsertSql &= " ,J101409"
                    InsertSql &= " ,J101410"
                    InsertSql &= " ,J101411"
                    InsertSql &= " ,J101412"
                    InsertSql &= " ,J101413"
                    InsertSql &= " ,J101414"
                    InsertSql &= " ,J101415"
                    InsertSql &= " ,J101501"
                    InsertSql &= " ,J101502"
                    InsertSql &= " ,J101503"
                    InsertSql &= " ,J101504"
                    InsertSql &= " ,J101505"
                    InsertSql &= " ,J101506"
                    InsertSql &= " ,J101507"
                    InsertSql &= " ,J101508"
                    InsertSql &= " ,J101509"
                    InsertSql &= " ,J101510"
                    InsertSql &= " ,J101511"
                    InsertSql &= " ,J101512"
                    InsertSql &= " ,J101513"
                    InsertSql &= " ,J101514"
                    InsertSql &= " ,J101515"
                    InsertSql &= " ,J101601"
                    InsertSql &= " ,J101602"
                    InsertSql &= " ,J101603"
                    InsertSql &= " ,J101604"
                    InsertSql &= " ,J101605"
                    InsertSql &= " ,J101606"
                    InsertSql &= " ,J101607"
                    InsertSql &= " ,J101608"
                    InsertSql &= " ,J101609"
                    InsertSql &= " ,J101610"
                    InsertSql &= " ,J101611"
                    InsertSql &= " ,J101612"
                    InsertSql &= " ,J101613"
                    InsertSql &= " ,J101614"
                    InsertSql &= " ,J101615"
                    InsertSql &= " ,J101701"
                    InsertSql &= " ,J101702"
                    InsertSql &= " ,J101703"
                    InsertSql &= " ,J101704"
                    InsertSql &= " ,J101705"
                    InsertSql &= " ,J101706"
                    InsertSql &= " ,J101707"
                    InsertSql &= " ,J101708"
                    InsertSql &= " ,J101709"
                    InsertSql &= " ,J101710"
                    InsertSql &= " ,J101711"
                    InsertSql &= " ,J101712"
                    InsertSql &= " ,J101713"
                    InsertSql &= " ,J101714"
                    InsertSql &= " ,J101715"
                    InsertSql &= " ,J101801"
                    InsertSql &= " ,J101802"
                    InsertSql &= " ,J101803"
                    InsertSql &= " ,J101804"
                    InsertSql &= " ,J101805"
                    InsertSql &= " ,J101806"
                    InsertSql &= " ,J101807"
                    InsertSql &= " ,J101808"
                    InsertSql &= " ,J101809"
                    InsertSql &= " ,J101810"
                    InsertSql &= " ,J101811"
                    InsertSql &= " ,J101812"
                    InsertSql &= " ,J101813"
                    InsertSql &= " ,J101814"
                    InsertSql &= " ,J101815"
                    InsertSql &= " ,J101901"
                    InsertSql &= " ,J101902"
                    InsertSql &= " ,J101903"
                    InsertSql &= " ,J101904"
                    InsertSql &= " ,J101905"
                    InsertSql &= " ,J101906"
                    InsertSql &= " ,J101907"
                    InsertSql &= " ,J101908"
                    InsertSql &= " ,J101909"
                    InsertSql &= " ,J101910"
                    InsertSql &= " ,J101911"
                    InsertSql &= " ,J101912"
                    InsertSql &= " ,J101913"
                    InsertSql &= " ,J101914"
                    InsertSql &= " ,J101915"
                    ' The J1161xx block breaks the J101 prefix but keeps the same 01 to 15
                    ' numbering. It is zero-filled like the blocks before it and closes the column
                    ' list.
                    InsertSql &= " ,J116101"
                    InsertSql &= " ,J116102"
                    InsertSql &= " ,J116103"
                    InsertSql &= " ,J116104"
                    InsertSql &= " ,J116105"
                    InsertSql &= " ,J116106"
                    InsertSql &= " ,J116107"
                    InsertSql &= " ,J116108"
                    InsertSql &= " ,J116109"
                    InsertSql &= " ,J116110"
                    InsertSql &= " ,J116111"
                    InsertSql &= " ,J116112"
                    InsertSql &= " ,J116113"
                    InsertSql &= " ,J116114"
                    InsertSql &= " ,J116115"
                    ' By this point 168 names have been appended (3 keys + 15 + 150). The values
                    ' list must supply exactly 168 entries, or the database rejects the statement.
                    InsertSql &= ")"
                    InsertSql &= " values("
                    ' NENDO is written back as a quoted text literal, matching how the filter
                    ' compared it. The value is inserted exactly as read, with no escaping, so a
                    ' single quote inside it would break the statement.
                    InsertSql += " '" + reader("tb1_NENDO") + "'"
                    ' TCD and HCD go in unquoted via ToString. The filter matched them by equality
                    ' and by range, so they are never null here.
                    InsertSql &= "," + reader("tb1_TCD").ToString()
                    InsertSql &= "," + reader("tb1_HCD").ToString()
                    ' Values follow the column order. The trailing comment on each line names the
                    ' column that value lands in, and those comments are the only visible check
                    ' that positions stay aligned. These fifteen values are null rather than 0.
                    InsertSql &= ",null" 'J101001
                    InsertSql &= ",null" 'J101002
                    InsertSql &= ",null" 'J101003
                    InsertSql &= ",null" 'J101004
                    InsertSql &= ",null" 'J101005
                    InsertSql &= ",null" 'J101006
                    InsertSql &= ",null" 'J101007
                    InsertSql &= ",null" 'J101008
                    InsertSql &= ",null" 'J101009
                    InsertSql &= ",null" 'J101010
                    InsertSql &= ",null" 'J101011
                    InsertSql &= ",null" 'J101012
                    InsertSql &= ",null" 'J101013
                    InsertSql &= ",null" 'J101014
                    InsertSql &= ",null" 'J101015
                    ' From here on, all 150 remaining values are 0, so every J1011xx to J1161xx
                    ' column starts as a number instead of null.
                    InsertSql &= ",0" 'J101101
                    InsertSql &= ",0" 'J101102
                    InsertSql &= ",0" 'J101103
                    InsertSql &= ",0" 'J101104
                    InsertSql &= ",0" 'J101105
                    InsertSql &= ",0" 'J101106
                    InsertSql &= ",0" 'J101107
                    InsertSql &= ",0" 'J101108
                    InsertSql &= ",0" 'J101109
                    InsertSql &= ",0" 'J101110
                    InsertSql &= ",0" 'J101111
                    InsertSql &= ",0" 'J101112
                    InsertSql &= ",0" 'J101113
                    InsertSql &= ",0" 'J101114
                    InsertSql &= ",0" 'J101115
                    InsertSql &= ",0" 'J101201
                    InsertSql &= ",0" 'J101202
                    InsertSql &= ",0" 'J101203
                    InsertSql &= ",0" 'J101204
                    InsertSql &= ",0" 'J101205
                    InsertSql &= ",0" 'J101206
                    InsertSql &= ",0" 'J101207
                    InsertSql &= ",0" 'J101208
                    InsertSql &= ",0" 'J101209
                    InsertSql &= ",0" 'J101210
                    InsertSql &= ",0" 'J101211
                    InsertSql &= ",0" 'J101212
                    InsertSql &= ",0" 'J101213
                    InsertSql &= ",0" 'J101214
                    InsertSql &= ",0" 'J101215
                    InsertSql &= ",0" 'J101301
                    InsertSql &= ",0" 'J101302
                    InsertSql &= ",0" 'J101303
                    InsertSql &= ",0" 'J101304
                    InsertSql &= ",0" 'J101305
                    InsertSql &= ",0" 'J101306
                    InsertSql &= ",0" 'J101307
                    InsertSql &= ",0" 'J101308
                    InsertSql &= ",0" 'J101309
                    InsertSql &= ",0" 'J101310
                    InsertSql &= ",0" 'J101311
                    InsertSql &= ",0" 'J101312
                    InsertSql &= ",0" 'J101313
                    InsertSql &= ",0" 'J101314
                    InsertSql &= ",0" 'J101315
                    InsertSql &= ",0" 'J101401
                    InsertSql &= ",0" 'J101402
                    InsertSql &= ",0" 'J101403
                    InsertSql &= ",0" 'J101404
                    InsertSql &= ",0" 'J101405
                    InsertSql &= ",0" 'J101406
                    InsertSql &= ",0" 'J101407
                    InsertSql &= ",0" 'J101408
                    InsertSql &= ",0" 'J101409
                    InsertSql &= ",0" 'J101410
                    InsertSql &= ",0" 'J101411
                    InsertSql &= ",0" 'J101412
                    InsertSql &= ",0" 'J101413
                    InsertSql &= ",0" 'J101414
                    InsertSql &= ",0" 'J101415
                    InsertSql &= ",0" 'J101501
                    InsertSql &= ",0" 'J101502
                    InsertSql &= ",0" 'J101503
                    InsertSql &= ",0" 'J101504
                    InsertSql &= ",0" 'J101505
                    InsertSql &= ",0" 'J101506
                    InsertSql &= ",0" 'J101507
                    InsertSql &= ",0" 'J101508
                    InsertSql &= ",0" 'J101509
                    InsertSql &= ",0" 'J101510
                    InsertSql &= ",0" 'J101511
                    InsertSql &= ",0" 'J101512
                    InsertSql &= ",0" 'J101513
                    InsertSql &= ",0" 'J101514
                    InsertSql &= ",0" 'J101515
                    InsertSql &= ",0" 'J101601
                    InsertSql &= ",0" 'J101602
                    InsertSql &= ",0" 'J101603
                    InsertSql &= ",0" 'J101604
                    InsertSql &= ",0" 'J101605
                    InsertSql &= ",0" 'J101606
                    InsertSql &= ",0" 'J101607
                    InsertSql &= ",0" 'J101608
                    InsertSql &= ",0" 'J101609
                    InsertSql &= ",0" 'J101610
                    InsertSql &= ",0" 'J101611
                    InsertSql &= ",0" 'J101612
                    InsertSql &= ",0" 'J101613
                    InsertSql &= ",0" 'J101614
                    InsertSql &= ",0" 'J101615
                    InsertSql &= ",0" 'J101701
                    InsertSql &= ",0" 'J101702
                    InsertSql &= ",0" 'J101703
                    InsertSql &= ",0" 'J101704
                    InsertSql &= ",0" 'J101705
                    InsertSql &= ",0" 'J101706
                    InsertSql &= ",0" 'J101707
                    InsertSql &= ",0" 'J101708
                    InsertSql &= ",0" 'J101709
                    InsertSql &= ",0" 'J101710
                    InsertSql &= ",0" 'J101711
                    InsertSql &= ",0" 'J101712
                    InsertSql &= ",0" 'J101713
                    InsertSql &= ",0" 'J101714
                    InsertSql &= ",0" 'J101715
                    InsertSql &= ",0" 'J101801
                    InsertSql &= ",0" 'J101802
                    InsertSql &= ",0" 'J101803
                    InsertSql &= ",0" 'J101804
                    InsertSql &= ",0" 'J101805
                    InsertSql &= ",0" 'J101806
                    InsertSql &= ",0" 'J101807
                    InsertSql &= ",0" 'J101808
                    InsertSql &= ",0" 'J101809
                    InsertSql &= ",0" 'J101810
                    InsertSql &= ",0" 'J101811
                    InsertSql &= ",0" 'J101812
                    InsertSql &= ",0" 'J101813
                    InsertSql &= ",0" 'J101814
                    InsertSql &= ",0" 'J101815
                    InsertSql &= ",0" 'J101901
                    InsertSql &= ",0" 'J101902
                    InsertSql &= ",0" 'J101903
                    InsertSql &= ",0" 'J101904
                    InsertSql &= ",0" 'J101905
                    InsertSql &= ",0" 'J101906
                    InsertSql &= ",0" 'J101907
                    InsertSql &= ",0" 'J101908
                    InsertSql &= ",0" 'J101909
                    InsertSql &= ",0" 'J101910
                    InsertSql &= ",0" 'J101911
                    InsertSql &= ",0" 'J101912
                    InsertSql &= ",0" 'J101913
                    InsertSql &= ",0" 'J101914
                    InsertSql &= ",0" 'J101915
                    ' These are the last fifteen zeros, for the J1161xx columns. This block must
                    ' stay last to line up with the end of the column list.
                    InsertSql &= ",0" 'J116101
                    InsertSql &= ",0" 'J116102
                    InsertSql &= ",0" 'J116103
                    InsertSql &= ",0" 'J116104
                    InsertSql &= ",0" 'J116105
                    InsertSql &= ",0" 'J116106
                    InsertSql &= ",0" 'J116107
                    InsertSql &= ",0" 'J116108
                    InsertSql &= ",0" 'J116109
                    InsertSql &= ",0" 'J116110
                    InsertSql &= ",0" 'J116111
                    InsertSql &= ",0" 'J116112
                    InsertSql &= ",0" 'J116113
                    InsertSql &= ",0" 'J116114
                    InsertSql &= ",0" 'J116115
                    ' Closes the values list and ends the statement with a semicolon, the same
                    ' terminator the delete uses.
                    InsertSql &= ");"
                    ' Each insert is sent as soon as it is built. A failure on any row jumps to
                    ' the Catch. Nothing in this method opens or rolls back a transaction, so the
                    ' delete and any rows already inserted stay as the database applied them.
                    Me.db.ExecuteSql(InsertSql, -1)

                End While

            End If

            ' Reached only when the delete, the select and every insert have succeeded, including
            ' the case of zero rows.
            OK = True

        Catch ex As Exception
            ' Prefixes the original message with the method name and keeps the original exception
            ' as InnerException. The caller can then tell which of the two builders failed, for
            ' example "J07026FS1 " followed by the driver's text.
            Throw New Exception("J07026FS1 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure. The Nothing check covers a failure in the delete or
            ' in ExecuteSql2 that happens before the reader is assigned.
            If reader IsNot Nothing Then reader.Dispose()
        End Try

        ' Always True when reached, because every failure path leaves through the rethrow above.
        Return OK
    End Function

    ''' <summary>
    ''' 事業年報用ワークテーブル作成 （財政収支部）
    ''' </summary>
    Public Function J07026FS2(ByVal g選択 As Integer) As Boolean

        ' Plays the same role as in J07026FS1 but for JISYFINP2. It is declared outside the Try so
        ' the Finally can release it, and it stays Nothing until ExecuteSql2 returns.
        Dim reader As Odbc.OdbcDataReader = Nothing
        ' Set only after all work succeeds. With the rethrowing Catch, the caller receives either
        ' True or an exception.
        Dim OK As Boolean = False

        '事業年報ワークテーブルクリア
        Dim WW_SQL As String = "delete from JISYFINP2;"

        ' The key query is identical to the one in J07026FS1, so both work tables receive the same
        ' NENDO, TCD and HCD set for the same instance values and g選択. Changing the filter in one
        ' method without the other makes the two tables cover different keys.
        Dim sql2 As String = "select "
        sql2 &= " tb1.NENDO as tb1_NENDO"
        sql2 &= ",tb1.TCD as tb1_TCD"
        sql2 &= ",tb1.HCD as tb1_HCD"
        ' Keeps only DIV = 1 rows with HCD from 1 to 299, in either mode. With g選択 = 1, a TCD and
        ' HCD pair is kept only when its single 保険者マスタ row has SEL = 1; without a master row the
        ' subquery gives null and the key is skipped.
        sql2 &= " from JISY08F21B as tb1"
        ' The mode is spliced in as a literal. With g選択 = 1, the text reads (HCD = x and 1 = 0) or
        ' (SEL = 1 and 1= 1), so gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ has no effect and every SEL-flagged HCD under the
        ' TCD is picked. With g選択 = 2, both branches are false and JISYFINP2 ends up empty.
        sql2 &= "  where tb1.NENDO =  '" & Me.gﾈﾝﾄﾞ & "' " & " and " _
             & " tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " _
             & " (" _
             & "(tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and " _
                   & "  " & g選択.ToString & " = 0) or " _
             & "( " _
                   & "(select SEL from 保険者マスタ where " _
                   & " TCD = tb1.TCD " & " and " _
                   & " HCD = tb1.HCD) " _
                   & " = 1 " _
                   & " and " _
                        & "  " & g選択.ToString & "= 1" _
                        & "))  and " _
             & " tb1.HCD between 001 and 299 " & " and " _
             & " tb1.DIV" _
             & " = 1"

        ' The delete, the select and the inserts share one Try, so a failure at any step is
        ' reported under this method's name.
        Try
            ' Clears only JISYFINP2, before any keys are read; JISYFINP1 is left as J07026FS1 left
            ' it.
            Me.db.ExecuteSql(WW_SQL, -1)

            ' The reader stays open through the whole insert loop and is released only in Finally.
            reader = db.ExecuteSql2(sql2, -1)

            ' An empty key set skips the loop, leaving the freshly cleared table empty, and the
            ' method still returns True.
            If reader.HasRows = True Then
                ' Runs one insert per key row, issued immediately and not batched.
                While reader.Read = True
                    'Insert文
                    Dim InsertSql = "insert into JISYFINP2("
                    ' This table has the same shape as JISYFINP1, with J2 prefixes in place of J1:
                    ' 3 keys plus 165 report columns, 168 names in all. The values list must keep
                    ' that exact order.
                    InsertSql &= "  NENDO"
                    InsertSql &= " ,TCD"
                    InsertSql &= " ,HCD"
                    ' J201001 to J201015 are the fifteen columns set to null below.
                    InsertSql &= " ,J201001"
                    InsertSql &= " ,J201002"
                    InsertSql &= " ,J201003"
                    InsertSql &= " ,J201004"
                    InsertSql &= " ,J201005"
                    InsertSql &= " ,J201006"
                    InsertSql &= " ,J201007"
                    InsertSql &= " ,J201008"
                    InsertSql &= " ,J201009"
                    InsertSql &= " ,J201010"
                    InsertSql &= " ,J201011"
                    InsertSql &= " ,J201012"
                    InsertSql &= " ,J201013"
                    InsertSql &= " ,J201014"
                    InsertSql &= " ,J201015"
                    ' From J201101 to J216115 every column is set to 0. That is nine blocks of
                    ' fifteen (135) plus the J2161xx block (15), 150 in all.
                    InsertSql &= " ,J201101"
                    InsertSql &= " ,J201102"
                    InsertSql &= " ,J201103"
                    InsertSql &= " ,J201104"
                    InsertSql &= " ,J201105"
                    InsertSql &= " ,J201106"
                    InsertSql &= " ,J201107"
                    InsertSql &= " ,J201108"
                    InsertSql &= " ,J201109"
                    InsertSql &= " ,J201110"
                    InsertSql &= " ,J201111"
                    InsertSql &= " ,J201112"
                    InsertSql &= " ,J201113"
                    InsertSql &= " ,J201114"
                    InsertSql &= " ,J201115"
                    InsertSql &= " ,J201201"
                    InsertSql &= " ,J201202"
                    InsertSql &= " ,J201203"
                    InsertSql &= " ,J201204"
                    InsertSql &= " ,J201205"
                    InsertSql &= " ,J201206"
                    InsertSql &= " ,J201207"
                    InsertSql &= " ,J201208"
                    InsertSql &= " ,J201209"
                    InsertSql &= " ,J201210"
                    InsertSql &= " ,J201211"
                    InsertSql &= " ,J201212"
                    InsertSql &= " ,J201213"
                    InsertSql &= " ,J201214"
                    InsertSql &= " ,J201215"
                    InsertSql &= " ,J201301"
                    InsertSql &= " ,J201302"
                    InsertSql &= " ,J201303"
                    InsertSql &= " ,J201304"
                    InsertSql &= " ,J201305"
                    InsertSql &= " ,J201306"
                    InsertSql &= " ,J201307"
                    InsertSql &= " ,J201308"
                    InsertSql &= " ,J201309"
                    InsertSql &= " ,J201310"
                    InsertSql &= " ,J201311"
                    InsertSql &= " ,J201312"
                    InsertSql &= " ,J201313"
                    InsertSql &= " ,J201314"
                    InsertSql &= " ,J201315"
                    InsertSql &= " ,J201401"
                    InsertSql &= " ,J201402"
                    InsertSql &= " ,J201403"
                    InsertSql &= " ,J201404"
                    InsertSql &= " ,J201405"
                    InsertSql &= " ,J201406"
                    InsertSql &= " ,J201407"
                    InsertSql &= " ,J201408"
                    InsertSql &= " ,J201409"
                    InsertSql &= " ,J201410"
                    InsertSql &= " ,J201411"
                    InsertSql &= " ,J201412"
                    InsertSql &= " ,J201413"
                    InsertSql &= " ,J201414"
                    InsertSql &= " ,J201415"
                    InsertSql &= " ,J201501"
                    InsertSql &= " ,J201502"
                    InsertSql &= " ,J201503"
                    InsertSql &= " ,J201504"
                    InsertSql &= " ,J201505"
                    InsertSql &= " ,J201506"
                    InsertSql &= " ,J201507"
                    InsertSql &= " ,J201508"
                    InsertSql &= " ,J201509"
                    InsertSql &= " ,J201510"
                    InsertSql &= " ,J201511"
                    InsertSql &= " ,J201512"
                    InsertSql &= " ,J201513"
                    InsertSql &= " ,J201514"
                    InsertSql &= " ,J201515"
                    InsertSql &= " ,J201601"
                    InsertSql &= " ,J201602"
                    InsertSql &= " ,J201603"
                    InsertSql &= " ,J201604"
                    InsertSql &= " ,J201605"
                    InsertSql &= " ,J201606"
                    InsertSql &= " ,J201607"
                    InsertSql &= " ,J201608"
                    InsertSql &= " ,J201609"
                    InsertSql &= " ,J201610"
                    InsertSql &= " ,J201611"
                    InsertSql &= " ,J201612"
                    InsertSql &= " ,J201613"
                    InsertSql &= " ,J201614"
                    InsertSql &= " ,J201615"
                    InsertSql &= " ,J201701"
                    InsertSql &= " ,J201702"
                    InsertSql &= " ,J201703"
                    InsertSql &= " ,J201704"
                    InsertSql &= " ,J201705"
                    InsertSql &= " ,J201706"
                    InsertSql &= " ,J201707"
                    InsertSql &= " ,J201708"
                    InsertSql &= " ,J201709"
                    InsertSql &= " ,J201710"
                    InsertSql &= " ,J201711"
                    InsertSql &= " ,J201712"
                    InsertSql &= " ,J201713"
                    InsertSql &= " ,J201714"
                    InsertSql &= " ,J201715"
                    InsertSql &= " ,J201801"
                    InsertSql &= " ,J201802"
                    InsertSql &= " ,J201803"
                    InsertSql &= " ,J201804"
                    InsertSql &= " ,J201805"
                    InsertSql &= " ,J201806"
                    InsertSql &= " ,J201807"
                    InsertSql &= " ,J201808"
                    InsertSql &= " ,J201809"
                    InsertSql &= " ,J201810"
                    InsertSql &= " ,J201811"
                    InsertSql &= " ,J201812"
                    InsertSql &= " ,J201813"
                    InsertSql &= " ,J201814"
                    InsertSql &= " ,J201815"
                    InsertSql &= " ,J201901"
                    InsertSql &= " ,J201902"
                    InsertSql &= " ,J201903"
                    InsertSql &= " ,J201904"
                    InsertSql &= " ,J201905"
                    InsertSql &= " ,J201906"
                    InsertSql &= " ,J201907"
                    InsertSql &= " ,J201908"
                    InsertSql &= " ,J201909"
                    InsertSql &= " ,J201910"
                    InsertSql &= " ,J201911"
                    InsertSql &= " ,J201912"
                    InsertSql &= " ,J201913"
                    InsertSql &= " ,J201914"
                    InsertSql &= " ,J201915"
                    ' The J2161xx block keeps the 01 to 15 numbering, is zero-filled, and ends the
                    ' column list.
                    InsertSql &= " ,J216101"
                    InsertSql &= " ,J216102"
                    InsertSql &= " ,J216103"
                    InsertSql &= " ,J216104"
                    InsertSql &= " ,J216105"
                    InsertSql &= " ,J216106"
                    InsertSql &= " ,J216107"
                    InsertSql &= " ,J216108"
                    InsertSql &= " ,J216109"
                    InsertSql &= " ,J216110"
                    InsertSql &= " ,J216111"
                    InsertSql &= " ,J216112"
                    InsertSql &= " ,J216113"
                    InsertSql &= " ,J216114"
                    InsertSql &= " ,J216115"
                    InsertSql &= ")"
                    ' The values list starts here and must line up with the 168 names above.
                    InsertSql &= " values("
                    ' NENDO is quoted as text, exactly as in the filter, and is inserted without
                    ' escaping.
                    InsertSql += " '" + reader("tb1_NENDO") + "'"
                    ' TCD and HCD are written unquoted. The filter guarantees they are not null.
                    InsertSql &= "," + reader("tb1_TCD").ToString()
                    InsertSql &= "," + reader("tb1_HCD").ToString()
                    ' These fifteen nulls pair with J201001 to J201015. The other report columns
                    ' receive 0 instead.
                    InsertSql &= ",null" 'J201001
                    InsertSql &= ",null" 'J201002
                    InsertSql &= ",null" 'J201003
                    InsertSql &= ",null" 'J201004
                    InsertSql &= ",null" 'J201005
                    InsertSql &= ",null" 'J201006
                    InsertSql &= ",null" 'J201007
                    InsertSql &= ",null" 'J201008
                    InsertSql &= ",null" 'J201009
                    InsertSql &= ",null" 'J201010
                    InsertSql &= ",null" 'J201011
                    InsertSql &= ",null" 'J201012
                    InsertSql &= ",null" 'J201013
                    InsertSql &= ",null" 'J201014
                    InsertSql &= ",null" 'J201015
                    ' All 150 values from here to the end are 0.
                    InsertSql &= ",0" 'J201101
                    InsertSql &= ",0" 'J201102
                    InsertSql &= ",0" 'J201103
                    InsertSql &= ",0" 'J201104
                    InsertSql &= ",0" 'J201105
                    InsertSql &= ",0" 'J201106
                    InsertSql &= ",0" 'J201107
                    InsertSql &= ",0" 'J201108
                    InsertSql &= ",0" 'J201109
                    InsertSql &= ",0" 'J201110
                    InsertSql &= ",0" 'J201111
                    InsertSql &= ",0" 'J201112
                    InsertSql &= ",0" 'J201113
                    InsertSql &= ",0" 'J201114
                    InsertSql &= ",0" 'J201115
                    InsertSql &= ",0" 'J201201
                    InsertSql &= ",0" 'J201202
                    InsertSql &= ",0" 'J201203
                    InsertSql &= ",0" 'J201204
                    InsertSql &= ",0" 'J201205
                    InsertSql &= ",0" 'J201206
                    InsertSql &= ",0" 'J201207
                    InsertSql &= ",0" 'J201208
                    InsertSql &= ",0" 'J201209
                    InsertSql &= ",0" 'J201210
                    InsertSql &= ",0" 'J201211
                    InsertSql &= ",0" 'J201212
                    InsertSql &= ",0" 'J201213
                    InsertSql &= ",0" 'J201214
                    InsertSql &= ",0" 'J201215
                    InsertSql &= ",0" 'J201301
                    InsertSql &= ",0" 'J201302
                    InsertSql &= ",0" 'J201303
                    InsertSql &= ",0" 'J201304
                    InsertSql &= ",0" 'J201305
                    InsertSql &= ",0" 'J201306
                    InsertSql &= ",0" 'J201307
                    InsertSql &= ",0" 'J201308
                    InsertSql &= ",0" 'J201309
                    InsertSql &= ",0" 'J201310
                    InsertSql &= ",0" 'J201311
                    InsertSql &= ",0" 'J201312
                    InsertSql &= ",0" 'J201313
                    InsertSql &= ",0" 'J201314
                    InsertSql &= ",0" 'J201315
                    InsertSql &= ",0" 'J201401
                    InsertSql &= ",0" 'J201402
                    InsertSql &= ",0" 'J201403
                    InsertSql &= ",0" 'J201404
                    InsertSql &= ",0" 'J201405
                    InsertSql &= ",0" 'J201406
                    InsertSql &= ",0" 'J201407
                    InsertSql &= ",0" 'J201408
                    InsertSql &= ",0" 'J201409
                    InsertSql &= ",0" 'J201410
                    InsertSql &= ",0" 'J201411
                    InsertSql &= ",0" 'J201412
                    InsertSql &= ",0" 'J201413
                    InsertSql &= ",0" 'J201414
                    InsertSql &= ",0" 'J201415
                    InsertSql &= ",0" 'J201501
                    InsertSql &= ",0" 'J201502
                    InsertSql &= ",0" 'J201503
                    InsertSql &= ",0" 'J201504
                    InsertSql &= ",0" 'J201505
                    InsertSql &= ",0" 'J201506
                    InsertSql &= ",0" 'J201507
                    InsertSql &= ",0" 'J201508
                    InsertSql &= ",0" 'J201509
                    InsertSql &= ",0" 'J201510
                    InsertSql &= ",0" 'J201511
                    InsertSql &= ",0" 'J201512
                    InsertSql &= ",0" 'J201513
                    InsertSql &= ",0" 'J201514
                    InsertSql &= ",0" 'J201515
                    InsertSql &= ",0" 'J201601
                    InsertSql &= ",0" 'J201602
                    InsertSql &= ",0" 'J201603
                    InsertSql &= ",0" 'J201604
                    InsertSql &= ",0" 'J201605
                    InsertSql &= ",0" 'J201606
                    InsertSql &= ",0" 'J201607
                    InsertSql &= ",0" 'J201608
                    InsertSql &= ",0" 'J201609
                    InsertSql &= ",0" 'J201610
                    InsertSql &= ",0" 'J201611
                    InsertSql &= ",0" 'J201612
                    InsertSql &= ",0" 'J201613
                    InsertSql &= ",0" 'J201614
                    InsertSql &= ",0" 'J201615
                    InsertSql &= ",0" 'J201701
                    InsertSql &= ",0" 'J201702
                    InsertSql &= ",0" 'J201703
                    InsertSql &= ",0" 'J201704
                    InsertSql &= ",0" 'J201705
                    InsertSql &= ",0" 'J201706
                    InsertSql &= ",0" 'J201707
                    InsertSql &= ",0" 'J201708
                    InsertSql &= ",0" 'J201709
                    InsertSql &= ",0" 'J201710
                    InsertSql &= ",0" 'J201711
                    InsertSql &= ",0" 'J201712
                    InsertSql &= ",0" 'J201713
                    InsertSql &= ",0" 'J201714
                    InsertSql &= ",0" 'J201715
                    InsertSql &= ",0" 'J201801
                    InsertSql &= ",0" 'J201802
                    InsertSql &= ",0" 'J201803
                    InsertSql &= ",0" 'J201804
                    InsertSql &= ",0" 'J201805
                    InsertSql &= ",0" 'J201806
                    InsertSql &= ",0" 'J201807
                    InsertSql &= ",0" 'J201808
                    InsertSql &= ",0" 'J201809
                    InsertSql &= ",0" 'J201810
                    InsertSql &= ",0" 'J201811
                    InsertSql &= ",0" 'J201812
                    InsertSql &= ",0" 'J201813
                    InsertSql &= ",0" 'J201814
                    InsertSql &= ",0" 'J201815
                    InsertSql &= ",0" 'J201901
                    InsertSql &= ",0" 'J201902
                    InsertSql &= ",0" 'J201903
                    InsertSql &= ",0" 'J201904
                    InsertSql &= ",0" 'J201905
                    InsertSql &= ",0" 'J201906
                    InsertSql &= ",0" 'J201907
                    InsertSql &= ",0" 'J201908
                    InsertSql &= ",0" 'J201909
                    InsertSql &= ",0" 'J201910
                    InsertSql &= ",0" 'J201911
                    InsertSql &= ",0" 'J201912
                    InsertSql &= ",0" 'J201913
                    InsertSql &= ",0" 'J201914
                    InsertSql &= ",0" 'J201915
                    ' This final zero block maps to J2161xx and must remain last to match the
                    ' column list.
                    InsertSql &= ",0" 'J216101
                    InsertSql &= ",0" 'J216102
                    InsertSql &= ",0" 'J216103
                    InsertSql &= ",0" 'J216104
                    InsertSql &= ",0" 'J216105
                    InsertSql &= ",0" 'J216106
                    InsertSql &= ",0" 'J216107
                    InsertSql &= ",0" 'J216108
                    InsertSql &= ",0" 'J216109
                    InsertSql &= ",0" 'J216110
                    InsertSql &= ",0" 'J216111
                    InsertSql &= ",0" 'J216112
                    InsertSql &= ",0" 'J216113
                    InsertSql &= ",0" 'J216114
                    InsertSql &= ",0" 'J216115
                    ' Closes the values list. For the statement to be valid, the count here must
                    ' still be 168.
                    InsertSql &= ");"
                    ' Sent right away. If this insert fails, the rows inserted earlier and the
                    ' delete are not undone by anything in this method.
                    Me.db.ExecuteSql(InsertSql, -1)

                End While

            End If

            ' Reached only when every step has succeeded, including the zero-row case.
            OK = True

        Catch ex As Exception
            ' The message prefix and the inner exception let the caller see that the work-table
            ' step for JISYFINP2, not JISYFINP1, failed.
            Throw New Exception("J07026FS2 " & ex.Message, ex)
        Finally
            ' Releases the reader on every path. It stays Nothing only when the delete or
            ' ExecuteSql2 threw.
            If reader IsNot Nothing Then reader.Dispose()
        End Try

        ' True whenever execution gets here, because the only other exit is the rethrow.
        Return OK
    End Function


End Class
