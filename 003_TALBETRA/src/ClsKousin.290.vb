' Recomputes derived amounts for the JISY07022 rows picked by year, prefecture and one or more HCD
' values, and writes them back one row at a time. J06021更52 reads the candidate rows through an
' OdbcDataReader. For each row it gets more totals from JISY0913, JISY0914 and JISY07021 through
' Refer2, using a condition on that row's NENDO, TCD and HCD. It adds these to column groups of
' the row itself and issues one UPDATE keyed on PKSEQ. Besides gikbn1 it depends on the shared
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and on db, which runs both the query and the
' updates.
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses which HCD rows are processed, as set out in the WHERE clause. Any failure is
    ''' rethrown rather than returned, so a caller gets either True or an exception. True is also
    ''' returned when no rows match.
    ''' </summary>
    Public Function J06021更52(gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever handed back a
        ' reader before disposing it.
        Dim dbAccessor As OdbcDataReader = Nothing

        ' Default result, replaced by True only at the end of the Try block.
        J06021更52 = False

        '年度/都道府県番号/保険者番号/データ区分コード('00')でループ
        Dim stbSql As String
        ' Every selected column gets a tb1_ alias, and the loop reads values back by those
        ' aliases, so renaming an alias means changing the matching dbAccessor lookup too.
        stbSql = "select "
        stbSql += " tb1.PKSEQ as tb1_PKSEQ"
        stbSql += ",tb1.NENDO as tb1_NENDO"
        stbSql += ",tb1.TUKI as tb1_TUKI"
        stbSql += ",tb1.TCD as tb1_TCD"
        stbSql += ",tb1.HCD as tb1_HCD"
        stbSql += ",tb1.DIV as tb1_DIV"
        stbSql += ",tb1.CHKKEY as tb1_CHKKEY"
        stbSql += ",tb1.J3021 as tb1_J3021"
        stbSql += ",tb1.J3031 as tb1_J3031"

        stbSql += ",tb1.J300101 as tb1_J300101"
        stbSql += ",tb1.J300102 as tb1_J300102"
        stbSql += ",tb1.J300103 as tb1_J300103"
        stbSql += ",tb1.J300104 as tb1_J300104"
        stbSql += ",tb1.J300105 as tb1_J300105"
        stbSql += ",tb1.J300106 as tb1_J300106"
        stbSql += ",tb1.J300107 as tb1_J300107"
        stbSql += ",tb1.J300201 as tb1_J300201"
        stbSql += ",tb1.J300202 as tb1_J300202"
        stbSql += ",tb1.J300203 as tb1_J300203"
        stbSql += ",tb1.J300204 as tb1_J300204"
        stbSql += ",tb1.J300205 as tb1_J300205"
        stbSql += ",tb1.J300206 as tb1_J300206"
        stbSql += ",tb1.J300207 as tb1_J300207"
        stbSql += ",tb1.J300301 as tb1_J300301"
        stbSql += ",tb1.J300302 as tb1_J300302"
        stbSql += ",tb1.J300303 as tb1_J300303"
        stbSql += ",tb1.J300304 as tb1_J300304"
        stbSql += ",tb1.J300305 as tb1_J300305"
        stbSql += ",tb1.J300306 as tb1_J300306"
        stbSql += ",tb1.J300307 as tb1_J300307"
        stbSql += ",tb1.J300401 as tb1_J300401"
        stbSql += ",tb1.J300402 as tb1_J300402"
        stbSql += ",tb1.J300403 as tb1_J300403"
        stbSql += ",tb1.J300404 as tb1_J300404"
        stbSql += ",tb1.J300405 as tb1_J300405"
        stbSql += ",tb1.J300406 as tb1_J300406"
        stbSql += ",tb1.J300407 as tb1_J300407"
        stbSql += ",tb1.J304001 as tb1_J304001"
        stbSql += ",tb1.J304002 as tb1_J304002"
        stbSql += ",tb1.J304003 as tb1_J304003"
        stbSql += ",tb1.J304004 as tb1_J304004"
        stbSql += ",tb1.J304005 as tb1_J304005"
        stbSql += ",tb1.J304006 as tb1_J304006"
        stbSql += ",tb1.J304007 as tb1_J304007"
        stbSql += ",tb1.J304101 as tb1_J304101"
        stbSql += ",tb1.J304102 as tb1_J304102"
        stbSql += ",tb1.J304103 as tb1_J304103"
        stbSql += ",tb1.J304104 as tb1_J304104"
        stbSql += ",tb1.J304105 as tb1_J304105"
        stbSql += ",tb1.J304106 as tb1_J304106"
        stbSql += ",tb1.J304107 as tb1_J304107"
        stbSql += ",tb1.J304401 as tb1_J304401"
        stbSql += ",tb1.J304402 as tb1_J304402"
        stbSql += ",tb1.J304403 as tb1_J304403"
        stbSql += ",tb1.J304404 as tb1_J304404"
        stbSql += ",tb1.J304405 as tb1_J304405"
        stbSql += ",tb1.J304406 as tb1_J304406"
        stbSql += ",tb1.J304407 as tb1_J304407"
        stbSql += ",tb1.J304501 as tb1_J304501"
        stbSql += ",tb1.J304502 as tb1_J304502"
        stbSql += ",tb1.J304503 as tb1_J304503"
        stbSql += ",tb1.J304504 as tb1_J304504"
        stbSql += ",tb1.J304505 as tb1_J304505"
        stbSql += ",tb1.J304506 as tb1_J304506"
        stbSql += ",tb1.J304507 as tb1_J304507"
        stbSql += ",tb1.J3201 as tb1_J3201"
        stbSql += ",tb1.J3205 as tb1_J3205"
        stbSql += ",tb1.J3211 as tb1_J3211"
        stbSql += ",tb1.J3215 as tb1_J3215"
        stbSql += ",tb1.J4021 as tb1_J4021"
        stbSql += ",tb1.J4031 as tb1_J4031"

        stbSql += ",tb1.J400101 as tb1_J400101"
        stbSql += ",tb1.J400102 as tb1_J400102"
        stbSql += ",tb1.J400103 as tb1_J400103"
        stbSql += ",tb1.J400104 as tb1_J400104"
        stbSql += ",tb1.J400105 as tb1_J400105"
        stbSql += ",tb1.J400106 as tb1_J400106"
        stbSql += ",tb1.J400107 as tb1_J400107"
        stbSql += ",tb1.J400201 as tb1_J400201"
        stbSql += ",tb1.J400202 as tb1_J400202"
        stbSql += ",tb1.J400203 as tb1_J400203"
        stbSql += ",tb1.J400204 as tb1_J400204"
        stbSql += ",tb1.J400205 as tb1_J400205"
        stbSql += ",tb1.J400206 as tb1_J400206"
        stbSql += ",tb1.J400207 as tb1_J400207"
        stbSql += ",tb1.J400301 as tb1_J400301"
        stbSql += ",tb1.J400302 as tb1_J400302"
        stbSql += ",tb1.J400303 as tb1_J400303"
        stbSql += ",tb1.J400304 as tb1_J400304"
        stbSql += ",tb1.J400305 as tb1_J400305"
        stbSql += ",tb1.J400306 as tb1_J400306"
        stbSql += ",tb1.J400307 as tb1_J400307"
        stbSql += ",tb1.J400401 as tb1_J400401"
        stbSql += ",tb1.J400402 as tb1_J400402"
        stbSql += ",tb1.J400403 as tb1_J400403"
        stbSql += ",tb1.J400404 as tb1_J400404"
        stbSql += ",tb1.J400405 as tb1_J400405"
        stbSql += ",tb1.J400406 as tb1_J400406"
        stbSql += ",tb1.J400407 as tb1_J400407"
        stbSql += ",tb1.J404001 as tb1_J404001"
        stbSql += ",tb1.J404002 as tb1_J404002"
        stbSql += ",tb1.J404003 as tb1_J404003"
        stbSql += ",tb1.J404004 as tb1_J404004"
        stbSql += ",tb1.J404005 as tb1_J404005"
        stbSql += ",tb1.J404006 as tb1_J404006"
        stbSql += ",tb1.J404007 as tb1_J404007"
        stbSql += ",tb1.J404101 as tb1_J404101"
        stbSql += ",tb1.J404102 as tb1_J404102"
        stbSql += ",tb1.J404103 as tb1_J404103"
        stbSql += ",tb1.J404104 as tb1_J404104"
        stbSql += ",tb1.J404105 as tb1_J404105"
        stbSql += ",tb1.J404106 as tb1_J404106"
        stbSql += ",tb1.J404107 as tb1_J404107"
        stbSql += ",tb1.J404401 as tb1_J404401"
        stbSql += ",tb1.J404402 as tb1_J404402"
        stbSql += ",tb1.J404403 as tb1_J404403"
        stbSql += ",tb1.J404404 as tb1_J404404"
        stbSql += ",tb1.J404405 as tb1_J404405"
        stbSql += ",tb1.J404406 as tb1_J404406"
        stbSql += ",tb1.J404407 as tb1_J404407"
        stbSql += ",tb1.J404501 as tb1_J404501"
        stbSql += ",tb1.J404502 as tb1_J404502"
        stbSql += ",tb1.J404503 as tb1_J404503"
        stbSql += ",tb1.J404504 as tb1_J404504"
        stbSql += ",tb1.J404505 as tb1_J404505"
        stbSql += ",tb1.J404506 as tb1_J404506"
        stbSql += ",tb1.J404507 as tb1_J404507"
        stbSql += ",tb1.J4201 as tb1_J4201"
        stbSql += ",tb1.J4205 as tb1_J4205"
        stbSql += ",tb1.J4211 as tb1_J4211"
        stbSql += ",tb1.J4215 as tb1_J4215"
        stbSql += ",tb1.J5211 as tb1_J5211"
        stbSql += ",tb1.J5215 as tb1_J5215"

        stbSql += ",tb1.J1191 as tb1_J1191"
        stbSql += ",tb1.J2191 as tb1_J2191"
        stbSql += ",tb1.J3191 as tb1_J3191"
        stbSql += ",tb1.J4191 as tb1_J4191"
        stbSql += ",tb1.J5191 as tb1_J5191"

        stbSql += " from JISY07022 as tb1"
        ' Rows must match the year and prefecture, have HCD from 300 to 887 inclusive, and have
        ' DIV 0. With gikbn1 = 0, only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With gikbn1 = 1,
        ' every HCD whose 保険者マスタ row has SEL = 1 qualifies; an HCD with no master row gives NULL
        ' and drops out. Any other gikbn1 satisfies neither branch, so nothing is read. NENDO is
        ' spliced in quoted, while TCD and HCD are spliced in as bare numbers.
        stbSql += "  where" _
                & " tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
                & " and " _
                & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and " _
                & " ((" _
                & "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and " _
                & "  " & gikbn1.ToString & " = 0) " _
                & "or ( " _
                & "(select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD " _
                & " and " _
                & " HCD = tb1.HCD)" _
                & "  = 1 " _
                & " and " _
                & "  " & gikbn1.ToString & "= 1)) " _
                & " and " _
                & " tb1.HCD between 300 and 887 " _
                & " and " _
                & " tb1.DIV = 00 "

        Try

            ' This reader stays open for the whole loop while each UPDATE is sent through
            ' db.ExecuteSql.
            dbAccessor = db.ExecuteSql2(stbSql)

            Dim stb更新SQL As String

            ' With no matching rows the loop is skipped and the function still reports True.
            If dbAccessor.HasRows Then
                While dbAccessor.Read()

                    Dim d As Date = dbAccessor("tb1_NENDO")
                    '■No.1
                    Dim 発症時の表中1同一歯科 As Decimal = Refer2("JISY0913", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dbAccessor("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbAccessor("tb1_TCD") & " And " & "HCD" & " = " & dbAccessor("tb1_HCD"), "")
                    ' Both Refer2 calls use the same condition on the current NENDO, TCD and HCD.
                    ' The two column expressions split JISY0913 into the 同一歯科 group (J0011, J0071
                    ' and J0171, each less its J00x5 partner) and the 他科 group (five such pairs).
                    Dim 発症時の表中1他科 As Decimal = Refer2("JISY0913", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dbAccessor("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbAccessor("tb1_TCD") & " And " & "HCD" & " = " & dbAccessor("tb1_HCD"), "")

                    ' Each value is converted straight to Decimal, so a NULL in any of these
                    ' columns throws and ends the run through the Catch.
                    Dim tb1_J304101 As Decimal = dbAccessor("tb1_J304101")
                    Dim tb1_J304102 As Decimal = dbAccessor("tb1_J304102")
                    Dim tb1_J304103 As Decimal = dbAccessor("tb1_J304103")
                    Dim tb1_J304104 As Decimal = dbAccessor("tb1_J304104")
                    Dim tb1_J304105 As Decimal = dbAccessor("tb1_J304105")
                    Dim tb1_J304106 As Decimal = dbAccessor("tb1_J304106")
                    Dim tb1_J304107 As Decimal = dbAccessor("tb1_J304107")
                    Dim tb1_J304501 As Decimal = dbAccessor("tb1_J304501")
                    Dim tb1_J304502 As Decimal = dbAccessor("tb1_J304502")
                    Dim tb1_J304503 As Decimal = dbAccessor("tb1_J304503")
                    Dim tb1_J304504 As Decimal = dbAccessor("tb1_J304504")
                    Dim tb1_J304505 As Decimal = dbAccessor("tb1_J304505")
                    Dim tb1_J304506 As Decimal = dbAccessor("tb1_J304506")
                    Dim tb1_J304507 As Decimal = dbAccessor("tb1_J304507")

                    '表中1他科（算定）
                    Dim J08021他科 As Decimal = tb1_J304101 + tb1_J304102 + tb1_J304103 + tb1_J304104 + tb1_J304105 + tb1_J304106 + tb1_J304107
                    ' Worked example: J304101 to J304107 of 10, 20, 0, 0, 5, 0, 0 give J08021他科 =
                    ' 35. The J3045xx group builds J09021他科 the same way.
                    Dim J09021他科 As Decimal = tb1_J304501 + tb1_J304502 + tb1_J304503 + tb1_J304504 + tb1_J304505 + tb1_J304506 + tb1_J304507

                    '表中1合計（算定）
                    Dim J08021 As Decimal = 発症時の表中1同一歯科 + 発症時の表中1他科 + J08021他科
                    ' Both totals share the same two JISY0913 amounts and differ only in the row's
                    ' own group. With 同一歯科 100, 他科 50 and J08021他科 35, J08021 is 185.
                    Dim J09021 As Decimal = 発症時の表中1同一歯科 + 発症時の表中1他科 + J09021他科

                    '■No.4
                    Dim 発症時の表中2同一歯科 As Decimal = Refer2("JISY0914", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dbAccessor("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbAccessor("tb1_TCD") & " And " & "HCD" & " = " & dbAccessor("tb1_HCD"), "")
                    ' These are the same two expressions as under No.1, now taken from JISY0914
                    ' for the same keys. They feed J4021 and J4031 and the table-2 totals.
                    Dim 発症時の表中2他科 As Decimal = Refer2("JISY0914", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dbAccessor("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbAccessor("tb1_TCD") & " And " & "HCD" & " = " & dbAccessor("tb1_HCD"), "")

                    ' As with the J304 group, a NULL here makes the Decimal conversion throw.
                    Dim tb1_J404101 As Decimal = dbAccessor("tb1_J404101")
                    Dim tb1_J404102 As Decimal = dbAccessor("tb1_J404102")
                    Dim tb1_J404103 As Decimal = dbAccessor("tb1_J404103")
                    Dim tb1_J404104 As Decimal = dbAccessor("tb1_J404104")
                    Dim tb1_J404105 As Decimal = dbAccessor("tb1_J404105")
                    Dim tb1_J404106 As Decimal = dbAccessor("tb1_J404106")
                    Dim tb1_J404107 As Decimal = dbAccessor("tb1_J404107")
                    Dim tb1_J404501 As Decimal = dbAccessor("tb1_J404501")
                    Dim tb1_J404502 As Decimal = dbAccessor("tb1_J404502")
                    Dim tb1_J404503 As Decimal = dbAccessor("tb1_J404503")
                    Dim tb1_J404504 As Decimal = dbAccessor("tb1_J404504")
                    Dim tb1_J404505 As Decimal = dbAccessor("tb1_J404505")
                    Dim tb1_J404506 As Decimal = dbAccessor("tb1_J404506")
                    Dim tb1_J404507 As Decimal = dbAccessor("tb1_J404507")

                    '表中2他科（算定）
                    Dim J10024他科 As Decimal = tb1_J404101 + tb1_J404102 + tb1_J404103 + tb1_J404104 + tb1_J404105 + tb1_J404106 + tb1_J404107
                    ' Mirrors the table-1 sums using the J4041xx and J4045xx groups of the same
                    ' row.
                    Dim J11024他科 As Decimal = tb1_J404501 + tb1_J404502 + tb1_J404503 + tb1_J404504 + tb1_J404505 + tb1_J404506 + tb1_J404507

                    '表中2合計（算定）
                    Dim J10024 As Decimal = 発症時の表中2同一歯科 + 発症時の表中2他科 + J10024他科
                    ' Combines as for table 1: for example 40 + 20 + 10 gives J10024 = 70.
                    Dim J11024 As Decimal = 発症時の表中2同一歯科 + 発症時の表中2他科 + J11024他科

                    '未確定の点数
                    Dim tbl1_J1191 As Decimal = dbAccessor("tb1_J1191")
                    ' These four values are written back unchanged; only their sum, J5191, is
                    ' newly derived.
                    Dim tbl1_J2191 As Decimal = dbAccessor("tb1_J2191")
                    Dim tbl1_J3191 As Decimal = dbAccessor("tb1_J3191")
                    Dim tbl1_J4191 As Decimal = dbAccessor("tb1_J4191")

                    ' NENDO, TCD, HCD, DIV and CHKKEY are set to the values just read, so they
                    ' stay as they were. The row is located by PKSEQ alone.
                    stb更新SQL = "UPDATE JISY07022 SET "
                    stb更新SQL += " NENDO =  " & "'" & dbAccessor("tb1_NENDO") & "'"
                    stb更新SQL += ",TCD =  " & dbAccessor("tb1_TCD")
                    stb更新SQL += ",HCD =  " & dbAccessor("tb1_HCD")
                    stb更新SQL += ",DIV =  " & dbAccessor("tb1_DIV")
                    stb更新SQL += ",CHKKEY =  " & "'" & dbAccessor("tb1_CHKKEY") & "'"

                    ' Each Decimal becomes text through &, so the statement carries literal
                    ' numbers, not parameters.
                    stb更新SQL += ",J3021 =  " & 発症時の表中1同一歯科
                    stb更新SQL += ",J3031 =  " & 発症時の表中1他科
                    stb更新SQL += ",J3201 =  " & J08021他科
                    stb更新SQL += ",J3205 =  " & J09021他科
                    stb更新SQL += ",J3211 =  " & J08021
                    stb更新SQL += ",J3215 =  " & J09021
                    stb更新SQL += ",J4021 =  " & 発症時の表中2同一歯科
                    stb更新SQL += ",J4031 =  " & 発症時の表中2他科
                    stb更新SQL += ",J4201 =  " & J10024他科
                    stb更新SQL += ",J4205 =  " & J11024他科
                    stb更新SQL += ",J4211 =  " & J10024
                    stb更新SQL += ",J4215 =  " & J11024

                    '累積額(J521)は作成済みの(N比率チェックリスト用に)累計表データの“（累計表）負担区分合計の当月金額”を使う
                    '６桁単位の切捨て処理は累計表データを作成する更52の処理で行っているため

                    stb更新SQL += ",J5211 =  " & Refer2("JISY07021", "J1211+J2211", "NENDO = '" & dbAccessor("tb1_NENDO") & "' And TCD = " & dbAccessor("tb1_TCD") & " And HCD = " & dbAccessor("tb1_HCD") & " And DIV = 00", "") + J08021 + J10024
                    ' In both J5211 and J5215, + binds tighter than &. The JISY07021 amount from
                    ' Refer2 and the two computed totals are therefore added before the result is
                    ' appended. With Refer2 giving 1000, J08021 185 and J10024 70, J5211 is set to
                    ' 1255. Writing & in place of + would join the digits side by side instead.
                    stb更新SQL += ",J5215 =  " & Refer2("JISY07021", "J1215+J2215", "NENDO = '" & dbAccessor("tb1_NENDO") & "' And TCD = " & dbAccessor("tb1_TCD") & " And HCD = " & dbAccessor("tb1_HCD") & " And DIV = 00", "") + J09021 + J11024


                    stb更新SQL += ",J1191 =  " & tbl1_J1191
                    stb更新SQL += ",J2191 =  " & tbl1_J2191
                    stb更新SQL += ",J3191 =  " & tbl1_J3191
                    stb更新SQL += ",J4191 =  " & tbl1_J4191
                    ' The same precedence applies here: with 10, 20, 30 and 40, the sum 100 is
                    ' appended, not the four numbers run together.
                    stb更新SQL += ",J5191 =  " & tbl1_J1191 + tbl1_J2191 + tbl1_J3191 + tbl1_J4191

                    ' PKSEQ taken from the current reader row ties each UPDATE to the row just
                    ' read.
                    stb更新SQL += " where" _
                        & " PKSEQ = " & dbAccessor("tb1_PKSEQ") & ";"
                    ' Rows are written one by one. If a later row throws, the UPDATEs for earlier
                    ' rows have already been sent.
                    db.ExecuteSql(stb更新SQL)
                End While
            End If

            ' Reached only when the loop finishes without an exception.
            J06021更52 = True

        Catch ex As Exception
            ' The function name is put before the message and the original exception is kept as
            ' InnerException, so the caller sees both where the failure happened and its cause.
            Throw New Exception("J06021更52 " & ex.Message, ex)

        Finally

            ' Runs on success and on failure. The check covers the case where ExecuteSql2 threw
            ' before any reader was assigned.
            If dbAccessor IsNot Nothing Then
                Call dbAccessor.Dispose()
            End If

        End Try

    End Function

End Class
