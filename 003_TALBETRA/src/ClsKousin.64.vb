' Recomputes two total columns, J2201 and J2205, for the DIV = 13 rows of JISY07011 that match the
' shared values gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. A single SELECT picks the rows, with gikbn1 choosing the
' scope: either the one insurer code in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every insurer that 保険者マスタ marks with SEL =
' 1. Both scopes are limited to HCD 300 to 887. For each row read, J2201 becomes the sum of
' J204101 to J204109 and J2205 the sum of J204501 to J204509, written by an UPDATE keyed on PKSEQ.
' The globals and db must be set before the call. Any failure is rethrown with the function name
' prefixed.
Imports System.Data.Odbc

Partial Public Class ClsKousin
    '============================================================================
    '============================================================================
    '  [機能]  受診状況歯科更新
    '  [引数]  gikbn1
    '  [戻値]  True-Ok, False-ERR
    '============================================================================
    Public Function J060114Z更51(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can reach it; if ExecuteSql2 throws before
        ' assigning it, it stays Nothing and the dispose is skipped.
        Dim r As OdbcDataReader = Nothing
        ' The result stays False until every matching row has been updated, but a failure surfaces
        ' as a thrown exception rather than a False return.
        J060114Z更51 = False
        ' Each added column carries a leading comma, so the first one must not. Every column is
        ' aliased with the tb1_ prefix that the r("...") lookups in the loop use, so renaming an
        ' alias here without changing the matching lookup makes it fail at run time.
        Dim SQL As String = "select "
        SQL += " tb1.PKSEQ as tb1_PKSEQ"
        SQL += ",tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TUKI as tb1_TUKI"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.DIV as tb1_DIV"
        SQL += ",tb1.CHKKEY as tb1_CHKKEY"
        '保険者毎項目
        '事前報告後
        SQL += ",tb1.J200101 as tb1_J200101"
        SQL += ",tb1.J200102 as tb1_J200102"
        SQL += ",tb1.J200103 as tb1_J200103"
        SQL += ",tb1.J200104 as tb1_J200104"
        SQL += ",tb1.J200105 as tb1_J200105"
        SQL += ",tb1.J200106 as tb1_J200106"
        SQL += ",tb1.J200107 as tb1_J200107"
        SQL += ",tb1.J200108 as tb1_J200108"
        SQL += ",tb1.J200109 as tb1_J200109"
        '事後報告
        SQL += ",tb1.J200201 as tb1_J200201"
        SQL += ",tb1.J200202 as tb1_J200202"
        SQL += ",tb1.J200203 as tb1_J200203"
        SQL += ",tb1.J200204 as tb1_J200204"
        SQL += ",tb1.J200205 as tb1_J200205"
        SQL += ",tb1.J200206 as tb1_J200206"
        SQL += ",tb1.J200207 as tb1_J200207"
        SQL += ",tb1.J200208 as tb1_J200208"
        SQL += ",tb1.J200209 as tb1_J200209"
        '対象者数
        SQL += ",tb1.J200301 as tb1_J200301"
        SQL += ",tb1.J200302 as tb1_J200302"
        SQL += ",tb1.J200303 as tb1_J200303"
        SQL += ",tb1.J200304 as tb1_J200304"
        SQL += ",tb1.J200305 as tb1_J200305"
        SQL += ",tb1.J200306 as tb1_J200306"
        SQL += ",tb1.J200307 as tb1_J200307"
        SQL += ",tb1.J200308 as tb1_J200308"
        SQL += ",tb1.J200309 as tb1_J200309"
        '受診者数合計
        SQL += ",tb1.J200401 as tb1_J200401"
        SQL += ",tb1.J200402 as tb1_J200402"
        SQL += ",tb1.J200403 as tb1_J200403"
        SQL += ",tb1.J200404 as tb1_J200404"
        SQL += ",tb1.J200405 as tb1_J200405"
        SQL += ",tb1.J200406 as tb1_J200406"
        SQL += ",tb1.J200407 as tb1_J200407"
        SQL += ",tb1.J200408 as tb1_J200408"
        SQL += ",tb1.J200409 as tb1_J200409"
        '健診実施者数
        SQL += ",tb1.J204001 as tb1_J204001"
        SQL += ",tb1.J204002 as tb1_J204002"
        SQL += ",tb1.J204003 as tb1_J204003"
        SQL += ",tb1.J204004 as tb1_J204004"
        SQL += ",tb1.J204005 as tb1_J204005"
        SQL += ",tb1.J204006 as tb1_J204006"
        SQL += ",tb1.J204007 as tb1_J204007"
        SQL += ",tb1.J204008 as tb1_J204008"
        SQL += ",tb1.J204009 as tb1_J204009"
        'うち、事後（すでに受診）
        SQL += ",tb1.J204101 as tb1_J204101"
        SQL += ",tb1.J204102 as tb1_J204102"
        SQL += ",tb1.J204103 as tb1_J204103"
        SQL += ",tb1.J204104 as tb1_J204104"
        SQL += ",tb1.J204105 as tb1_J204105"
        SQL += ",tb1.J204106 as tb1_J204106"
        SQL += ",tb1.J204107 as tb1_J204107"
        SQL += ",tb1.J204108 as tb1_J204108"
        SQL += ",tb1.J204109 as tb1_J204109"
        '未受診者（今後受診見込み）
        SQL += ",tb1.J204401 as tb1_J204401"
        SQL += ",tb1.J204402 as tb1_J204402"
        SQL += ",tb1.J204403 as tb1_J204403"
        SQL += ",tb1.J204404 as tb1_J204404"
        SQL += ",tb1.J204405 as tb1_J204405"
        SQL += ",tb1.J204406 as tb1_J204406"
        SQL += ",tb1.J204407 as tb1_J204407"
        SQL += ",tb1.J204408 as tb1_J204408"
        SQL += ",tb1.J204409 as tb1_J204409"
        '要注意者（今後）
        SQL += ",tb1.J204501 as tb1_J204501"
        SQL += ",tb1.J204502 as tb1_J204502"
        SQL += ",tb1.J204503 as tb1_J204503"
        SQL += ",tb1.J204504 as tb1_J204504"
        SQL += ",tb1.J204505 as tb1_J204505"
        SQL += ",tb1.J204506 as tb1_J204506"
        SQL += ",tb1.J204507 as tb1_J204507"
        SQL += ",tb1.J204508 as tb1_J204508"
        SQL += ",tb1.J204509 as tb1_J204509"
        '健診実施者数_合計
        SQL += ",tb1.J2201 as tb1_J2201"
        '要注意者_合計
        SQL += ",tb1.J2205 as tb1_J2205"
        '８０２情報提供料算定者数（本人）項目
        '受診者数
        SQL += ",tb1.J234101 as tb1_J234101"
        SQL += ",tb1.J234102 as tb1_J234102"
        SQL += ",tb1.J234103 as tb1_J234103"
        SQL += ",tb1.J234104 as tb1_J234104"
        SQL += ",tb1.J234105 as tb1_J234105"
        SQL += ",tb1.J234106 as tb1_J234106"
        SQL += ",tb1.J234107 as tb1_J234107"
        SQL += ",tb1.J234108 as tb1_J234108"
        SQL += ",tb1.J234109 as tb1_J234109"
        'うち、要注意
        SQL += ",tb1.J234501 as tb1_J234501"
        SQL += ",tb1.J234502 as tb1_J234502"
        SQL += ",tb1.J234503 as tb1_J234503"
        SQL += ",tb1.J234504 as tb1_J234504"
        SQL += ",tb1.J234505 as tb1_J234505"
        SQL += ",tb1.J234506 as tb1_J234506"
        SQL += ",tb1.J234507 as tb1_J234507"
        SQL += ",tb1.J234508 as tb1_J234508"
        SQL += ",tb1.J234509 as tb1_J234509"
        '８０２情報提供料算定者数（本人）_合計
        SQL += ",tb1.J2501 as tb1_J2501"
        '要治療者_再掲_合計
        SQL += ",tb1.J2505 as tb1_J2505"
        '８０２情報提供料算定者数（扶）項目
        '受診者数
        SQL += ",tb1.J264101 as tb1_J264101"
        SQL += ",tb1.J264102 as tb1_J264102"
        SQL += ",tb1.J264103 as tb1_J264103"
        SQL += ",tb1.J264104 as tb1_J264104"
        SQL += ",tb1.J264105 as tb1_J264105"
        SQL += ",tb1.J264106 as tb1_J264106"
        SQL += ",tb1.J264107 as tb1_J264107"
        SQL += ",tb1.J264108 as tb1_J264108"
        SQL += ",tb1.J264109 as tb1_J264109"
        'うち、要注意
        SQL += ",tb1.J264501 as tb1_J264501"
        SQL += ",tb1.J264502 as tb1_J264502"
        SQL += ",tb1.J264503 as tb1_J264503"
        SQL += ",tb1.J264504 as tb1_J264504"
        SQL += ",tb1.J264505 as tb1_J264505"
        SQL += ",tb1.J264506 as tb1_J264506"
        SQL += ",tb1.J264507 as tb1_J264507"
        SQL += ",tb1.J264508 as tb1_J264508"
        SQL += ",tb1.J264509 as tb1_J264509"
        '８０２情報提供料算定者数（扶）_合計
        SQL += ",tb1.J2801 as tb1_J2801"
        '要治療者_再掲_合計
        SQL += ",tb1.J2805 as tb1_J2805"
        SQL += " from JISY07011 as tb1"
        ' Filter values are spliced into the text directly: NENDO as a quoted literal, TCD and HCD
        ' unquoted. The globals therefore must render through string conversion or ToString as
        ' values the database accepts in those positions.
        SQL += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'"
        SQL += "  and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 is written into the SQL as a constant test, so the two OR branches act as a
        ' switch. With 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. With 1, every HCD
        ' whose 保険者マスタ row for the same TCD and HCD has SEL = 1 is kept. With any other value,
        ' such as 2, both branches are false, no row is selected, and the method still returns
        ' True.
        SQL += "  and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        SQL += "  and   " & gikbn1.ToString & " = 0)"
        SQL += " or ( "
        ' If 保険者マスタ has no row for the pair, the subquery yields NULL, the comparison with 1 is
        ' not true, and that HCD is left out in mode 1.
        SQL += "(select SEL from 保険者マスタ where" & " "
        SQL += " TCD = tb1.TCD "
        SQL += " and " & " HCD = tb1.HCD" & ")"
        SQL += "  = 1"
        SQL += "  and   " & gikbn1.ToString & "= 1" & "))"
        ' This range applies in both modes, so an HCD outside 300 to 887 is never updated, even
        ' when it equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or is marked SEL = 1.
        SQL += "  and  tb1.HCD between 300 and 887"
        ' Limits the pass to DIV = 13 rows; the UPDATE later writes that same DIV value back.
        SQL += "  and  tb1.DIV = 13 "

        Try
            ' ExecuteSql2 returns a reader that is consumed row by row. One UPDATE per row is
            ' issued through db.ExecuteSql while this reader is still open.
            r = db.ExecuteSql2(SQL)
            ' When HasRows is False the loop is skipped and the function still returns True, so
            ' finding no match is not treated as an error.
            If r.HasRows = True Then
                Do While r.Read
                    Dim nendo As Date = r("tb1_NENDO")
                    '健診実施者数_事前計
                    Dim J204101 As Decimal = r("tb1_J204101")
                    Dim J204102 As Decimal = r("tb1_J204102")
                    Dim J204103 As Decimal = r("tb1_J204103")
                    Dim J204104 As Decimal = r("tb1_J204104")
                    Dim J204105 As Decimal = r("tb1_J204105")
                    Dim J204106 As Decimal = r("tb1_J204106")
                    Dim J204107 As Decimal = r("tb1_J204107")
                    Dim J204108 As Decimal = r("tb1_J204108")
                    Dim J204109 As Decimal = r("tb1_J204109")

                    '要注意計
                    Dim J204501 As Decimal = r("tb1_J204501")
                    Dim J204502 As Decimal = r("tb1_J204502")
                    Dim J204503 As Decimal = r("tb1_J204503")
                    Dim J204504 As Decimal = r("tb1_J204504")
                    Dim J204505 As Decimal = r("tb1_J204505")
                    Dim J204506 As Decimal = r("tb1_J204506")
                    Dim J204507 As Decimal = r("tb1_J204507")
                    Dim J204508 As Decimal = r("tb1_J204508")
                    Dim J204509 As Decimal = r("tb1_J204509")

                    '健診実施者数_本人計
                    Dim J234101 As Decimal = r("tb1_J234101")
                    Dim J234102 As Decimal = r("tb1_J234102")
                    Dim J234103 As Decimal = r("tb1_J234103")
                    Dim J234104 As Decimal = r("tb1_J234104")
                    Dim J234105 As Decimal = r("tb1_J234105")
                    Dim J234106 As Decimal = r("tb1_J234106")
                    Dim J234107 As Decimal = r("tb1_J234107")
                    Dim J234108 As Decimal = r("tb1_J234108")
                    Dim J234109 As Decimal = r("tb1_J234109")

                    '要注意計
                    Dim J234501 As Decimal = r("tb1_J234501")
                    Dim J234502 As Decimal = r("tb1_J234502")
                    Dim J234503 As Decimal = r("tb1_J234503")
                    Dim J234504 As Decimal = r("tb1_J234504")
                    Dim J234505 As Decimal = r("tb1_J234505")
                    Dim J234506 As Decimal = r("tb1_J234506")
                    Dim J234507 As Decimal = r("tb1_J234507")
                    Dim J234508 As Decimal = r("tb1_J234508")
                    Dim J234509 As Decimal = r("tb1_J234509")

                    '健診実施者数_扶養者計
                    Dim J264101 As Decimal = r("tb1_J264101")
                    Dim J264102 As Decimal = r("tb1_J264102")
                    Dim J264103 As Decimal = r("tb1_J264103")
                    Dim J264104 As Decimal = r("tb1_J264104")
                    Dim J264105 As Decimal = r("tb1_J264105")
                    Dim J264106 As Decimal = r("tb1_J264106")
                    Dim J264107 As Decimal = r("tb1_J264107")
                    Dim J264108 As Decimal = r("tb1_J264108")
                    Dim J264109 As Decimal = r("tb1_J264109")

                    '要注意計
                    Dim J264501 As Decimal = r("tb1_J264501")
                    Dim J264502 As Decimal = r("tb1_J264502")
                    Dim J264503 As Decimal = r("tb1_J264503")
                    Dim J264504 As Decimal = r("tb1_J264504")
                    Dim J264505 As Decimal = r("tb1_J264505")
                    Dim J264506 As Decimal = r("tb1_J264506")
                    Dim J264507 As Decimal = r("tb1_J264507")
                    Dim J264508 As Decimal = r("tb1_J264508")
                    Dim J264509 As Decimal = r("tb1_J264509")

                    ' The SET list first writes back NENDO, TCD, HCD, DIV and CHKKEY as just read
                    ' for this row, joined through their string forms. NENDO and CHKKEY are quoted
                    ' and the others are not.
                    SQL = "UPDATE JISY07011 SET "
                    SQL += " NENDO = " & " '" & r("tb1_NENDO") & "'"
                    SQL += ",TCD = " & " " & r("tb1_TCD")
                    SQL += ",HCD = " & " " & r("tb1_HCD")
                    SQL += ",DIV = " & " " & r("tb1_DIV")
                    SQL += ",CHKKEY = " & " '" & r("tb1_CHKKEY") & "'"

                    '事前報告前のため更新不要

                    '合計健診実施者数
                    SQL += ",J2201 = " & " " & (J204101 + J204102 + J204103 + J204104 + J204105 + J204106 + J204107 + J204108 + J204109).ToString
                    '合計要注意者
                    SQL += ",J2205 = " & " " & (J204501 + J204502 + J204503 + J204504 + J204505 + J204506 + J204507 + J204508 + J204509).ToString

                    '----------被保険者----------
                    '健診受診者数
                    '事後報告前のため更新不要

                    '合計健診受診者数
                    '事後報告前のため更新不要

                    SQL += " where PKSEQ = " & r("tb1_PKSEQ") & ";"

                    ' Example: if J204101 to J204109 read 3, 0, 2, 0, 0, 1, 0, 0, 4, this
                    ' statement sets J2201 to 10, and if J204501 to J204509 are all 0, it sets
                    ' J2205 to 0. The WHERE on PKSEQ confines each statement to the row just read.
                    db.ExecuteSql(SQL)

                Loop
            End If
            ' Reached only after the reader is exhausted. Exit Function still runs the Finally
            ' block, so the reader is disposed on success as well.
            J060114Z更51 = True
            Exit Function

        Catch ex As System.Exception
            ' Puts the function name in front of the original message and keeps the original as
            ' InnerException, so callers can tell which update step failed. The Finally still runs
            ' before the new exception leaves.
            Throw New System.Exception("J060114Z更51 " + ex.Message, ex)
        Finally
            ' Only a reader that was actually obtained is disposed; when ExecuteSql2 failed, r is
            ' still Nothing.
            If r IsNot Nothing Then
                r.Dispose()
            End If
        End Try
    End Function

End Class
