' Rebuilds per-year summary rows in result tables. J09006公集1 sums the municipal rows of JISY10B
' for the current year and prefecture code. It combines them with per-section values read from the
' JISY083公 family of tables, then replaces the HCD 999 row in JISY10B公 with the result. J10公集0
' clears all JISY11公 rows for the year. Both read the shared fields gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' the db object, so these must be set before either is called, and J09006公集1 also needs
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv and cm.
Partial Public Class ClsSumm

    Public Function J09006公集1() As Boolean
        Dim rd As Odbc.OdbcDataReader = Nothing
        J09006公集1 = False

        ' Sets the shared gchkkey field to a 17-character key: the four-digit year, six zeros,
        ' then the prefecture, HCD and division codes zero-padded to 2, 3 and 2 digits. With
        ' prefecture 5, HCD 7 and division 1 the key ends in 0500701. It uses gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, not
        ' the 999 written to HCD below.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '１）入力項目の初期化
        Dim SqlDel As String = "delete from JISY10B公"
        ' Targets only the HCD 999 row for the year and prefecture, which is the row the insert
        ' below writes, so running the function again replaces that row rather than duplicating
        ' it.
        SqlDel = SqlDel & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & ";"

        '２）データの更新
        '表作成時は 配下の市町村計を足し上げるのではなく調査票市町村別調査票JISY10Bから表要素を算出する
        Dim Sql2 As String = "select "
        Sql2 = Sql2 & " NENDO as tb1_NENDO "
        Sql2 = Sql2 & ",TCD   as tb1_TCD "
        Sql2 = Sql2 & ",sum(J0111) as tb1_J0111"
        Sql2 = Sql2 & ",sum(J0121) as tb1_J0121"
        Sql2 = Sql2 & ",sum(J0211) as tb1_J0211"
        Sql2 = Sql2 & ",sum(J0221) as tb1_J0221"
        Sql2 = Sql2 & ",sum(J0311) as tb1_J0311"
        Sql2 = Sql2 & ",sum(J0321) as tb1_J0321"
        Sql2 = Sql2 & ",sum(J0411) as tb1_J0411"
        Sql2 = Sql2 & ",sum(J0421) as tb1_J0421"
        Sql2 = Sql2 & ",sum(J0511) as tb1_J0511"
        Sql2 = Sql2 & ",sum(J0521) as tb1_J0521"
        ' Sums only municipal rows with HCD from 1 to 299 whose 報告マスタ entry for the same TCD and
        ' HCD has J_ADD equal to 1. With NENDO and TCD both fixed by the filter, the grouping
        ' yields at most one row.
        Sql2 = Sql2 & " from JISY10B as tb1"
        Sql2 = Sql2 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " '※Cate に変わっていないためパラメータが年月日のままになっています！
        Sql2 = Sql2 & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        Sql2 = Sql2 & "  and  tb1.HCD between 001 and 299" '※自治体のみ
        Sql2 = Sql2 & " " & " and " & " "
        Sql2 = Sql2 & " (select J_ADD from 報告マスタ where " & " "
        Sql2 = Sql2 & "TCD = " & "tb1.TCD" & " " & " and " & " "
        Sql2 = Sql2 & "HCD = tb1.HCD)" & "  = 1 "
        Sql2 = Sql2 & "group by nendo, tcd;"

        ' The delete runs after the sums have been read, just before the insert. If no municipal
        ' rows qualify the old summary row is still deleted and no new one is written, yet the
        ' function still returns True.
        Try
            'データ取得
            rd = db.ExecuteSql2(Sql2)

            If rd.HasRows Then
                rd.Read()

                Dim J0111 As Decimal
                Dim J0121 As Decimal

                ' The reader returns Object values, which are converted to Decimal here; a NULL
                ' sum would fail the conversion and be rethrown by the Catch below.
                J0111 = rd("tb1_J0111")
                J0121 = rd("tb1_J0121")

                Dim J0193 As Decimal
                Dim J0192 As Decimal

                ' Sections 1 to 4 each take a rounded J0193 and an unrounded J0192 from their own
                ' table (JISY083公, JISY0832公, JISY0833公, JISY0834公). Each lookup uses the current
                ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ rather than HCD 999.
                J0193 = cm.Round(Refer2("JISY083公", "J0193", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                J0192 = Refer2("JISY083公", "J0192", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                Dim J0211 As Decimal
                Dim J0221 As Decimal

                Dim J0233 As Decimal
                Dim J0292 As Decimal

                J0211 = rd("tb1_J0211")
                J0221 = rd("tb1_J0221")

                J0233 = cm.Round(Refer2("JISY0832公", "J0193", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                J0292 = Refer2("JISY0832公", "J0192", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                Dim J0311 As Decimal
                Dim J0321 As Decimal

                Dim J0333 As Decimal
                Dim J0392 As Decimal

                J0311 = rd("tb1_J0311")
                J0321 = rd("tb1_J0321")

                J0333 = cm.Round(Refer2("JISY0833公", "J0193", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                J0392 = Refer2("JISY0833公", "J0192", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                Dim J0411 As Decimal
                Dim J0421 As Decimal

                Dim J0433 As Decimal
                Dim J0492 As Decimal

                J0411 = rd("tb1_J0411")
                J0421 = rd("tb1_J0421")

                J0433 = cm.Round(Refer2("JISY0834公", "J0193", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, ""), 8, 0)
                J0492 = Refer2("JISY0834公", "J0192", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")

                Dim J0511 As Decimal
                Dim J0521 As Decimal
                Dim J05A3 As Decimal

                J0511 = rd("tb1_J0511")
                J0521 = rd("tb1_J0521")
                ' Section 5 has no lookup table. Its total is the sum of its two counts, and its
                ' J0592 is the sum of the four J0192-style values from sections 1 to 4.
                J05A3 = J0511 + J0521
                Dim J0592 As Decimal
                J0592 = J0192 + J0292 + J0392 + J0492
                Dim Sql3 As String

                Sql3 = "insert into JISY10B公("
                Sql3 = Sql3 & "  NENDO"
                Sql3 = Sql3 & " ,TUKI"
                Sql3 = Sql3 & " ,TCD"
                Sql3 = Sql3 & " ,HCD"
                Sql3 = Sql3 & " ,DIV"
                Sql3 = Sql3 & " ,CHKKEY"
                Sql3 = Sql3 & " ,J0111"
                Sql3 = Sql3 & " ,J0121"
                Sql3 = Sql3 & " ,J0131"
                Sql3 = Sql3 & " ,J0132"
                Sql3 = Sql3 & " ,J0133"
                Sql3 = Sql3 & " ,J0211"
                Sql3 = Sql3 & " ,J0221"
                Sql3 = Sql3 & " ,J0231"
                Sql3 = Sql3 & " ,J0232"
                Sql3 = Sql3 & " ,J0233"
                Sql3 = Sql3 & " ,J0311"
                Sql3 = Sql3 & " ,J0321"
                Sql3 = Sql3 & " ,J0331"
                Sql3 = Sql3 & " ,J0332"
                Sql3 = Sql3 & " ,J0333"
                Sql3 = Sql3 & " ,J0411"
                Sql3 = Sql3 & " ,J0421"
                Sql3 = Sql3 & " ,J0431"
                Sql3 = Sql3 & " ,J0432"
                Sql3 = Sql3 & " ,J0433"
                Sql3 = Sql3 & " ,J0511"
                Sql3 = Sql3 & " ,J0521"
                Sql3 = Sql3 & " ,J0531"
                Sql3 = Sql3 & " ,J0532"
                Sql3 = Sql3 & " ,J0533"
                Sql3 = Sql3 & " ,SEL"
                Sql3 = Sql3 & " ,CDATE"
                Sql3 = Sql3 & ")"

                ' Values follow the column list order. TUKI is left null and HCD is fixed at 999.
                ' Each section writes its two sums, their total, the rounded 93 value and the 92
                ' value into its 11, 21, 31, 32 and 33 columns.
                Sql3 = Sql3 & " values("
                Sql3 += " '" & rd("tb1_NENDO") & "'"
                Sql3 = Sql3 & ",null"

                Sql3 += "," & rd("tb1_TCD")
                Sql3 = Sql3 & "," & 999
                Sql3 = Sql3 & "," & gdiv
                Sql3 = Sql3 & ",'" & gchkkey & "'"
                Sql3 = Sql3 & "," & J0111
                Sql3 = Sql3 & "," & J0121
                ' Because + binds tighter than &, the addition happens before concatenation: a
                ' J0111 of 3 and a J0121 of 4 append ,7 as the J0131 total.
                Sql3 = Sql3 & "," & J0111 + J0121
                Sql3 = Sql3 & "," & J0193
                Sql3 = Sql3 & "," & J0192
                Sql3 = Sql3 & "," & J0211
                Sql3 = Sql3 & "," & J0221
                Sql3 = Sql3 & "," & J0211 + J0221
                Sql3 = Sql3 & "," & J0233
                Sql3 = Sql3 & "," & J0292
                Sql3 = Sql3 & "," & J0311
                Sql3 = Sql3 & "," & J0321
                Sql3 = Sql3 & "," & J0311 + J0321
                Sql3 = Sql3 & "," & J0333
                Sql3 = Sql3 & "," & J0392
                Sql3 = Sql3 & "," & J0411
                Sql3 = Sql3 & "," & J0421
                Sql3 = Sql3 & "," & J0411 + J0421
                Sql3 = Sql3 & "," & J0433
                Sql3 = Sql3 & "," & J0492
                Sql3 = Sql3 & "," & J0511
                Sql3 = Sql3 & "," & J0521
                Sql3 = Sql3 & "," & J05A3
                ' J0532 is J0592 divided by J05A3 and rounded, or 0 when J05A3 is 0 so no division
                ' by zero occurs. For example, 10 over 4 passes 2.5 to cm.Round.
                Sql3 = Sql3 & "," & If(J05A3 = 0, 0, cm.Round(J0592 / J05A3, 8, 0))
                Sql3 = Sql3 & "," & J0592
                ' SEL starts at 0, and CDATE gets the current time as a quoted string.
                Sql3 = Sql3 & "," & 0
                Sql3 = Sql3 & ",'" & Now & "'"
                Sql3 = Sql3 & ");"
                '削除
                db.ExecuteSql(SqlDel)
                db.ExecuteSql(Sql3)

            Else
                db.ExecuteSql(SqlDel)
            End If

            J09006公集1 = True

        Catch ex As Exception
            ' Prefixes the function name to the message and keeps the original as the inner
            ' exception. The function never returns False, since every failure ends here.
            Throw New Exception("J09006公集1 " & ex.Message, ex)
        Finally
            ' rd stays Nothing if ExecuteSql2 itself threw, so this check keeps Finally from
            ' failing; otherwise the reader is disposed on both success and error.
            If rd IsNot Nothing Then
                rd.Dispose()
            End If
        End Try


    End Function

    ''' <summary>
    ''' Deletes every JISY11公 row for gﾈﾝﾄﾞ regardless of TCD or HCD and writes nothing back. It
    ''' returns True on success, and any database error is rethrown with the function name prefixed.
    ''' </summary>
    Public Function J10公集0() As Boolean

        J10公集0 = False
        '削除用SQL
        Dim Sql As String = "  Delete From JISY11公 as tb1 "
        Sql = Sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "

        Try
            '削除
            db.ExecuteSql(Sql)
            J10公集0 = True
        Catch ex As Exception
            Throw New Exception("J10公集0 " & ex.Message, ex)
        End Try

    End Function


End Class
