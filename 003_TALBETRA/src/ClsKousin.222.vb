' Recalculates the current-year rows of JISY08KF741 for one 区分, using reference values from
' JISY08F41 and the 基礎率 table. One SELECT picks rows for the global year and prefecture, and
' either one insurer or every insurer flagged in 保険者マスタ. Each row is read in turn, its ratio and
' amounts are computed, and an UPDATE keyed on PKSEQ writes them back before the next read.
Option Explicit On 
Partial Public Class ClsKousin
    ''' <summary>
    ''' gikbn1 picks the insurer filter: 0 keeps only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps insurers whose
    ''' 保険者マスタ.SEL is 1. Any other value matches no row, so nothing is updated.
    ''' </summary>
    Public Function J070411F更1(ByVal gikbn1 As Integer, g区分 As String) As Boolean
        '----------------------------------------------------------------------
        '機能:JISY08KF741テーブル更新（現年度）
        'パラメータ:提供区分,区分
        '返り値:処理結果
        '機能説明:JISY08F41から値を取得し、JISY08KF741へ書き込む.//更新常態
        '----------------------------------------------------------------------
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim SQL As String
        Dim SQL2 As String
        Dim ret As Boolean = False

        SQL = "select "
        SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"
        SQL = SQL & ",tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TUKI as tb1_TUKI"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.DIV as tb1_DIV"
        SQL = SQL & ",tb1.KBN as tb1_KBN"
        SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"
        SQL = SQL & ",tb1.J0001 as tb1_J0001"
        SQL = SQL & ",tb1.J0002 as tb1_J0002"
        SQL = SQL & ",tb1.J0003 as tb1_J0003"
        SQL = SQL & ",tb1.J0004 as tb1_J0004"
        SQL = SQL & ",tb1.J0010 as tb1_J0010"
        SQL = SQL & ",tb1.J0011 as tb1_J0011"
        SQL = SQL & ",tb1.J0012 as tb1_J0012"
        SQL = SQL & ",tb1.J0013 as tb1_J0013"
        SQL = SQL & ",tb1.J0014 as tb1_J0014"
        SQL = SQL & ",tb1.J0015 as tb1_J0015"
        SQL = SQL & ",tb1.J0016 as tb1_J0016"
        SQL = SQL & ",tb1.J0017 as tb1_J0017"
        SQL = SQL & ",tb1.J0018 as tb1_J0018"
        SQL = SQL & ",tb1.J0019 as tb1_J0019"
        ' The gikbn1 literal is compared with 0 and 1 inside the SQL, so at most one OR branch can
        ' hold. The HCD range 300–887 and the KBN match apply to both branches, and quotes in g区分
        ' are doubled.
        SQL = SQL & " from JISY08KF741 as tb1"
        '2020/05/05項目追加 タスク：738-⑤ 準備作業
        SQL = SQL & "  where tb1.NENDO = " _
            & " '" & gﾈﾝﾄﾞ & "'" _
            & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "  and " _
            & " (" _
            & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
            & "  and " _
            & "  " & gikbn1.ToString & " = 0" _
            & ")" _
            & " or " _
            & "(" _
            & " (select SEL from 保険者マスタ where " _
            & " TCD = tb1.TCD" _
            & "  and " _
            & " HCD = tb1.HCD" _
            & ")" _
            & "  = 1" _
            & "  and " _
            & "  " & gikbn1.ToString & "= 1)" _
            & ")" _
            & "  and  tb1.HCD between 300 and 887" _
            & "  and  tb1.KBN = '" & Replace(g区分, "'", "''") & "'"
        Try
            '取得できたデータを１レコードずつ処理
            dr = db.ExecuteSql2(SQL)
            ' With no matching rows the loop is skipped and the function still returns True.
            If dr.HasRows Then
                Do Until dr.Read <> True
                    '年度
                    Dim w_Nendo As Date = CDate(dr("tb1_NENDO"))
                    '療養の給付と公費負担医療に関する費用の額における費用の額   当月診療分
                    Dim w_J0011 As Decimal = dr("tb1_J0011")
                    Dim w_J0012 As Decimal = dr("tb1_J0012")
                    '療養の給付と公費負担医療以外に関する費用の額における費用の額
                    Dim w_J0014 As Decimal = dr("tb1_J0014")
                    Dim w_J0015 As Decimal = dr("tb1_J0015")
                    Dim w_J0016 As Decimal = dr("tb1_J0016")
                    ' Ratio taken from the JISY08F41 row with the same NENDO, TCD, HCD and DIV,
                    ' rounded to 4 decimals.
                    Dim w_J0017 As Decimal                                       '割合              小数点第５位四捨五入
                    ' Base for all three candidate amounts. For example, J0011 = 1000, J0014 = 0
                    ' and J0017 = 0.5 give J0018 = 500.
                    Dim w_J0018 As Decimal                                       '療養費の額         小数点第１位四捨五入
                    ' The 一般 amount scales J0018 by (80% of J0011−J0014, rounded, plus J0016) ÷
                    ' (J0011−J0014), with that quotient kept to 8 decimals. It is 0 when
                    ' J0011−J0014 is 0, which avoids a division by zero. With J0016 = 100 the
                    ' example gives (800 + 100) / 1000 = 0.9, so 一般 = 450. The その他 amount is J0012
                    ' × J0017, rounded to yen.
                    Dim w_J0019 As Decimal                                       '患者申出療養の額   小数点第１位四捨五入

                    '割合
                    w_J0017 = cm.Round(Refer2("JISY08F41", "J0017", "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                    " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                    " And " & "HCD" & " = " & dr("tb1_HCD") & _
                                                    " And " & "DIV" & " = " & dr("tb1_DIV"), "") _
                                    , 4, 0)
                    '療養費の額[05421]　小数点第１位四捨五入
                    w_J0018 = cm.Round(((w_J0011 - w_J0014) * w_J0017), 0, 1)

                    '一般
                    Dim w_一般額 As Decimal = If(w_J0011 - w_J0014 = 0, 0D, _
                        cm.Round(cm.Round((cm.Round((w_J0011 - w_J0014) * 8 / 10, 0, 1) + w_J0016) / (w_J0011 - w_J0014), 8, 0) * w_J0018, 0, 1))
                    'その他
                    Dim w_その他額 As Decimal = cm.Round(w_J0012 * w_J0017, 0, 1)
                    '被保険者
                    Dim w_基礎率 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & w_Nendo & "' And 区分コード = 13", ""), 8, 0)
                    ' The 被保険者 amount is 80% of J0018 plus J0018 × the year's 基礎率 for 区分コード 13,
                    ' each part rounded separately. J0018 = 500 and 基礎率 0.1 give 400 + 50 = 450.
                    Dim w_被保険者額 As Decimal = cm.Round((w_J0018 * 8) / 10, 0, 1) + cm.Round(w_J0018 * w_基礎率, 0, 1)

                    '患者申出療養の額[小数点第１位四捨五入]単位：円
                    Select Case dr("tb1_DIV")
                        '被保険者
                        Case "01" To "09"
                            ' DIV 01–09 takes the 被保険者 amount, 10–18 the 一般 amount, and any other
                            ' DIV the その他 amount.
                            w_J0019 = w_被保険者額
                        '一般
                        Case "10" To "18"
                            w_J0019 = w_一般額
                        Case Else
                            w_J0019 = w_その他額
                    End Select

                    ' Text columns J0001–J0004 and J0010 are copied from the matching JISY08F41
                    ' row with quotes doubled. The numeric columns come from the values computed
                    ' above.
                    SQL2 = "UPDATE JISY08KF741 SET "
                    SQL2 = SQL2 & " J0001 = " & " '" & Refer("JISY08F41", "J0001", "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                " And " & "HCD" & " = " & dr("tb1_HCD") & _
                                                " And " & "DIV" & " = " & dr("tb1_DIV"), "").Replace("'", "''") & "'"
                    SQL2 = SQL2 & ",J0002 = " & " '" & Refer("JISY08F41", "J0002", "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                " And " & "HCD" & " = " & dr("tb1_HCD") & _
                                                " And " & "DIV" & " = " & dr("tb1_DIV"), "").Replace("'", "''") & "'"
                    SQL2 = SQL2 & ",J0003 = " & " '" & Refer("JISY08F41", "J0003", "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                " And " & "HCD" & " = " & dr("tb1_HCD") & _
                                                " And " & "DIV" & " = " & dr("tb1_DIV"), "").Replace("'", "''") & "'"
                    SQL2 = SQL2 & ",J0004 = " & " '" & Refer("JISY08F41", "J0004", "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                " And " & "HCD" & " = " & dr("tb1_HCD") & _
                                                " And " & "DIV" & " = " & dr("tb1_DIV"), "").Replace("'", "''") & "'"
                    SQL2 = SQL2 & ",J0010 = " & " '" & Refer("JISY08F41", "J0010", "NENDO = '" & dr("tb1_NENDO") & "'" & _
                                                " And " & "TCD" & " = " & dr("tb1_TCD") & _
                                                " And " & "HCD" & " = " & dr("tb1_HCD") & _
                                                " And " & "DIV" & " = " & dr("tb1_DIV"), "").Replace("'", "''") & "'"
                    ' & binds looser than -, so the remainder is computed before it is appended.
                    ' For example, 1000 − 200 − 0 − 100 gives 700.
                    SQL2 = SQL2 & ",J0013 =  " & w_J0011 - w_J0012 - w_J0014 - w_J0015
                    SQL2 = SQL2 & ",J0017 =  " & w_J0017
                    SQL2 = SQL2 & ",J0018 =  " & w_J0018
                    SQL2 = SQL2 & ",J0019 =  " & w_J0019
                    SQL2 += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    db.ExecuteSql(SQL2)
                Loop
            End If

            ret = True
        Catch myex As Exception
            ' Any failure is rethrown with the 区分 added and the original kept as the inner
            ' exception. The function therefore either returns True or throws.
            Throw New Exception("J070411F更1(" & g区分 & ") " & myex.Message, myex)
        Finally
            ' The reader is released in Finally on both success and failure.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return ret
    End Function
End Class
