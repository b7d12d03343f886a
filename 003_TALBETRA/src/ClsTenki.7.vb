' Copies yearly totals from the monthly GETUC source tables into the JISNC11, JISNC11A and JISNC12
' result tables, for the prefecture code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the year value gﾈﾝﾄﾞ. Each function
' builds one aggregate SELECT that sums a fixed set of columns per TCD/HCD pair and opens it with
' db.ExecuteSql2. For every returned group it then issues an UPDATE through db.ExecuteSql against
' the target row keyed by NENDO, TCD and HCD. All six functions share the same WHERE clause: g選択
' picks either the one insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every insurer flagged in 保険者マスタ, and the HCD
' range picks a twelve-month TUKI window. Each function writes its own set of target columns, so
' none depends on another's output, and values land only where a matching target row already
' exists.
Imports System.Data.Odbc

Partial Public Class ClsTenki

    ''' <summary>
    ''' Sums fourteen GETUC03 columns per TCD/HCD group and writes them into the J30xx columns of
    ''' JISNC11. g選択 = 0 selects only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and g選択 = 1 selects insurers with SEL = 1; any
    ''' other value matches no rows, and the function then returns True having written nothing.
    ''' </summary>
    Public Function TALRORA11転3(ByVal g選択 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can dispose it; if ExecuteSql2 throws
        ' before assigning it, it stays Nothing and disposal is skipped.
        Dim readSet As OdbcDataReader = Nothing
        ' A caller never receives this False: a normal finish sets True, and any failure leaves by
        ' rethrowing instead of returning.
        TALRORA11転3 = False

        'GETUC03だし
        Dim sql As String = "select "
        ' The tb1_ aliases are the names the update loop reads values by, so renaming an alias
        ' here means renaming its readSet lookup too.
        sql &= " TCD   as tb1_TCD"
        sql &= ",HCD   as tb1_HCD"
        ' SUM folds all month rows of one insurer inside the window into a single figure per
        ' column, which is what gets stored for the year.
        sql &= ", sum(G0C242) as tb1_G0C242"
        sql &= ", sum(G0C243) as tb1_G0C243"
        sql &= ", sum(G0C246) as tb1_G0C246"
        sql &= ", sum(G0C248) as tb1_G0C248"
        sql &= ", sum(G0C249) as tb1_G0C249"
        sql &= ", sum(G0C252) as tb1_G0C252"
        sql &= ", sum(G0C254) as tb1_G0C254"
        sql &= ", sum(G0C257) as tb1_G0C257"
        sql &= ", sum(G0C271) as tb1_G0C271"
        sql &= ", sum(G0C272) as tb1_G0C272"
        sql &= ", sum(G0C275) as tb1_G0C275"
        sql &= ", sum(G0C283) as tb1_G0C283"
        sql &= ", sum(G0C284) as tb1_G0C284"
        sql &= ", sum(G0C287) as tb1_G0C287"
        sql &= " from GETUC03 as tb1 "
        ' g選択 is embedded as a literal, so the database itself compares it with 0 or 1. With 0,
        ' only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ passes. With 1, the correlated subquery reads SEL
        ' from 保険者マスタ for the same TCD/HCD, and the row passes when SEL is 1. HCD 1–299 take TUKI
        ' from gﾈﾝﾄﾞ + 5 to + 16 months, and HCD 300–887 from + 4 to + 15. Both windows cover 16 −
        ' 5 + 1 = 12 month offsets, and an HCD outside 1–887 never passes.
        sql &= "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & _
                            "((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & " = 0) or " & _
                             "((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & g選択.ToString & " = 1)) and " & _
                            "((tb1.HCD between 001 and 299 and tb1.TUKI between '" & DateAdd("m", 5, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 16, gﾈﾝﾄﾞ) & "') or " & _
                             "(tb1.HCD between 300 and 887 and tb1.TUKI between '" & DateAdd("m", 4, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 15, gﾈﾝﾄﾞ) & "'))"
        ' One output row per insurer, matching the TCD/HCD key the UPDATE targets; without
        ' grouping, the sums would span all insurers at once.
        sql &= " group by tcd, hcd;"

        Try
            ' The returned reader is consumed row by row below and released only in Finally.
            readSet = db.ExecuteSql2(sql, -1)
            ' When no group matches, the loop is skipped and the function still reports True,
            ' leaving JISNC11 unchanged.
            If readSet.HasRows = True Then
                Dim strUpdateSql As String
                ' Each group yields its own UPDATE. An exception partway through stops the loop
                ' after the UPDATEs already issued for earlier groups.
                While readSet.Read
                    'UPDATE
                    strUpdateSql = "UPDATE JISNC11 SET "
                    ' Each sum is concatenated without quotes, so it must render as a numeric
                    ' literal in the SQL text.
                    strUpdateSql &= " J3011 =  " & readSet("tb1_G0C242").ToString
                    strUpdateSql &= ",J3012 =  " & readSet("tb1_G0C243").ToString
                    strUpdateSql &= ",J3016 =  " & readSet("tb1_G0C246").ToString
                    strUpdateSql &= ",J3021 =  " & readSet("tb1_G0C248").ToString
                    strUpdateSql &= ",J3022 =  " & readSet("tb1_G0C249").ToString
                    strUpdateSql &= ",J3026 =  " & readSet("tb1_G0C252").ToString
                    strUpdateSql &= ",J3032 =  " & readSet("tb1_G0C254").ToString
                    strUpdateSql &= ",J3036 =  " & readSet("tb1_G0C257").ToString
                    strUpdateSql &= ",J3061 =  " & readSet("tb1_G0C271").ToString
                    strUpdateSql &= ",J3062 =  " & readSet("tb1_G0C272").ToString
                    strUpdateSql &= ",J3066 =  " & readSet("tb1_G0C275").ToString
                    strUpdateSql &= ",J3081 =  " & readSet("tb1_G0C283").ToString
                    strUpdateSql &= ",J3082 =  " & readSet("tb1_G0C284").ToString
                    strUpdateSql &= ",J3086 =  " & readSet("tb1_G0C287").ToString

                    ' The key pairs the quoted gﾈﾝﾄﾞ with the group's unquoted TCD and HCD. If
                    ' JISNC11 has no such row, the UPDATE affects nothing and raises no error.
                    strUpdateSql += " where NENDO = '" & gﾈﾝﾄﾞ & "' and TCD = " & readSet("tb1_TCD") & " and HCD = " & readSet("tb1_HCD") & ";"
                    'updateｽﾙｯ

                    db.ExecuteSql(strUpdateSql, -1)
                End While
            End If
            TALRORA11転3 = True
        Catch ex As Exception
            ' Prefixes the function name so the failing step can be identified, and keeps the
            ' original exception as InnerException.
            Throw New Exception("TALRORA11転3 " + ex.Message, ex)
        Finally
            ' Runs on both the success and the failure path, so the reader is closed before
            ' control leaves the function.
            If readSet IsNot Nothing Then readSet.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Same filter, windows and update pattern as TALRORA11転3, summing GETUC04 into the J40xx columns
    ''' of JISNC11.
    ''' </summary>
    Public Function TALRORA11転4(ByVal g選択 As Integer) As Boolean

        ' Same structure as TALRORA11転3; only the source table and the target column group differ.
        Dim readSet As OdbcDataReader = Nothing
        TALRORA11転4 = False

        'GETUC04'
        Dim sql As String = "select "
        sql &= " TCD   as tb1_TCD"
        sql &= ",HCD   as tb1_HCD"
        ' These fourteen sums are paired by alias with J4011 through J4086 below, using the same
        ' suffix pattern as the J30xx columns.
        sql &= ", sum(G0C296) as tb1_G0C296"
        sql &= ", sum(G0C297) as tb1_G0C297"
        sql &= ", sum(G0C300) as tb1_G0C300"
        sql &= ", sum(G0C302) as tb1_G0C302"
        sql &= ", sum(G0C303) as tb1_G0C303"
        sql &= ", sum(G0C306) as tb1_G0C306"
        sql &= ", sum(G0C308) as tb1_G0C308"
        sql &= ", sum(G0C311) as tb1_G0C311"
        sql &= ", sum(G0C325) as tb1_G0C325"
        sql &= ", sum(G0C326) as tb1_G0C326"
        sql &= ", sum(G0C329) as tb1_G0C329"
        sql &= ", sum(G0C337) as tb1_G0C337"
        sql &= ", sum(G0C338) as tb1_G0C338"
        sql &= ", sum(G0C341) as tb1_G0C341"
        sql &= " from GETUC04 as tb1 "
        ' Keep this clause identical to the other functions' clauses, because every function must
        ' cover the same insurers and months.
        sql &= "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & _
                            "((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & " = 0) or " & _
                             "((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & g選択.ToString & " = 1)) and " & _
                            "((tb1.HCD between 001 and 299 and tb1.TUKI between '" & DateAdd("m", 5, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 16, gﾈﾝﾄﾞ) & "') or " & _
                             "(tb1.HCD between 300 and 887 and tb1.TUKI between '" & DateAdd("m", 4, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 15, gﾈﾝﾄﾞ) & "'))"
        sql &= " group by tcd, hcd;"
        '↑意味わかんねぇー
        Try
            ' Opens the grouped GETUC04 totals; each row read drives one UPDATE below.
            readSet = db.ExecuteSql2(sql, -1)
            If readSet.HasRows = True Then
                Dim strUpdateSql As String
                While readSet.Read
                    'UPDATE
                    strUpdateSql = "UPDATE JISNC11 SET "
                    ' A value reaches its J column only through the alias named here, not through
                    ' its position in the SELECT.
                    strUpdateSql &= " J4011 =  " & readSet("tb1_G0C296").ToString
                    strUpdateSql &= ",J4012 =  " & readSet("tb1_G0C297").ToString
                    strUpdateSql &= ",J4016 =  " & readSet("tb1_G0C300").ToString
                    strUpdateSql &= ",J4021 =  " & readSet("tb1_G0C302").ToString
                    strUpdateSql &= ",J4022 =  " & readSet("tb1_G0C303").ToString
                    strUpdateSql &= ",J4026 =  " & readSet("tb1_G0C306").ToString
                    strUpdateSql &= ",J4032 =  " & readSet("tb1_G0C308").ToString
                    strUpdateSql &= ",J4036 =  " & readSet("tb1_G0C311").ToString
                    strUpdateSql &= ",J4061 =  " & readSet("tb1_G0C325").ToString
                    strUpdateSql &= ",J4062 =  " & readSet("tb1_G0C326").ToString
                    strUpdateSql &= ",J4066 =  " & readSet("tb1_G0C329").ToString
                    strUpdateSql &= ",J4081 =  " & readSet("tb1_G0C337").ToString
                    strUpdateSql &= ",J4082 =  " & readSet("tb1_G0C338").ToString
                    strUpdateSql &= ",J4086 =  " & readSet("tb1_G0C341").ToString

                    ' Targets the same NENDO/TCD/HCD row as TALRORA11転3, so both functions fill
                    ' different columns of one JISNC11 row.
                    strUpdateSql += " where NENDO = '" & gﾈﾝﾄﾞ & "' and TCD = " & readSet("tb1_TCD") & " and HCD = " & readSet("tb1_HCD") & ";"
                    'updateｽﾙｯ

                    db.ExecuteSql(strUpdateSql, -1)
                End While
            End If
            ' Reached only after every group's UPDATE has run without an exception.
            TALRORA11転4 = True
        Catch ex As Exception
            Throw New Exception("TALRORA11転4 " + ex.Message, ex)
        Finally
            If readSet IsNot Nothing Then readSet.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Sums twenty-six GETUC05 columns into JISNC11A rather than JISNC11. The first twelve sums go
    ''' to the J11xx columns and the remaining fourteen go to the J60xx columns. Filtering and
    ''' return behaviour match the other functions.
    ''' </summary>
    Public Function TALRORA11転5(ByVal g選択 As Integer) As Boolean

        Dim readSet As OdbcDataReader = Nothing
        TALRORA11転5 = False

        '被保険者数及び一件当たり点数等（介護分）（市町村国保のみ）'GETUC05'
        Dim sql As String = "select "
        sql &= " TCD   as tb1_TCD"
        sql &= ",HCD   as tb1_HCD"
        ' The G0C511 to G0C529 sums feed J1101 to J1136, and the G0C531 to G0C553 sums feed J6011
        ' to J6086.
        sql &= ", sum(G0C511) as tb1_G0C511"
        sql &= ", sum(G0C512) as tb1_G0C512"
        sql &= ", sum(G0C514) as tb1_G0C514"
        sql &= ", sum(G0C516) as tb1_G0C516"
        sql &= ", sum(G0C517) as tb1_G0C517"
        sql &= ", sum(G0C519) as tb1_G0C519"
        sql &= ", sum(G0C521) as tb1_G0C521"
        sql &= ", sum(G0C522) as tb1_G0C522"
        sql &= ", sum(G0C524) as tb1_G0C524"
        sql &= ", sum(G0C526) as tb1_G0C526"
        sql &= ", sum(G0C527) as tb1_G0C527"
        sql &= ", sum(G0C529) as tb1_G0C529"
        sql &= ", sum(G0C531) as tb1_G0C531"
        sql &= ", sum(G0C532) as tb1_G0C532"
        sql &= ", sum(G0C534) as tb1_G0C534"
        sql &= ", sum(G0C536) as tb1_G0C536"
        sql &= ", sum(G0C537) as tb1_G0C537"
        sql &= ", sum(G0C539) as tb1_G0C539"
        sql &= ", sum(G0C541) as tb1_G0C541"
        sql &= ", sum(G0C543) as tb1_G0C543"
        sql &= ", sum(G0C545) as tb1_G0C545"
        sql &= ", sum(G0C546) as tb1_G0C546"
        sql &= ", sum(G0C548) as tb1_G0C548"
        sql &= ", sum(G0C550) as tb1_G0C550"
        sql &= ", sum(G0C551) as tb1_G0C551"
        sql &= ", sum(G0C553) as tb1_G0C553"
        sql &= " from GETUC05 as tb1 "
        sql &= "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & _
                            "((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & " = 0) or " & _
                             "((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & g選択.ToString & " = 1)) and " & _
                            "((tb1.HCD between 001 and 299 and tb1.TUKI between '" & DateAdd("m", 5, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 16, gﾈﾝﾄﾞ) & "') or " & _
                             "(tb1.HCD between 300 and 887 and tb1.TUKI between '" & DateAdd("m", 4, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 15, gﾈﾝﾄﾞ) & "'))"
        sql &= " group by tcd, hcd;"
        '↑意味わかんねぇー
        Try
            ' Opens the grouped GETUC05 totals, one row per TCD/HCD pair that passed the filter.
            readSet = db.ExecuteSql2(sql, -1)
            If readSet.HasRows = True Then
                Dim strUpdateSql As String
                While readSet.Read
                    'UPDATE
                    strUpdateSql = "UPDATE JISNC11A SET "
                    ' The J11xx block fills first; the order of the SET items has no effect, since
                    ' every item is assigned from the same source row.
                    strUpdateSql &= " J1101 =  " & readSet("tb1_G0C511").ToString
                    strUpdateSql &= ",J1102 =  " & readSet("tb1_G0C512").ToString
                    strUpdateSql &= ",J1106 =  " & readSet("tb1_G0C514").ToString
                    strUpdateSql &= ",J1111 =  " & readSet("tb1_G0C516").ToString
                    strUpdateSql &= ",J1112 =  " & readSet("tb1_G0C517").ToString
                    strUpdateSql &= ",J1116 =  " & readSet("tb1_G0C519").ToString
                    strUpdateSql &= ",J1121 =  " & readSet("tb1_G0C521").ToString
                    strUpdateSql &= ",J1122 =  " & readSet("tb1_G0C522").ToString
                    strUpdateSql &= ",J1126 =  " & readSet("tb1_G0C524").ToString
                    strUpdateSql &= ",J1131 =  " & readSet("tb1_G0C526").ToString
                    strUpdateSql &= ",J1132 =  " & readSet("tb1_G0C527").ToString
                    strUpdateSql &= ",J1136 =  " & readSet("tb1_G0C529").ToString
                    ' From here the J60xx block uses the same fourteen-suffix pattern as J30xx and
                    ' J40xx in JISNC11.
                    strUpdateSql &= ",J6011 =  " & readSet("tb1_G0C531").ToString
                    strUpdateSql &= ",J6012 =  " & readSet("tb1_G0C532").ToString
                    strUpdateSql &= ",J6016 =  " & readSet("tb1_G0C534").ToString
                    strUpdateSql &= ",J6021 =  " & readSet("tb1_G0C536").ToString
                    strUpdateSql &= ",J6022 =  " & readSet("tb1_G0C537").ToString
                    strUpdateSql &= ",J6026 =  " & readSet("tb1_G0C539").ToString
                    strUpdateSql &= ",J6032 =  " & readSet("tb1_G0C541").ToString
                    strUpdateSql &= ",J6036 =  " & readSet("tb1_G0C543").ToString
                    strUpdateSql &= ",J6061 =  " & readSet("tb1_G0C545").ToString
                    strUpdateSql &= ",J6062 =  " & readSet("tb1_G0C546").ToString
                    strUpdateSql &= ",J6066 =  " & readSet("tb1_G0C548").ToString
                    strUpdateSql &= ",J6081 =  " & readSet("tb1_G0C550").ToString
                    strUpdateSql &= ",J6082 =  " & readSet("tb1_G0C551").ToString
                    strUpdateSql &= ",J6086 =  " & readSet("tb1_G0C553").ToString

                    ' JISNC11A is keyed the same way as JISNC11, so a group without a matching
                    ' JISNC11A row is skipped silently.
                    strUpdateSql += " where NENDO = '" & gﾈﾝﾄﾞ & "' and TCD = " & readSet("tb1_TCD") & " and HCD = " & readSet("tb1_HCD") & ";"
                    'updateｽﾙｯ

                    db.ExecuteSql(strUpdateSql, -1)
                End While
            End If
            ' True means the loop completed; it does not tell whether any target row was actually
            ' changed.
            TALRORA11転5 = True
        Catch ex As Exception
            Throw New Exception("TALRORA11転5 " + ex.Message, ex)
        Finally
            If readSet IsNot Nothing Then readSet.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Sums five consecutive GETUC0 columns, G0C043 to G0C047, into J1014 to J1018 of JISNC12, in
    ''' order.
    ''' </summary>
    Public Function TALRORA12転1(ByVal g選択 As Integer) As Boolean

        Dim readSet As OdbcDataReader = Nothing
        TALRORA12転1 = False

        'GETUC0'
        Dim sql As String = "select "
        sql &= " TCD   as tb1_TCD"
        sql &= ",HCD   as tb1_HCD"
        sql &= ", sum(G0C043) as tb1_G0C043"
        sql &= ", sum(G0C044) as tb1_G0C044"
        ' The sum of G0C045 is written to J1016.
        sql &= ", sum(G0C045) as tb1_G0C045" '総額
        sql &= ", sum(G0C046) as tb1_G0C046"
        sql &= ", sum(G0C047) as tb1_G0C047"
        sql &= " from GETUC0 as tb1 "
        sql &= "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & _
                            "((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & " = 0) or " & _
                             "((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & g選択.ToString & " = 1)) and " & _
                            "((tb1.HCD between 001 and 299 and tb1.TUKI between '" & DateAdd("m", 5, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 16, gﾈﾝﾄﾞ) & "') or " & _
                             "(tb1.HCD between 300 and 887 and tb1.TUKI between '" & DateAdd("m", 4, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 15, gﾈﾝﾄﾞ) & "'))"
        sql &= " group by tcd, hcd;"
        '↑意味わかんねぇー
        Try
            ' Opens the grouped GETUC0 totals for the selected insurers and month window.
            readSet = db.ExecuteSql2(sql, -1)
            If readSet.HasRows = True Then
                Dim strUpdateSql As String
                While readSet.Read
                    'UPDATE
                    strUpdateSql = "UPDATE JISNC12 SET "
                    strUpdateSql &= " J1014 =  " & readSet("tb1_G0C043").ToString
                    strUpdateSql &= ",J1015 =  " & readSet("tb1_G0C044").ToString
                    strUpdateSql &= ",J1016 =  " & readSet("tb1_G0C045").ToString
                    strUpdateSql &= ",J1017 =  " & readSet("tb1_G0C046").ToString
                    strUpdateSql &= ",J1018 =  " & readSet("tb1_G0C047").ToString

                    ' JISNC12 uses the same NENDO/TCD/HCD key as the JISNC11 tables.
                    strUpdateSql += " where NENDO = '" & gﾈﾝﾄﾞ & "' and TCD = " & readSet("tb1_TCD") & " and HCD = " & readSet("tb1_HCD") & ";"
                    'updateｽﾙｯ

                    db.ExecuteSql(strUpdateSql, -1)
                End While
            End If
            TALRORA12転1 = True
        Catch ex As Exception
            Throw New Exception("TALRORA12転1 " + ex.Message, ex)
        Finally
            If readSet IsNot Nothing Then readSet.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Sums seven GETUC02 columns into the J201x and J204x columns of JISNC12.
    ''' </summary>
    Public Function TALRORA12転2(ByVal g選択 As Integer) As Boolean

        Dim readSet As OdbcDataReader = Nothing
        TALRORA12転2 = False

        '後期高齢者医療 ( 医科外来 )  '0C　'GETUC02'
        Dim sql As String = "select "
        sql &= " TCD   as tb1_TCD"
        sql &= ",HCD   as tb1_HCD"
        sql &= ", sum(G0C391) as tb1_G0C391"
        sql &= ", sum(G0C392) as tb1_G0C392"
        ' G0C584 is listed between G0C392 and G0C393 because it feeds J2016. The pairing works
        ' through aliases, so only alias and column must match.
        sql &= ", sum(G0C584) as tb1_G0C584"
        sql &= ", sum(G0C393) as tb1_G0C393"
        sql &= ", sum(G0C394) as tb1_G0C394"
        sql &= ", sum(G0C585) as tb1_G0C585"
        sql &= ", sum(G0C586) as tb1_G0C586"
        sql &= " from GETUC02 as tb1 "
        sql &= "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & _
                            "((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & " = 0) or " & _
                             "((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & g選択.ToString & " = 1)) and " & _
                            "((tb1.HCD between 001 and 299 and tb1.TUKI between '" & DateAdd("m", 5, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 16, gﾈﾝﾄﾞ) & "') or " & _
                             "(tb1.HCD between 300 and 887 and tb1.TUKI between '" & DateAdd("m", 4, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 15, gﾈﾝﾄﾞ) & "'))"
        sql &= " group by tcd, hcd;"
        '↑意味わかんねぇー
        Try
            ' Opens the grouped GETUC02 totals; an empty result leaves JISNC12 untouched.
            readSet = db.ExecuteSql2(sql, -1)
            If readSet.HasRows = True Then
                Dim strUpdateSql As String
                While readSet.Read
                    'UPDATE
                    strUpdateSql = "UPDATE JISNC12 SET "
                    strUpdateSql &= " J2014 =  " & readSet("tb1_G0C391").ToString
                    strUpdateSql &= ",J2015 =  " & readSet("tb1_G0C392").ToString
                    strUpdateSql &= ",J2016 =  " & readSet("tb1_G0C584").ToString
                    strUpdateSql &= ",J2017 =  " & readSet("tb1_G0C393").ToString
                    strUpdateSql &= ",J2018 =  " & readSet("tb1_G0C394").ToString
                    ' G0C585 and G0C586 go to J2040 and J2041, outside the J2014 to J2018 run.
                    strUpdateSql &= ",J2040 =  " & readSet("tb1_G0C585").ToString
                    strUpdateSql &= ",J2041 =  " & readSet("tb1_G0C586").ToString
                    ' No UPDATE is issued for a TCD/HCD pair absent from GETUC02 in the window, so
                    ' its JISNC12 columns keep their previous values.
                    strUpdateSql += " where NENDO = '" & gﾈﾝﾄﾞ & "' and TCD = " & readSet("tb1_TCD") & " and HCD = " & readSet("tb1_HCD") & ";"

                    db.ExecuteSql(strUpdateSql, -1)
                End While
            End If
            ' Reached only when every UPDATE has run; a failure rethrows from the Catch below.
            TALRORA12転2 = True
        Catch ex As Exception
            Throw New Exception("TALRORA12転2 " + ex.Message, ex)
        Finally
            If readSet IsNot Nothing Then readSet.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Reads GETUC03 again, as TALRORA11転3 does, but takes different columns and writes them to JISNC12
    ''' instead of JISNC11.
    ''' </summary>
    Public Function TALRORA12転3(ByVal g選択 As Integer) As Boolean

        ' Uses the same source table and filter as TALRORA11転3, so it sees the same groups. It
        ' writes them to a different table, and each table's missing rows are skipped
        ' independently.
        Dim readSet As OdbcDataReader = Nothing
        TALRORA12転3 = False

        '後期高齢者医療 ( 医科入院 )  '0C　'GETUC03'
        Dim sql As String = "select "
        sql &= " TCD   as tb1_TCD"
        sql &= ",HCD   as tb1_HCD"
        sql &= ", sum(G0C415) as tb1_G0C415"
        sql &= ", sum(G0C416) as tb1_G0C416"
        ' G0C590 sits third in the list so that it feeds J3016, as G0C584 does for J2016 in
        ' TALRORA12転2.
        sql &= ", sum(G0C590) as tb1_G0C590"
        sql &= ", sum(G0C417) as tb1_G0C417"
        sql &= ", sum(G0C418) as tb1_G0C418"
        sql &= ", sum(G0C591) as tb1_G0C591"
        sql &= ", sum(G0C592) as tb1_G0C592"
        sql &= " from GETUC03 as tb1 "
        sql &= "  where tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & _
                            "((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & g選択.ToString & " = 0) or " & _
                             "((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & g選択.ToString & " = 1)) and " & _
                            "((tb1.HCD between 001 and 299 and tb1.TUKI between '" & DateAdd("m", 5, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 16, gﾈﾝﾄﾞ) & "') or " & _
                             "(tb1.HCD between 300 and 887 and tb1.TUKI between '" & DateAdd("m", 4, gﾈﾝﾄﾞ) & "' and '" & DateAdd("m", 15, gﾈﾝﾄﾞ) & "'))"
        sql &= " group by tcd, hcd;"
        '↑意味わかんねぇー
        Try
            ' Reopens GETUC03 with its own query rather than reusing TALRORA11転3's result, so the
            ' two functions can run in either order.
            readSet = db.ExecuteSql2(sql, -1)
            If readSet.HasRows = True Then
                Dim strUpdateSql As String
                While readSet.Read
                    'UPDATE
                    strUpdateSql = "UPDATE JISNC12 SET "
                    strUpdateSql &= " J3014 =  " & readSet("tb1_G0C415").ToString
                    strUpdateSql &= ",J3015 =  " & readSet("tb1_G0C416").ToString
                    strUpdateSql &= ",J3016 =  " & readSet("tb1_G0C590").ToString
                    strUpdateSql &= ",J3017 =  " & readSet("tb1_G0C417").ToString
                    strUpdateSql &= ",J3018 =  " & readSet("tb1_G0C418").ToString
                    ' G0C591 and G0C592 fill J3040 and J3041, the counterparts of J2040 and J2041
                    ' in TALRORA12転2.
                    strUpdateSql &= ",J3040 =  " & readSet("tb1_G0C591").ToString
                    strUpdateSql &= ",J3041 =  " & readSet("tb1_G0C592").ToString
                    ' J3014 to J3041 here live in JISNC12, separate from the J30xx columns that
                    ' TALRORA11転3 writes in JISNC11.
                    strUpdateSql += " where NENDO = '" & gﾈﾝﾄﾞ & "' and TCD = " & readSet("tb1_TCD") & " and HCD = " & readSet("tb1_HCD") & ";"

                    db.ExecuteSql(strUpdateSql, -1)
                End While
            End If
            TALRORA12転3 = True
        Catch ex As Exception
            ' Same wrapping as the other functions: the function name is prefixed to the message
            ' and the original exception is kept as InnerException.
            Throw New Exception("TALRORA12転3 " + ex.Message, ex)
        Finally
            If readSet IsNot Nothing Then readSet.Dispose()
        End Try

    End Function

End Class
