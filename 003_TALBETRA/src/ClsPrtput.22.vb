' Rebuilds the work tables JISYFINP1 and JISYFINP2 from the rows of JISY08F11B that match the
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which are declared outside these methods, and the
' g選択 argument. J07016FS1 and J07016FS2 follow the same steps, each against its own table. Each
' empties its table, selects the matching NENDO, TCD and HCD keys, and inserts one row per key. In
' that row the first block of fifteen J columns is null and the remaining one hundred fifty are 0.
' Both methods read the same shared values through the same db object, so those values must be set
' before either call, and neither method calls the other. Each returns True or rethrows the error
' wrapped with its own name.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' Fills JISYFINP1 with one placeholder row per qualifying key. g選択 selects the filter: 0 keeps
    ''' only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every HCD whose 保険者マスタ row has SEL = 1. Any
    ''' other value matches nothing, so the table is left empty after the delete and the method
    ''' still returns True.
    ''' </summary>
    Public Function J07016FS1(ByVal g選択 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the select ever produced a
        ' reader. If the delete or the select throws first, there is nothing to dispose.
        Dim DR As OdbcDataReader = Nothing
        ' The function name serves as the result variable. It becomes True only after every insert
        ' has run. On any error the Catch throws before the Return, so a caller never receives
        ' this False.
        J07016FS1 = False

        ' A delete with no where clause clears the whole table, not just the rows for the current
        ' NENDO and TCD. Each call therefore replaces whatever an earlier call left behind.
        Dim strSQL1 As String = "delete from JISYFINP1;"

        'SQLの設定
        Dim strSQL2 As String

        ' Besides the g選択 test, every row must have the current NENDO and TCD, an HCD from 1 to
        ' 299 inclusive (the literal 001 is the number 1), and DIV = 1. An HCD of 300 or more is
        ' dropped even when it equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Only the three key columns are returned,
        ' because every other inserted value is a literal.
        strSQL2 = "select "
        strSQL2 = strSQL2 & " tb1.NENDO as tb1_NENDO"
        strSQL2 = strSQL2 & ",tb1.TCD as tb1_TCD"
        strSQL2 = strSQL2 & ",tb1.HCD as tb1_HCD"
        ' The where clause inlines the values as text. NENDO is compared as a quoted string, while
        ' TCD, HCD and g選択 are unquoted. Example with g選択 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5: the test reads
        ' (tb1.HCD = 5 and 0 = 0) or ((select SEL ...) = 1 and 0 = 1). The second branch is false,
        ' so only HCD 5 is kept. When 保険者マスタ has no row for a TCD and HCD, the subquery yields
        ' null and that key fails the SEL branch.
        strSQL2 = strSQL2 & " from JISY08F11B as tb1"
        '修正　20210722
        strSQL2 = strSQL2 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
        " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
        "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0)" & _
        " or ( (select SEL from 保険者マスタ where " & _
        " TCD = tb1.TCD " & _
        " and  HCD = tb1.HCD" & _
        ")  = 1  and   " & g選択.ToString & "= 1)) " & _
        " and  tb1.HCD between 001 and 299 " & _
        " and  tb1.DIV = 1"

        ' The Try covers the delete, the select and every insert, so a failure at any step goes
        ' through the same wrapping Catch and still reaches the reader disposal.
        Try
            ' The delete runs before the select. If the select then finds nothing, the table ends
            ' up empty instead of keeping rows from an earlier call.
            Call db.ExecuteSql(strSQL1, -1)
            ' The reader stays open for the whole loop, and each insert below is issued while it
            ' still sits on the current key row.
            DR = db.ExecuteSql2(strSQL2, -1)

            '合計データ
            If DR.HasRows = True Then
                ' When the select found no rows, the loop body never runs, nothing is inserted,
                ' and the method still returns True. Otherwise each Read moves to the next key and
                ' produces exactly one insert, so a key that appears twice in the source appears
                ' twice here.
                Do While DR.Read
                    ' The statement is rebuilt from scratch for every row. The database matches
                    ' values to columns purely by position, so the column list and the values list
                    ' must keep the same length and order. Each has 168 entries: 3 keys, 15 null
                    ' columns and 150 zero columns.
                    Dim strSQL As String
                    strSQL = "insert into JISYFINP1("
                    strSQL = strSQL & "  NENDO"
                    strSQL = strSQL & " ,TCD"
                    strSQL = strSQL & " ,HCD"
                    ' The J1010xx block, suffixes 01 to 15, is the only block that the values list
                    ' fills with null instead of 0.
                    strSQL = strSQL & " ,J101001"
                    strSQL = strSQL & " ,J101002"
                    strSQL = strSQL & " ,J101003"
                    strSQL = strSQL & " ,J101004"
                    strSQL = strSQL & " ,J101005"
                    strSQL = strSQL & " ,J101006"
                    strSQL = strSQL & " ,J101007"
                    strSQL = strSQL & " ,J101008"
                    strSQL = strSQL & " ,J101009"
                    strSQL = strSQL & " ,J101010"
                    strSQL = strSQL & " ,J101011"
                    strSQL = strSQL & " ,J101012"
                    strSQL = strSQL & " ,J101013"
                    strSQL = strSQL & " ,J101014"
                    strSQL = strSQL & " ,J101015"
                    ' Nine blocks, J1011xx through J1019xx, follow the same pattern, each with
                    ' suffixes 01 to 15. That gives 9 × 15 = 135 columns, all set to 0 below.
                    strSQL = strSQL & " ,J101101"
                    strSQL = strSQL & " ,J101102"
                    strSQL = strSQL & " ,J101103"
                    strSQL = strSQL & " ,J101104"
                    strSQL = strSQL & " ,J101105"
                    strSQL = strSQL & " ,J101106"
                    strSQL = strSQL & " ,J101107"
                    strSQL = strSQL & " ,J101108"
                    strSQL = strSQL & " ,J101109"
                    strSQL = strSQL & " ,J101110"
                    strSQL = strSQL & " ,J101111"
                    strSQL = strSQL & " ,J101112"
                    strSQL = strSQL & " ,J101113"
                    strSQL = strSQL & " ,J101114"
                    strSQL = strSQL & " ,J101115"
                    strSQL = strSQL & " ,J101201"
                    strSQL = strSQL & " ,J101202"
                    strSQL = strSQL & " ,J101203"
                    strSQL = strSQL & " ,J101204"
                    strSQL = strSQL & " ,J101205"
                    strSQL = strSQL & " ,J101206"
                    strSQL = strSQL & " ,J101207"
                    strSQL = strSQL & " ,J101208"
                    strSQL = strSQL & " ,J101209"
                    strSQL = strSQL & " ,J101210"
                    strSQL = strSQL & " ,J101211"
                    strSQL = strSQL & " ,J101212"
                    strSQL = strSQL & " ,J101213"
                    strSQL = strSQL & " ,J101214"
                    strSQL = strSQL & " ,J101215"
                    strSQL = strSQL & " ,J101301"
                    strSQL = strSQL & " ,J101302"
                    strSQL = strSQL & " ,J101303"
                    strSQL = strSQL & " ,J101304"
                    strSQL = strSQL & " ,J101305"
                    strSQL = strSQL & " ,J101306"
                    strSQL = strSQL & " ,J101307"
                    strSQL = strSQL & " ,J101308"
                    strSQL = strSQL & " ,J101309"
                    strSQL = strSQL & " ,J101310"
                    strSQL = strSQL & " ,J101311"
                    strSQL = strSQL & " ,J101312"
                    strSQL = strSQL & " ,J101313"
                    strSQL = strSQL & " ,J101314"
                    strSQL = strSQL & " ,J101315"
                    strSQL = strSQL & " ,J101401"
                    strSQL = strSQL & " ,J101402"
                    strSQL = strSQL & " ,J101403"
                    strSQL = strSQL & " ,J101404"
                    strSQL = strSQL & " ,J101405"
                    strSQL = strSQL & " ,J101406"
                    strSQL = strSQL & " ,J101407"
                    strSQL = strSQL & " ,J101408"
                    strSQL = strSQL & " ,J101409"
                    strSQL = strSQL & " ,J101410"
                    strSQL = strSQL & " ,J101411"
                    strSQL = strSQL & " ,J101412"
                    strSQL = strSQL & " ,J101413"
                    strSQL = strSQL & " ,J101414"
                    strSQL = strSQL & " ,J101415"
                    strSQL = strSQL & " ,J101501"
                    strSQL = strSQL & " ,J101502"
                    strSQL = strSQL & " ,J101503"
                    strSQL = strSQL & " ,J101504"
                    strSQL = strSQL & " ,J101505"
                    strSQL = strSQL & " ,J101506"
                    strSQL = strSQL & " ,J101507"
                    strSQL = strSQL & " ,J101508"
                    strSQL = strSQL & " ,J101509"
                    strSQL = strSQL & " ,J101510"
                    strSQL = strSQL & " ,J101511"
                    strSQL = strSQL & " ,J101512"
                    strSQL = strSQL & " ,J101513"
                    strSQL = strSQL & " ,J101514"
                    strSQL = strSQL & " ,J101515"
                    strSQL = strSQL & " ,J101601"
                    strSQL = strSQL & " ,J101602"
                    strSQL = strSQL & " ,J101603"
                    strSQL = strSQL & " ,J101604"
                    strSQL = strSQL & " ,J101605"
                    strSQL = strSQL & " ,J101606"
                    strSQL = strSQL & " ,J101607"
                    strSQL = strSQL & " ,J101608"
                    strSQL = strSQL & " ,J101609"
                    strSQL = strSQL & " ,J101610"
                    strSQL = strSQL & " ,J101611"
                    strSQL = strSQL & " ,J101612"
                    strSQL = strSQL & " ,J101613"
                    strSQL = strSQL & " ,J101614"
                    strSQL = strSQL & " ,J101615"
                    strSQL = strSQL & " ,J101701"
                    strSQL = strSQL & " ,J101702"
                    strSQL = strSQL & " ,J101703"
                    strSQL = strSQL & " ,J101704"
                    strSQL = strSQL & " ,J101705"
                    strSQL = strSQL & " ,J101706"
                    strSQL = strSQL & " ,J101707"
                    strSQL = strSQL & " ,J101708"
                    strSQL = strSQL & " ,J101709"
                    strSQL = strSQL & " ,J101710"
                    strSQL = strSQL & " ,J101711"
                    strSQL = strSQL & " ,J101712"
                    strSQL = strSQL & " ,J101713"
                    strSQL = strSQL & " ,J101714"
                    strSQL = strSQL & " ,J101715"
                    strSQL = strSQL & " ,J101801"
                    strSQL = strSQL & " ,J101802"
                    strSQL = strSQL & " ,J101803"
                    strSQL = strSQL & " ,J101804"
                    strSQL = strSQL & " ,J101805"
                    strSQL = strSQL & " ,J101806"
                    strSQL = strSQL & " ,J101807"
                    strSQL = strSQL & " ,J101808"
                    strSQL = strSQL & " ,J101809"
                    strSQL = strSQL & " ,J101810"
                    strSQL = strSQL & " ,J101811"
                    strSQL = strSQL & " ,J101812"
                    strSQL = strSQL & " ,J101813"
                    strSQL = strSQL & " ,J101814"
                    strSQL = strSQL & " ,J101815"
                    strSQL = strSQL & " ,J101901"
                    strSQL = strSQL & " ,J101902"
                    strSQL = strSQL & " ,J101903"
                    strSQL = strSQL & " ,J101904"
                    strSQL = strSQL & " ,J101905"
                    strSQL = strSQL & " ,J101906"
                    strSQL = strSQL & " ,J101907"
                    strSQL = strSQL & " ,J101908"
                    strSQL = strSQL & " ,J101909"
                    strSQL = strSQL & " ,J101910"
                    strSQL = strSQL & " ,J101911"
                    strSQL = strSQL & " ,J101912"
                    strSQL = strSQL & " ,J101913"
                    strSQL = strSQL & " ,J101914"
                    strSQL = strSQL & " ,J101915"
                    ' The last block switches to the J1161 prefix but keeps suffixes 01 to 15. Its
                    ' fifteen columns bring the zero-filled total to 135 + 15 = 150.
                    strSQL = strSQL & " ,J116101"
                    strSQL = strSQL & " ,J116102"
                    strSQL = strSQL & " ,J116103"
                    strSQL = strSQL & " ,J116104"
                    strSQL = strSQL & " ,J116105"
                    strSQL = strSQL & " ,J116106"
                    strSQL = strSQL & " ,J116107"
                    strSQL = strSQL & " ,J116108"
                    strSQL = strSQL & " ,J116109"
                    strSQL = strSQL & " ,J116110"
                    strSQL = strSQL & " ,J116111"
                    strSQL = strSQL & " ,J116112"
                    strSQL = strSQL & " ,J116113"
                    strSQL = strSQL & " ,J116114"
                    strSQL = strSQL & " ,J116115"
                    ' The column list ends here. A column added above needs a value at the same
                    ' position in the values list; otherwise the counts no longer match, or values
                    ' land in the wrong columns.
                    strSQL = strSQL & ")"
                    strSQL = strSQL & " values("
                    ' NENDO is wrapped in single quotes to match its quoted comparison in the
                    ' select. DR.Item returns Object, and joining it to text with + compiles only
                    ' because Option Strict is Off at the top of the file.
                    strSQL += " '" + DR.Item("tb1_NENDO") + "'"               ' NENDO
                    ' TCD and HCD are written without quotes, as in the where clause, so their
                    ' text must read as a number. Together with NENDO, they are the only values in
                    ' the row taken from the source.
                    strSQL = strSQL & "," & DR.Item("tb1_TCD").ToString              ' TCD
                    strSQL = strSQL & "," & DR.Item("tb1_HCD").ToString              ' HCD
                    ' The fifteen J1010xx values use the SQL keyword null, unquoted, so those
                    ' columns start with no value rather than the text null or a zero.
                    strSQL = strSQL & ",null"          'J101001
                    strSQL = strSQL & ",null"          'J101002
                    strSQL = strSQL & ",null"          'J101003
                    strSQL = strSQL & ",null"          'J101004
                    strSQL = strSQL & ",null"          'J101005
                    strSQL = strSQL & ",null"          'J101006
                    strSQL = strSQL & ",null"          'J101007
                    strSQL = strSQL & ",null"          'J101008
                    strSQL = strSQL & ",null"          'J101009
                    strSQL = strSQL & ",null"          'J101010
                    strSQL = strSQL & ",null"          'J101011
                    strSQL = strSQL & ",null"          'J101012
                    strSQL = strSQL & ",null"          'J101013
                    strSQL = strSQL & ",null"          'J101014
                    strSQL = strSQL & ",null"          'J101015
                    ' Every value from here to the end of the list is the literal 0. It covers the
                    ' 135 J1011xx to J1019xx columns and then the 15 J1161xx columns, in
                    ' column-list order.
                    strSQL = strSQL & ",0"          'J101101
                    strSQL = strSQL & ",0"          'J101102
                    strSQL = strSQL & ",0"          'J101103
                    strSQL = strSQL & ",0"          'J101104
                    strSQL = strSQL & ",0"          'J101105
                    strSQL = strSQL & ",0"          'J101106
                    strSQL = strSQL & ",0"          'J101107
                    strSQL = strSQL & ",0"          'J101108
                    strSQL = strSQL & ",0"          'J101109
                    strSQL = strSQL & ",0"          'J101110
                    strSQL = strSQL & ",0"          'J101111
                    strSQL = strSQL & ",0"          'J101112
                    strSQL = strSQL & ",0"          'J101113
                    strSQL = strSQL & ",0"          'J101114
                    strSQL = strSQL & ",0"          'J101115
                    strSQL = strSQL & ",0"          'J101201
                    strSQL = strSQL & ",0"          'J101202
                    strSQL = strSQL & ",0"          'J101203
                    strSQL = strSQL & ",0"          'J101204
                    strSQL = strSQL & ",0"          'J101205
                    strSQL = strSQL & ",0"          'J101206
                    strSQL = strSQL & ",0"          'J101207
                    strSQL = strSQL & ",0"          'J101208
                    strSQL = strSQL & ",0"          'J101209
                    strSQL = strSQL & ",0"          'J101210
                    strSQL = strSQL & ",0"          'J101211
                    strSQL = strSQL & ",0"          'J101212
                    strSQL = strSQL & ",0"          'J101213
                    strSQL = strSQL & ",0"          'J101214
                    strSQL = strSQL & ",0"          'J101215
                    strSQL = strSQL & ",0"          'J101301
                    strSQL = strSQL & ",0"          'J101302
                    strSQL = strSQL & ",0"          'J101303
                    strSQL = strSQL & ",0"          'J101304
                    strSQL = strSQL & ",0"          'J101305
                    strSQL = strSQL & ",0"          'J101306
                    strSQL = strSQL & ",0"          'J101307
                    strSQL = strSQL & ",0"          'J101308
                    strSQL = strSQL & ",0"          'J101309
                    strSQL = strSQL & ",0"          'J101310
                    strSQL = strSQL & ",0"          'J101311
                    strSQL = strSQL & ",0"          'J101312
                    strSQL = strSQL & ",0"          'J101313
                    strSQL = strSQL & ",0"          'J101314
                    strSQL = strSQL & ",0"          'J101315
                    strSQL = strSQL & ",0"          'J101401
                    strSQL = strSQL & ",0"          'J101402
                    strSQL = strSQL & ",0"          'J101403
                    strSQL = strSQL & ",0"          'J101404
                    strSQL = strSQL & ",0"          'J101405
                    strSQL = strSQL & ",0"          'J101406
                    strSQL = strSQL & ",0"          'J101407
                    strSQL = strSQL & ",0"          'J101408
                    strSQL = strSQL & ",0"          'J101409
                    strSQL = strSQL & ",0"          'J101410
                    strSQL = strSQL & ",0"          'J101411
                    strSQL = strSQL & ",0"          'J101412
                    strSQL = strSQL & ",0"          'J101413
                    strSQL = strSQL & ",0"          'J101414
                    strSQL = strSQL & ",0"          'J101415
                    strSQL = strSQL & ",0"          'J101501
                    strSQL = strSQL & ",0"          'J101502
                    strSQL = strSQL & ",0"          'J101503
                    strSQL = strSQL & ",0"          'J101504
                    strSQL = strSQL & ",0"          'J101505
                    strSQL = strSQL & ",0"          'J101506
                    strSQL = strSQL & ",0"          'J101507
                    strSQL = strSQL & ",0"          'J101508
                    strSQL = strSQL & ",0"          'J101509
                    strSQL = strSQL & ",0"          'J101510
                    strSQL = strSQL & ",0"          'J101511
                    strSQL = strSQL & ",0"          'J101512
                    strSQL = strSQL & ",0"          'J101513
                    strSQL = strSQL & ",0"          'J101514
                    strSQL = strSQL & ",0"          'J101515
                    strSQL = strSQL & ",0"          'J101601
                    strSQL = strSQL & ",0"          'J101602
                    strSQL = strSQL & ",0"          'J101603
                    strSQL = strSQL & ",0"          'J101604
                    strSQL = strSQL & ",0"          'J101605
                    strSQL = strSQL & ",0"          'J101606
                    strSQL = strSQL & ",0"          'J101607
                    strSQL = strSQL & ",0"          'J101608
                    strSQL = strSQL & ",0"          'J101609
                    strSQL = strSQL & ",0"          'J101610
                    strSQL = strSQL & ",0"          'J101611
                    strSQL = strSQL & ",0"          'J101612
                    strSQL = strSQL & ",0"          'J101613
                    strSQL = strSQL & ",0"          'J101614
                    strSQL = strSQL & ",0"          'J101615
                    strSQL = strSQL & ",0"          'J101701
                    strSQL = strSQL & ",0"          'J101702
                    strSQL = strSQL & ",0"          'J101703
                    strSQL = strSQL & ",0"          'J101704
                    strSQL = strSQL & ",0"          'J101705
                    strSQL = strSQL & ",0"          'J101706
                    strSQL = strSQL & ",0"          'J101707
                    strSQL = strSQL & ",0"          'J101708
                    strSQL = strSQL & ",0"          'J101709
                    strSQL = strSQL & ",0"          'J101710
                    strSQL = strSQL & ",0"          'J101711
                    strSQL = strSQL & ",0"          'J101712
                    strSQL = strSQL & ",0"          'J101713
                    strSQL = strSQL & ",0"          'J101714
                    strSQL = strSQL & ",0"          'J101715
                    strSQL = strSQL & ",0"          'J101801
                    strSQL = strSQL & ",0"          'J101802
                    strSQL = strSQL & ",0"          'J101803
                    strSQL = strSQL & ",0"          'J101804
                    strSQL = strSQL & ",0"          'J101805
                    strSQL = strSQL & ",0"          'J101806
                    strSQL = strSQL & ",0"          'J101807
                    strSQL = strSQL & ",0"          'J101808
                    strSQL = strSQL & ",0"          'J101809
                    strSQL = strSQL & ",0"          'J101810
                    strSQL = strSQL & ",0"          'J101811
                    strSQL = strSQL & ",0"          'J101812
                    strSQL = strSQL & ",0"          'J101813
                    strSQL = strSQL & ",0"          'J101814
                    strSQL = strSQL & ",0"          'J101815
                    strSQL = strSQL & ",0"          'J101901
                    strSQL = strSQL & ",0"          'J101902
                    strSQL = strSQL & ",0"          'J101903
                    strSQL = strSQL & ",0"          'J101904
                    strSQL = strSQL & ",0"          'J101905
                    strSQL = strSQL & ",0"          'J101906
                    strSQL = strSQL & ",0"          'J101907
                    strSQL = strSQL & ",0"          'J101908
                    strSQL = strSQL & ",0"          'J101909
                    strSQL = strSQL & ",0"          'J101910
                    strSQL = strSQL & ",0"          'J101911
                    strSQL = strSQL & ",0"          'J101912
                    strSQL = strSQL & ",0"          'J101913
                    strSQL = strSQL & ",0"          'J101914
                    strSQL = strSQL & ",0"          'J101915
                    ' These fifteen zeros line up with the J1161xx columns and are the last values
                    ' before the closing parenthesis.
                    strSQL = strSQL & ",0"          'J116101
                    strSQL = strSQL & ",0"          'J116102
                    strSQL = strSQL & ",0"          'J116103
                    strSQL = strSQL & ",0"          'J116104
                    strSQL = strSQL & ",0"          'J116105
                    strSQL = strSQL & ",0"          'J116106
                    strSQL = strSQL & ",0"          'J116107
                    strSQL = strSQL & ",0"          'J116108
                    strSQL = strSQL & ",0"          'J116109
                    strSQL = strSQL & ",0"          'J116110
                    strSQL = strSQL & ",0"          'J116111
                    strSQL = strSQL & ",0"          'J116112
                    strSQL = strSQL & ",0"          'J116113
                    strSQL = strSQL & ",0"          'J116114
                    strSQL = strSQL & ",0"          'J116115
                    ' Closes the values list. Each row's statement is complete on its own and is
                    ' sent separately.
                    strSQL = strSQL & ");"
                    ' Makes one call per source row. For example, 40 selected keys produce 40
                    ' separate insert calls, each carrying the same 165 literal values and
                    ' differing only in the three keys.
                    Call db.ExecuteSql(strSQL, -1)
                Loop
            End If
            ' Reached only when the delete, the select and all inserts finished without an
            ' exception, including the case of zero selected rows.
            J07016FS1 = True
        Catch ex As Exception
            ' Any failure is rethrown as a new Exception whose message starts with the method
            ' name. The original is kept as the inner exception, so its type and stack remain
            ' available. Rows inserted before the failure are not removed by this method.
            Throw New Exception("J07016FS1 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released even when the Catch
            ' rethrows. The IsNot Nothing test covers a failure that happened before ExecuteSql2
            ' assigned it.
            If DR IsNot Nothing Then DR.Dispose()
        End Try
        ' Always returns True at this point. The only way to skip setting True is an exception,
        ' and that leaves the function before this line.
        Return J07016FS1
    End Function
    ''' <summary>
    ''' Rebuilds JISYFINP2 the same way J07016FS1 rebuilds JISYFINP1, with an identical select. For
    ''' the same g選択 and shared values, both tables receive the same set of NENDO, TCD and HCD keys.
    ''' Only the target table and the J2 column prefix differ, so the tables stay aligned only while
    ''' both filters are kept identical.
    ''' </summary>
    Public Function J07016FS2(ByVal g選択 As Integer) As Boolean
        ' This reader is separate from the one in J07016FS1 and is disposed by this method's own
        ' Finally.
        Dim DR As OdbcDataReader = Nothing
        ' As in the first method, this is overwritten with True on success and is never returned
        ' as False.
        J07016FS2 = False

        ' Empties JISYFINP2 completely. This method leaves JISYFINP1 untouched, so calling only
        ' one of the two methods leaves the other table with its earlier contents.
        Dim strSQL1 As String = "delete from JISYFINP2;"

        'SQLの設定
        Dim strSQL2 As String

        ' The select text matches the one in J07016FS1 character for character apart from its
        ' variable name, so this key set matches what that method inserts when both run with the
        ' same inputs.
        strSQL2 = "select "
        strSQL2 = strSQL2 & " tb1.NENDO as tb1_NENDO"
        strSQL2 = strSQL2 & ",tb1.TCD as tb1_TCD"
        strSQL2 = strSQL2 & ",tb1.HCD as tb1_HCD"
        ' Example with g選択 = 1: the inlined test reads (tb1.HCD = ... and 1 = 0) or ((select SEL
        ' ...) = 1 and 1 = 1). The first branch is false whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holds, so every HCD
        ' from 1 to 299 with DIV = 1 and SEL = 1 is kept. With g選択 = 2 both branches are false and
        ' no rows come back.
        strSQL2 = strSQL2 & " from JISY08F11B as tb1"
        '修正　20210722
        strSQL2 = strSQL2 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
        " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
        "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & g選択.ToString & " = 0)" & _
        " or ( (select SEL from 保険者マスタ where " & _
        " TCD = tb1.TCD " & _
        " and  HCD = tb1.HCD" & _
        ")  = 1  and   " & g選択.ToString & "= 1)) " & _
        " and  tb1.HCD between 001 and 299 " & _
        " and  tb1.DIV = 1"

        ' The delete and the select share this Try with the inserts, so an error in any of them
        ' comes out through the Catch below, tagged with this method's name.
        Try
            ' If this delete throws, the select never runs and DR stays Nothing, which the Finally
            ' check allows for.
            Call db.ExecuteSql(strSQL1, -1)
            ' The reader starts before the first row. Read must be called before any Item access,
            ' and the loop below does so.
            DR = db.ExecuteSql2(strSQL2, -1)

            '合計データ
            If DR.HasRows = True Then
                ' Produces one insert per Read. With no selected rows nothing is inserted, and the
                ' method still reports success with JISYFINP2 empty.
                Do While DR.Read
                    ' Declared inside the loop so each row starts from a fresh statement. The
                    ' column and values lists must keep matching positions, 168 entries each.
                    Dim strSQL As String
                    strSQL = "insert into JISYFINP2("
                    strSQL = strSQL & "  NENDO"
                    strSQL = strSQL & " ,TCD"
                    strSQL = strSQL & " ,HCD"
                    ' The J2010xx block mirrors J1010xx in the first method: fifteen columns that
                    ' receive null.
                    strSQL = strSQL & " ,J201001"
                    strSQL = strSQL & " ,J201002"
                    strSQL = strSQL & " ,J201003"
                    strSQL = strSQL & " ,J201004"
                    strSQL = strSQL & " ,J201005"
                    strSQL = strSQL & " ,J201006"
                    strSQL = strSQL & " ,J201007"
                    strSQL = strSQL & " ,J201008"
                    strSQL = strSQL & " ,J201009"
                    strSQL = strSQL & " ,J201010"
                    strSQL = strSQL & " ,J201011"
                    strSQL = strSQL & " ,J201012"
                    strSQL = strSQL & " ,J201013"
                    strSQL = strSQL & " ,J201014"
                    strSQL = strSQL & " ,J201015"
                    ' J2011xx through J2019xx form nine blocks of fifteen, giving 135 columns that
                    ' are set to 0 below.
                    strSQL = strSQL & " ,J201101"
                    strSQL = strSQL & " ,J201102"
                    strSQL = strSQL & " ,J201103"
                    strSQL = strSQL & " ,J201104"
                    strSQL = strSQL & " ,J201105"
                    strSQL = strSQL & " ,J201106"
                    strSQL = strSQL & " ,J201107"
                    strSQL = strSQL & " ,J201108"
                    strSQL = strSQL & " ,J201109"
                    strSQL = strSQL & " ,J201110"
                    strSQL = strSQL & " ,J201111"
                    strSQL = strSQL & " ,J201112"
                    strSQL = strSQL & " ,J201113"
                    strSQL = strSQL & " ,J201114"
                    strSQL = strSQL & " ,J201115"
                    strSQL = strSQL & " ,J201201"
                    strSQL = strSQL & " ,J201202"
                    strSQL = strSQL & " ,J201203"
                    strSQL = strSQL & " ,J201204"
                    strSQL = strSQL & " ,J201205"
                    strSQL = strSQL & " ,J201206"
                    strSQL = strSQL & " ,J201207"
                    strSQL = strSQL & " ,J201208"
                    strSQL = strSQL & " ,J201209"
                    strSQL = strSQL & " ,J201210"
                    strSQL = strSQL & " ,J201211"
                    strSQL = strSQL & " ,J201212"
                    strSQL = strSQL & " ,J201213"
                    strSQL = strSQL & " ,J201214"
                    strSQL = strSQL & " ,J201215"
                    strSQL = strSQL & " ,J201301"
                    strSQL = strSQL & " ,J201302"
                    strSQL = strSQL & " ,J201303"
                    strSQL = strSQL & " ,J201304"
                    strSQL = strSQL & " ,J201305"
                    strSQL = strSQL & " ,J201306"
                    strSQL = strSQL & " ,J201307"
                    strSQL = strSQL & " ,J201308"
                    strSQL = strSQL & " ,J201309"
                    strSQL = strSQL & " ,J201310"
                    strSQL = strSQL & " ,J201311"
                    strSQL = strSQL & " ,J201312"
                    strSQL = strSQL & " ,J201313"
                    strSQL = strSQL & " ,J201314"
                    strSQL = strSQL & " ,J201315"
                    strSQL = strSQL & " ,J201401"
                    strSQL = strSQL & " ,J201402"
                    strSQL = strSQL & " ,J201403"
                    strSQL = strSQL & " ,J201404"
                    strSQL = strSQL & " ,J201405"
                    strSQL = strSQL & " ,J201406"
                    strSQL = strSQL & " ,J201407"
                    strSQL = strSQL & " ,J201408"
                    strSQL = strSQL & " ,J201409"
                    strSQL = strSQL & " ,J201410"
                    strSQL = strSQL & " ,J201411"
                    strSQL = strSQL & " ,J201412"
                    strSQL = strSQL & " ,J201413"
                    strSQL = strSQL & " ,J201414"
                    strSQL = strSQL & " ,J201415"
                    strSQL = strSQL & " ,J201501"
                    strSQL = strSQL & " ,J201502"
                    strSQL = strSQL & " ,J201503"
                    strSQL = strSQL & " ,J201504"
                    strSQL = strSQL & " ,J201505"
                    strSQL = strSQL & " ,J201506"
                    strSQL = strSQL & " ,J201507"
                    strSQL = strSQL & " ,J201508"
                    strSQL = strSQL & " ,J201509"
                    strSQL = strSQL & " ,J201510"
                    strSQL = strSQL & " ,J201511"
                    strSQL = strSQL & " ,J201512"
                    strSQL = strSQL & " ,J201513"
                    strSQL = strSQL & " ,J201514"
                    strSQL = strSQL & " ,J201515"
                    strSQL = strSQL & " ,J201601"
                    strSQL = strSQL & " ,J201602"
                    strSQL = strSQL & " ,J201603"
                    strSQL = strSQL & " ,J201604"
                    strSQL = strSQL & " ,J201605"
                    strSQL = strSQL & " ,J201606"
                    strSQL = strSQL & " ,J201607"
                    strSQL = strSQL & " ,J201608"
                    strSQL = strSQL & " ,J201609"
                    strSQL = strSQL & " ,J201610"
                    strSQL = strSQL & " ,J201611"
                    strSQL = strSQL & " ,J201612"
                    strSQL = strSQL & " ,J201613"
                    strSQL = strSQL & " ,J201614"
                    strSQL = strSQL & " ,J201615"
                    strSQL = strSQL & " ,J201701"
                    strSQL = strSQL & " ,J201702"
                    strSQL = strSQL & " ,J201703"
                    strSQL = strSQL & " ,J201704"
                    strSQL = strSQL & " ,J201705"
                    strSQL = strSQL & " ,J201706"
                    strSQL = strSQL & " ,J201707"
                    strSQL = strSQL & " ,J201708"
                    strSQL = strSQL & " ,J201709"
                    strSQL = strSQL & " ,J201710"
                    strSQL = strSQL & " ,J201711"
                    strSQL = strSQL & " ,J201712"
                    strSQL = strSQL & " ,J201713"
                    strSQL = strSQL & " ,J201714"
                    strSQL = strSQL & " ,J201715"
                    strSQL = strSQL & " ,J201801"
                    strSQL = strSQL & " ,J201802"
                    strSQL = strSQL & " ,J201803"
                    strSQL = strSQL & " ,J201804"
                    strSQL = strSQL & " ,J201805"
                    strSQL = strSQL & " ,J201806"
                    strSQL = strSQL & " ,J201807"
                    strSQL = strSQL & " ,J201808"
                    strSQL = strSQL & " ,J201809"
                    strSQL = strSQL & " ,J201810"
                    strSQL = strSQL & " ,J201811"
                    strSQL = strSQL & " ,J201812"
                    strSQL = strSQL & " ,J201813"
                    strSQL = strSQL & " ,J201814"
                    strSQL = strSQL & " ,J201815"
                    strSQL = strSQL & " ,J201901"
                    strSQL = strSQL & " ,J201902"
                    strSQL = strSQL & " ,J201903"
                    strSQL = strSQL & " ,J201904"
                    strSQL = strSQL & " ,J201905"
                    strSQL = strSQL & " ,J201906"
                    strSQL = strSQL & " ,J201907"
                    strSQL = strSQL & " ,J201908"
                    strSQL = strSQL & " ,J201909"
                    strSQL = strSQL & " ,J201910"
                    strSQL = strSQL & " ,J201911"
                    strSQL = strSQL & " ,J201912"
                    strSQL = strSQL & " ,J201913"
                    strSQL = strSQL & " ,J201914"
                    strSQL = strSQL & " ,J201915"
                    ' J2161xx is the last block and adds fifteen more zero columns, for a total of
                    ' 150.
                    strSQL = strSQL & " ,J216101"
                    strSQL = strSQL & " ,J216102"
                    strSQL = strSQL & " ,J216103"
                    strSQL = strSQL & " ,J216104"
                    strSQL = strSQL & " ,J216105"
                    strSQL = strSQL & " ,J216106"
                    strSQL = strSQL & " ,J216107"
                    strSQL = strSQL & " ,J216108"
                    strSQL = strSQL & " ,J216109"
                    strSQL = strSQL & " ,J216110"
                    strSQL = strSQL & " ,J216111"
                    strSQL = strSQL & " ,J216112"
                    strSQL = strSQL & " ,J216113"
                    strSQL = strSQL & " ,J216114"
                    strSQL = strSQL & " ,J216115"
                    strSQL = strSQL & ")"
                    strSQL = strSQL & " values("
                    ' Keys are handled as in J07016FS1: NENDO is quoted, and TCD and HCD are
                    ' inlined as unquoted text from the reader.
                    strSQL += " '" + DR.Item("tb1_NENDO") + "'"               ' NENDO
                    strSQL = strSQL & "," & DR.Item("tb1_TCD").ToString              ' TCD
                    strSQL = strSQL & "," & DR.Item("tb1_HCD").ToString              ' HCD
                    ' The fifteen J2010xx columns get an unquoted null, so they start with no
                    ' value.
                    strSQL = strSQL & ",null"          'J201001
                    strSQL = strSQL & ",null"          'J201002
                    strSQL = strSQL & ",null"          'J201003
                    strSQL = strSQL & ",null"          'J201004
                    strSQL = strSQL & ",null"          'J201005
                    strSQL = strSQL & ",null"          'J201006
                    strSQL = strSQL & ",null"          'J201007
                    strSQL = strSQL & ",null"          'J201008
                    strSQL = strSQL & ",null"          'J201009
                    strSQL = strSQL & ",null"          'J201010
                    strSQL = strSQL & ",null"          'J201011
                    strSQL = strSQL & ",null"          'J201012
                    strSQL = strSQL & ",null"          'J201013
                    strSQL = strSQL & ",null"          'J201014
                    strSQL = strSQL & ",null"          'J201015
                    ' From here every value is 0, in column-list order, through the end of the
                    ' J2161xx block.
                    strSQL = strSQL & ",0"          'J201101
                    strSQL = strSQL & ",0"          'J201102
                    strSQL = strSQL & ",0"          'J201103
                    strSQL = strSQL & ",0"          'J201104
                    strSQL = strSQL & ",0"          'J201105
                    strSQL = strSQL & ",0"          'J201106
                    strSQL = strSQL & ",0"          'J201107
                    strSQL = strSQL & ",0"          'J201108
                    strSQL = strSQL & ",0"          'J201109
                    strSQL = strSQL & ",0"          'J201110
                    strSQL = strSQL & ",0"          'J201111
                    strSQL = strSQL & ",0"          'J201112
                    strSQL = strSQL & ",0"          'J201113
                    strSQL = strSQL & ",0"          'J201114
                    strSQL = strSQL & ",0"          'J201115
                    strSQL = strSQL & ",0"          'J201201
                    strSQL = strSQL & ",0"          'J201202
                    strSQL = strSQL & ",0"          'J201203
                    strSQL = strSQL & ",0"          'J201204
                    strSQL = strSQL & ",0"          'J201205
                    strSQL = strSQL & ",0"          'J201206
                    strSQL = strSQL & ",0"          'J201207
                    strSQL = strSQL & ",0"          'J201208
                    strSQL = strSQL & ",0"          'J201209
                    strSQL = strSQL & ",0"          'J201210
                    strSQL = strSQL & ",0"          'J201211
                    strSQL = strSQL & ",0"          'J201212
                    strSQL = strSQL & ",0"          'J201213
                    strSQL = strSQL & ",0"          'J201214
                    strSQL = strSQL & ",0"          'J201215
                    strSQL = strSQL & ",0"          'J201301
                    strSQL = strSQL & ",0"          'J201302
                    strSQL = strSQL & ",0"          'J201303
                    strSQL = strSQL & ",0"          'J201304
                    strSQL = strSQL & ",0"          'J201305
                    strSQL = strSQL & ",0"          'J201306
                    strSQL = strSQL & ",0"          'J201307
                    strSQL = strSQL & ",0"          'J201308
                    strSQL = strSQL & ",0"          'J201309
                    strSQL = strSQL & ",0"          'J201310
                    strSQL = strSQL & ",0"          'J201311
                    strSQL = strSQL & ",0"          'J201312
                    strSQL = strSQL & ",0"          'J201313
                    strSQL = strSQL & ",0"          'J201314
                    strSQL = strSQL & ",0"          'J201315
                    strSQL = strSQL & ",0"          'J201401
                    strSQL = strSQL & ",0"          'J201402
                    strSQL = strSQL & ",0"          'J201403
                    strSQL = strSQL & ",0"          'J201404
                    strSQL = strSQL & ",0"          'J201405
                    strSQL = strSQL & ",0"          'J201406
                    strSQL = strSQL & ",0"          'J201407
                    strSQL = strSQL & ",0"          'J201408
                    strSQL = strSQL & ",0"          'J201409
                    strSQL = strSQL & ",0"          'J201410
                    strSQL = strSQL & ",0"          'J201411
                    strSQL = strSQL & ",0"          'J201412
                    strSQL = strSQL & ",0"          'J201413
                    strSQL = strSQL & ",0"          'J201414
                    strSQL = strSQL & ",0"          'J201415
                    strSQL = strSQL & ",0"          'J201501
                    strSQL = strSQL & ",0"          'J201502
                    strSQL = strSQL & ",0"          'J201503
                    strSQL = strSQL & ",0"          'J201504
                    strSQL = strSQL & ",0"          'J201505
                    strSQL = strSQL & ",0"          'J201506
                    strSQL = strSQL & ",0"          'J201507
                    strSQL = strSQL & ",0"          'J201508
                    strSQL = strSQL & ",0"          'J201509
                    strSQL = strSQL & ",0"          'J201510
                    strSQL = strSQL & ",0"          'J201511
                    strSQL = strSQL & ",0"          'J201512
                    strSQL = strSQL & ",0"          'J201513
                    strSQL = strSQL & ",0"          'J201514
                    strSQL = strSQL & ",0"          'J201515
                    strSQL = strSQL & ",0"          'J201601
                    strSQL = strSQL & ",0"          'J201602
                    strSQL = strSQL & ",0"          'J201603
                    strSQL = strSQL & ",0"          'J201604
                    strSQL = strSQL & ",0"          'J201605
                    strSQL = strSQL & ",0"          'J201606
                    strSQL = strSQL & ",0"          'J201607
                    strSQL = strSQL & ",0"          'J201608
                    strSQL = strSQL & ",0"          'J201609
                    strSQL = strSQL & ",0"          'J201610
                    strSQL = strSQL & ",0"          'J201611
                    strSQL = strSQL & ",0"          'J201612
                    strSQL = strSQL & ",0"          'J201613
                    strSQL = strSQL & ",0"          'J201614
                    strSQL = strSQL & ",0"          'J201615
                    strSQL = strSQL & ",0"          'J201701
                    strSQL = strSQL & ",0"          'J201702
                    strSQL = strSQL & ",0"          'J201703
                    strSQL = strSQL & ",0"          'J201704
                    strSQL = strSQL & ",0"          'J201705
                    strSQL = strSQL & ",0"          'J201706
                    strSQL = strSQL & ",0"          'J201707
                    strSQL = strSQL & ",0"          'J201708
                    strSQL = strSQL & ",0"          'J201709
                    strSQL = strSQL & ",0"          'J201710
                    strSQL = strSQL & ",0"          'J201711
                    strSQL = strSQL & ",0"          'J201712
                    strSQL = strSQL & ",0"          'J201713
                    strSQL = strSQL & ",0"          'J201714
                    strSQL = strSQL & ",0"          'J201715
                    strSQL = strSQL & ",0"          'J201801
                    strSQL = strSQL & ",0"          'J201802
                    strSQL = strSQL & ",0"          'J201803
                    strSQL = strSQL & ",0"          'J201804
                    strSQL = strSQL & ",0"          'J201805
                    strSQL = strSQL & ",0"          'J201806
                    strSQL = strSQL & ",0"          'J201807
                    strSQL = strSQL & ",0"          'J201808
                    strSQL = strSQL & ",0"          'J201809
                    strSQL = strSQL & ",0"          'J201810
                    strSQL = strSQL & ",0"          'J201811
                    strSQL = strSQL & ",0"          'J201812
                    strSQL = strSQL & ",0"          'J201813
                    strSQL = strSQL & ",0"          'J201814
                    strSQL = strSQL & ",0"          'J201815
                    strSQL = strSQL & ",0"          'J201901
                    strSQL = strSQL & ",0"          'J201902
                    strSQL = strSQL & ",0"          'J201903
                    strSQL = strSQL & ",0"          'J201904
                    strSQL = strSQL & ",0"          'J201905
                    strSQL = strSQL & ",0"          'J201906
                    strSQL = strSQL & ",0"          'J201907
                    strSQL = strSQL & ",0"          'J201908
                    strSQL = strSQL & ",0"          'J201909
                    strSQL = strSQL & ",0"          'J201910
                    strSQL = strSQL & ",0"          'J201911
                    strSQL = strSQL & ",0"          'J201912
                    strSQL = strSQL & ",0"          'J201913
                    strSQL = strSQL & ",0"          'J201914
                    strSQL = strSQL & ",0"          'J201915
                    ' These are the last fifteen zeros, for J2161xx. Adding or removing one here
                    ' without changing the column list breaks the positional match.
                    strSQL = strSQL & ",0"          'J216101
                    strSQL = strSQL & ",0"          'J216102
                    strSQL = strSQL & ",0"          'J216103
                    strSQL = strSQL & ",0"          'J216104
                    strSQL = strSQL & ",0"          'J216105
                    strSQL = strSQL & ",0"          'J216106
                    strSQL = strSQL & ",0"          'J216107
                    strSQL = strSQL & ",0"          'J216108
                    strSQL = strSQL & ",0"          'J216109
                    strSQL = strSQL & ",0"          'J216110
                    strSQL = strSQL & ",0"          'J216111
                    strSQL = strSQL & ",0"          'J216112
                    strSQL = strSQL & ",0"          'J216113
                    strSQL = strSQL & ",0"          'J216114
                    strSQL = strSQL & ",0"          'J216115
                    ' Closes the values list. The statement for this row is complete and is
                    ' executed at once.
                    strSQL = strSQL & ");"
                    ' Runs once per row while the reader is still open. For example, 12 selected
                    ' keys mean 12 calls here.
                    Call db.ExecuteSql(strSQL, -1)
                Loop
            End If
            ' Set only after all inserts succeeded, or when there were none to make.
            J07016FS2 = True
        Catch ex As Exception
            ' Rethrows with this method's name as the message prefix and keeps the original
            ' exception as the inner exception. Rows already inserted into JISYFINP2 stay, because
            ' nothing here deletes them after a failure.
            Throw New Exception("J07016FS2 " & ex.Message, ex)
        Finally
            ' Disposes the reader on every path, including after the rethrow above.
            If DR IsNot Nothing Then DR.Dispose()
        End Try
        ' As in J07016FS1, the returned value is always True, and failure is reported only through
        ' the exception.
        Return J07016FS2
    End Function
End Class
