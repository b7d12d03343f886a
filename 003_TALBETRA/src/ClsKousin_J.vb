' Recalculates the premium columns of each JISY08F31D row for the current year and prefecture
' code, one row at a time. J07034F更1 selects the rows, then looks up two things for each: the rate
' and code fields of the JISY08F111 row with the same NENDO, TCD, HCD and DIV, and the 基礎率 factor
' with 区分コード 09. It then builds and runs one UPDATE per row, keyed by PKSEQ. The selection reads
' the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so they must be set before the call.
Imports System.Data.Odbc
Partial Public Class ClsKousin


    REM ======================================================================
    REM
    REM     【J】基本台帳
    REM           退職者(2)
    REM
    REM     J07034F更1(gikbn1)
    REM
    REM        引数:[IN]      gikbn1      区分（0:本人のみ算定する 1:総報酬を算定する）
    REM
    REM ======================================================================
    Public Function J07034F更1(ByVal gikbn1 As Integer) As Boolean

        Dim dr1 As OdbcDataReader = Nothing
        Dim sSql, inSql As String
        Dim ret As Boolean = False

        sSql = "select "
        sSql = sSql & " tb1.PKSEQ as tb1_PKSEQ"
        sSql = sSql & ",tb1.NENDO as tb1_NENDO"
        sSql = sSql & ",tb1.TUKI as tb1_TUKI"
        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.DIV as tb1_DIV"
        sSql = sSql & ",tb1.CHKKEY as tb1_CHKKEY"
        sSql = sSql & ",tb1.J0001 as tb1_J0001"  '個人コード作成
        sSql = sSql & ",tb1.J0002 as tb1_J0002"  '所属的財産区
        sSql = sSql & ",tb1.J0003 as tb1_J0003"  '所属的特徴Ⅱ
        sSql = sSql & ",tb1.J0004 as tb1_J0004"
        sSql = sSql & ",tb1.J0010 as tb1_J0010"  '現給与累計額
        sSql = sSql & ",tb1.J0011 as tb1_J0011"  '現給与_総支給
        sSql = sSql & ",tb1.J0012 as tb1_J0012"  '現給与_非課税通勤費
        sSql = sSql & ",tb1.J0013 as tb1_J0013"
        sSql = sSql & ",tb1.J0014 as tb1_J0014"  '標準賞与額累計
        sSql = sSql & ",tb1.J0015 as tb1_J0015"  '累計 標準賞与額
        sSql = sSql & ",tb1.J0016 as tb1_J0016"  '累計 賞与保険料
        sSql = sSql & ",tb1.J0017 as tb1_J0017"  '保険料率
        sSql = sSql & ",tb1.J0018 as tb1_J0018"  '月額保険料
        sSql = sSql & ",tb1.J0019 as tb1_J0019"  '月額_区分報酬
        sSql = sSql & " from JISY08F31D as tb1"
        ' gikbn1 is written into the SQL as a literal, so only one branch of the OR can match.
        ' With 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualify. With 1, every HCD whose 保険者マスタ
        ' row has SEL = 1 qualifies. Any other value matches nothing, and the function returns
        ' True without updating. Both branches are also limited to HCD 001 to 299.
        sSql = sSql & "  where " &
                      "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                      "  and  " & _
                      "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "" & _
                      "  and  " & _
                      "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" & _
                      "  and   " & gikbn1.ToString & " = 0)" & _
                      " or " & _
                      "(" & _
                      " (select SEL from 保険者マスタ where " & _
                      " TCD = tb1.TCD " & _
                      " and  " & _
                      "HCD = tb1.HCD" & _
                      ")" & _
                      "  = 1 " & _
                      " and   " & gikbn1.ToString & "= 1" & _
                      "))" & _
                      "" & _
                      "  and  tb1.HCD between 001 and 299 "

        Try
            dr1 = db.ExecuteSql2(sSql)
            ' With no matching rows, the loop is skipped and the function still returns True.
            If dr1.HasRows = True Then
                'ＯＫ_マスタファイルあり/1
                While dr1.Read

                    ' Each column is converted implicitly from the reader. A DBNull in any of
                    ' these columns raises an exception, which the Catch below rewraps.
                    Dim tb1_NENDO As Date = dr1("tb1_NENDO")                    '年度
                    Dim tb1_J0011 As Decimal = dr1("tb1_J0011")                 '現給与_総支給
                    Dim tb1_J0012 As Decimal = dr1("tb1_J0012")                 '現給与_非課税通勤費
                    Dim tb1_J0014 As Decimal = dr1("tb1_J0014")                 '標準賞与額累計
                    Dim tb1_J0015 As Decimal = dr1("tb1_J0015")                 '累計_標準賞与額
                    Dim tb1_J0016 As Decimal = dr1("tb1_J0016")                 '累計_賞与保険料

                    '*******
                    '月_保険料率：今年度分
                    Dim wkJ0017 As Decimal = Refer2("JISY08F111", "J0017", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " &
                                                                           "TCD" & " = " & dr1("tb1_TCD") & " And " &
                                                                           "HCD" & " = " & dr1("tb1_HCD") & " And " &
                                                                           "DIV" & " = " & dr1("tb1_DIV"), "")

                    '月額保険料:基礎率による
                    Dim wkKiso As Decimal = Refer2("基礎率", "率", "年度 = '" & tb1_NENDO & "' And 区分コード = 09", "")
                    ' The String.Format result is converted back to Decimal, so each figure is a
                    ' whole number. Example: J0011 300000, J0014 0 and rate 0.1 give 30000.
                    Dim tb1_J0018_1 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round((tb1_J0011 - tb1_J0014) * wkJ0017, 0, 1))
                    ' Takes 80 percent of the base premium: 30000 becomes 24000.
                    Dim wk_月_1 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round((tb1_J0018_1 * 8) / 10, 0, 1))
                    Dim tb1_J0018_2 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(tb1_J0018_1 * wkKiso, 0, 1))
                    ' This sum is used only as the J0019 value for DIV 1 to 9. Example: 24000 plus
                    ' 30000 × 0.5 = 39000. The J0018 column itself receives tb1_J0018_1.
                    Dim tb1_J0018 = wk_月_1 + tb1_J0018_2

                    '月_区分報酬
                    Dim wk_標準賞与額累計 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(((tb1_J0011 - tb1_J0014) * 8) / 10, 0, 1) + tb1_J0016)
                    ' The zero check avoids dividing by zero when J0011 equals J0014. The ratio
                    ' keeps 8 decimals. Example: (240000 + J0016 0) / 300000 = 0.8.
                    Dim tb1_J0019_1 As Decimal = If((tb1_J0011 - tb1_J0014) = 0, 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round(wk_標準賞与額累計 / (tb1_J0011 - tb1_J0014), 8, 0)))
                    ' Applies the ratio to the base premium: 0.8 × 30000 = 24000.
                    Dim tb1_J0019_2 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(tb1_J0019_1 * tb1_J0018_1, 0, 1)) '月額保険料

                    '1:退職L1月額保険料
                    Dim tb1_J0019_3 As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(tb1_J0012 * wkJ0017, 0, 1))

                    ' DIV picks the formula. Values 1 to 9 use the summed premium, and 10 to 18
                    ' use the ratio-based premium. Every other DIV, including 0 and anything above
                    ' 18, uses J0012 times the rate.
                    Dim wkJ0019 As Decimal = If(dr1("tb1_DIV") >= 1 And dr1("tb1_DIV") <= 9, tb1_J0018,
                                             If(dr1("tb1_DIV") >= 10 And dr1("tb1_DIV") <= 18, tb1_J0019_2, tb1_J0019_3))

                    'ＯＫ_更新処理
                    inSql = "UPDATE JISY08F31D SET "
                    ' J0001 to J0004 and J0010 are copied from the matching JISY08F111 row and
                    ' written as quoted text.
                    inSql = inSql & " J0001 =  '" & Refer("JISY08F111", "J0001", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " &
                                                                              "TCD" & " = " & dr1("tb1_TCD") & " And " &
                                                                              "HCD" & " = " & dr1("tb1_HCD") & " And " &
                                                                              "DIV" & " = " & dr1("tb1_DIV"), "") & "'"
                    inSql = inSql & ",J0002 =  '" & Refer("JISY08F111", "J0002", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " &
                                                                               "TCD" & " = " & dr1("tb1_TCD") & " And " &
                                                                               "HCD" & " = " & dr1("tb1_HCD") & " And " &
                                                                               "DIV" & " = " & dr1("tb1_DIV"), "") & "'"
                    inSql = inSql & ",J0003 =  '" & Refer("JISY08F111", "J0003", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " &
                                                                               "TCD" & " = " & dr1("tb1_TCD") & " And " &
                                                                               "HCD" & " = " & dr1("tb1_HCD") & " And " &
                                                                               "DIV" & " = " & dr1("tb1_DIV"), "") & "'"
                    inSql = inSql & ",J0004 =  '" & Refer("JISY08F111", "J0004", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " &
                                                                               "TCD" & " = " & dr1("tb1_TCD") & " And " &
                                                                               "HCD" & " = " & dr1("tb1_HCD") & " And " &
                                                                               "DIV" & " = " & dr1("tb1_DIV"), "") & "'"
                    inSql = inSql & ",J0010 =  '" & Refer("JISY08F111", "J0010", "NENDO = '" & dr1("tb1_NENDO") & "'" & " And " &
                                                                               "TCD" & " = " & dr1("tb1_TCD") & " And " &
                                                                               "HCD" & " = " & dr1("tb1_HCD") & " And " &
                                                                               "DIV" & " = " & dr1("tb1_DIV"), "") & "'"
                    ' Example: 300000 − 10000 − 0 − 0 = 290000.
                    inSql = inSql & ",J0013 =  " & tb1_J0011 - tb1_J0012 - tb1_J0014 - tb1_J0015   '現給与_総支給 - 現給与_非課税通勤費 - 標準賞与額累計 - 累計_標準賞与額
                    inSql = inSql & ",J0017 =  " & wkJ0017
                    inSql = inSql & ",J0018 =  " & tb1_J0018_1
                    inSql = inSql & ",J0019 =  " & wkJ0019
                    ' PKSEQ identifies the single row read. Each UPDATE runs before the next Read,
                    ' so rows are written in reader order.
                    inSql += " where PKSEQ = " & dr1("tb1_PKSEQ") & ";"

                    db.ExecuteSql(inSql)

                End While

            End If

            ret = True

        Catch ex As Exception

            ' The error is rethrown with the function name prefixed, and the original is kept as
            ' the inner exception.
            Throw New Exception("J07034F更1 " & ex.Message, ex)

        Finally

            ' Runs on both success and failure, so the reader is released even when an UPDATE
            ' throws.
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If

        End Try

        ' Because every failure is rethrown, the function either returns True or throws.
        Return ret

    End Function

End Class
