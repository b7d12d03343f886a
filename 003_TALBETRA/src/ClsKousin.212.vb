' Recomputes derived columns of selected JISY08KF711 rows and writes them back one row at a time.
' A select picks rows by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, g区分 and an insurer filter chosen by gikbn1. Each
' row read is matched to JISY08F121 on NENDO, TCD, HCD and DIV and to 基礎率 through Refer and
' Refer2. Amounts are then derived, or the stored ones kept when 入力フラグ is set. An UPDATE keyed by
' PKSEQ is issued inside the read loop.
Imports System.Data.Odbc

Partial Public Class ClsKousin
'******************************************************************************
    Public Function J070112F更1(ByVal gikbn1 As Integer, ByVal g区分 As String) As Boolean
        Dim reader As OdbcDataReader = Nothing
        J070112F更1 = False
        Dim strsql As String
        strsql = "select "
        strsql = strsql & " tb1.PKSEQ as tb1_PKSEQ"
        strsql = strsql & ",tb1.NENDO as tb1_NENDO"
        strsql = strsql & ",tb1.TUKI as tb1_TUKI"
        strsql = strsql & ",tb1.TCD as tb1_TCD"
        strsql = strsql & ",tb1.HCD as tb1_HCD"
        strsql = strsql & ",tb1.DIV as tb1_DIV"
        strsql = strsql & ",tb1.KBN as tb1_KBN"
        strsql = strsql & ",tb1.CHKKEY as tb1_CHKKEY"
        strsql = strsql & ",tb1.J0001 as tb1_J0001"
        strsql = strsql & ",tb1.J0002 as tb1_J0002"
        strsql = strsql & ",tb1.J0003 as tb1_J0003"
        strsql = strsql & ",tb1.J0004 as tb1_J0004"
        strsql = strsql & ",tb1.J0010 as tb1_J0010"
        strsql = strsql & ",tb1.J0011 as tb1_J0011"
        strsql = strsql & ",tb1.J0012 as tb1_J0012"
        strsql = strsql & ",tb1.J0013 as tb1_J0013"
        strsql = strsql & ",tb1.J0014 as tb1_J0014"
        strsql = strsql & ",tb1.J0015 as tb1_J0015"
        strsql = strsql & ",tb1.J0016 as tb1_J0016"
        strsql = strsql & ",tb1.J0017 as tb1_J0017"
        strsql = strsql & ",tb1.J0018 as tb1_J0018"
        strsql = strsql & ",tb1.J0019 as tb1_J0019"
        strsql = strsql & ",tb1.入力フラグ as tb1_入力フラグ"
        strsql = strsql & " from JISY08KF711 as tb1"
        strsql = strsql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strsql = strsql & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 = 0 keeps only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. gikbn1 = 1 keeps rows whose
        ' 保険者マスタ entry has SEL = 1, and any other value matches no row. The HCD range 300 to 887
        ' inclusive applies in every case.
        strsql = strsql & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        strsql = strsql & " or ( (select SEL from 保険者マスタ where " & _
                 " TCD = tb1.TCD " & _
                 " and  HCD = tb1.HCD)  = 1 " & _
                 " and   " & gikbn1.ToString & "= 1)) "
        strsql = strsql & " and  tb1.HCD between 300 and 887 "
        ' Quotes in g区分 are doubled so the value stays one SQL literal.
        strsql = strsql & " and  tb1.KBN = '" & Replace(g区分, "'", "''") & "'"
        Try
            reader = db.ExecuteSql2(strsql)
            If reader.HasRows Then
                While reader.Read()
                    'UPDATE JISY08KF711 A
                    Dim J0001 As String = Refer("JISY08F121", "J0001", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD") & " And " & "DIV" & " = " & reader("tb1_DIV"), "")
                    Dim 入力フラグ As Decimal
                    ' When JISY08F121 gives no J0001 for this key (Refer returns ""), the flag is
                    ' forced to 0, so every value below is recomputed. This happens even if the
                    ' stored 入力フラグ was set.
                    If J0001 = "" Then
                        入力フラグ = 0
                    Else
                        入力フラグ = reader("tb1_入力フラグ")
                    End If
                    ' NENDO is held as a Date and then concatenated into the 基礎率 filter, so its
                    ' text form there follows implicit Date-to-String conversion.
                    Dim 年度 As Date = reader("tb1_NENDO")
                    'J0011  JISY08K4112
                    Dim 月末被保険者数 As Decimal = reader("tb1_J0011")
                    'J0012  JISY08K4112
                    Dim 当月資格喪失者数 As Decimal = reader("tb1_J0012")
                    '2018/10/05 start
                    'J0014  JISY08K4112
                    Dim J0014 As Decimal = reader("tb1_J0014")
                    'J0015  JISY08K4112
                    Dim J0015 As Decimal = reader("tb1_J0015")
                    'J0016  JISY08K4112
                    Dim J0016 As Decimal = reader("tb1_J0016")
                    'J0017  JISY08K4112
                    Dim J0017 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & 年度 & "' And 区分コード = 13", ""), 8, 0)
                    'J0018
                    Dim J0018 As Decimal = cm.Round(Refer2("JISY08F121", "J0017", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD") & " And " & "DIV" & " = " & reader("tb1_DIV"), ""), 4, 0)

                    'J0019
                    Dim J0019 As Decimal
                    If 入力フラグ = 0 Then
                        ' The net count is J0011 minus J0014, times the JISY08F121 J0017 rate. For
                        ' example, 120 and 20 at 0.1234 give 12.34 before rounding.
                        J0019 = cm.Round((月末被保険者数 - J0014) * J0018, 0, 1)
                    Else
                        ' With the flag set, the stored values are kept: J0019 takes stored J0018.
                        ' J0021, J0022 and J0023 all take stored J0019, so J0024 equals stored
                        ' J0019 for any DIV.
                        J0019 = reader("tb1_J0018")
                    End If
                    '↑小数点第一位四捨五入
                    'J0020
                    Dim J0021 As Decimal
                    If 入力フラグ = 0 Then
                        ' Seven tenths of J0019 and J0019 times the 区分コード 13 rate are rounded
                        ' separately and then added. For J0019 = 12 and a rate of 0.05, that is
                        ' 8.4 and 0.6 before rounding.
                        J0021 = cm.Round(J0019 * 7 / 10, 0, 1) + cm.Round(J0019 * J0017, 0, 1)
                    Else
                        J0021 = reader("tb1_J0019")
                    End If
                    'J0021
                    Dim J0022 As Decimal
                    If 入力フラグ = 0 Then
                        ' Guards the division below when J0011 equals J0014.
                        If 月末被保険者数 - J0014 = 0 Then
                            J0022 = 0
                        Else
                            ' The ratio is seven tenths of the net count, rounded, plus J0016,
                            ' over the net count, kept to 8 places, then times J0019. A net count
                            ' of 100 with J0016 = 5 gives 75/100 = 0.75, and times 12 that is 9.
                            J0022 = cm.Round(cm.Round((cm.Round((月末被保険者数 - J0014) * 7 / 10, 0, 1) + J0016) / (月末被保険者数 - J0014), 8, 0) * J0019, 0, 1)
                        End If
                    Else
                        J0022 = reader("tb1_J0019")
                    End If
                    'J0022
                    Dim J0023 As Decimal
                    If 入力フラグ = 0 Then
                        ' J0012 times the same JISY08F121 rate.
                        J0023 = cm.Round(当月資格喪失者数 * J0018, 0, 1)
                    Else
                        J0023 = reader("tb1_J0019")
                    End If
                    '2018/10/05 end
                    Dim J0024 As Decimal
                    ' DIV is compared as text: "01" to "15" selects J0021 and "16" to "30" selects
                    ' J0022. Any other value selects J0023. For example, "20" gives J0022.
                    J0024 = If(reader("tb1_DIV") >= "01" And reader("tb1_DIV") <= "15", J0021, If(reader("tb1_DIV") >= "16" And reader("tb1_DIV") <= "30", J0022, J0023))

                    'UPDATE
                    Dim strsql2 As String
                    strsql2 = "UPDATE JISY08KF711 SET "
                    ' J0001 to J0010 are copied from the matching JISY08F121 row, with one lookup
                    ' per column. A missing value writes an empty string.
                    strsql2 = strsql2 & " J0001 =  '" & Replace(J0001, "'", "''") & "'"
                    strsql2 = strsql2 & ",J0002 =  '" & Replace(Refer("JISY08F121", "J0002", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD") & " And " & "DIV" & " = " & reader("tb1_DIV"), ""), "'", "''") & "'"
                    strsql2 = strsql2 & ",J0003 =  '" & Replace(Refer("JISY08F121", "J0003", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD") & " And " & "DIV" & " = " & reader("tb1_DIV"), ""), "'", "''") & "'"
                    strsql2 = strsql2 & ",J0004 =  '" & Replace(Refer("JISY08F121", "J0004", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD") & " And " & "DIV" & " = " & reader("tb1_DIV"), ""), "'", "''") & "'"
                    strsql2 = strsql2 & ",J0010 =  '" & Replace(Refer("JISY08F121", "J0010", "NENDO = '" & reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & reader("tb1_TCD") & " And " & "HCD" & " = " & reader("tb1_HCD") & " And " & "DIV" & " = " & reader("tb1_DIV"), ""), "'", "''") & "'"
                    '2018/10/03 start
                    strsql2 = strsql2 & ",J0013 =  " & 月末被保険者数 - 当月資格喪失者数 - J0014 - J0015
                    ' Values shift one column: computed J0018 goes into J0017, J0019 into J0018
                    ' and J0024 into J0019. J0013 becomes J0011 minus J0012, J0014 and J0015.
                    strsql2 = strsql2 & ",J0017 =  " & J0018
                    strsql2 = strsql2 & ",J0018 =  " & J0019
                    strsql2 = strsql2 & ",J0019 =  " & J0024
                    ' Writing the flag back persists the forced 0 from the J0001 check.
                    strsql2 = strsql2 & ",入力フラグ =  " & 入力フラグ
                    '2018/10/03 end

                    strsql2 += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"
                    ' One UPDATE per selected row, run while the reader is still open.
                    db.ExecuteSql(strsql2)
                End While
            End If
            ' Also reached when no rows match, so callers get True or an exception, never False.
            J070112F更1 = True
        Catch e As Exception
            ' The function name and g区分 are added to the message, and the original exception is
            ' kept as the inner one.
            Throw New Exception("J070112F更1" & "(" & g区分 & ")" & " " & e.Message, e)
        Finally
            ' Nothing check covers a failure inside ExecuteSql2, before reader is assigned.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try
    End Function
End Class
