' Recomputes derived columns of the JISY09F21 rows for the current year and prefecture, and writes
' them back one row at a time. The method reads the matching rows, takes companion values from
' JISY08F221 and a rate from 基礎率 through Refer and Refer2, and computes amounts with cm.Round. It
' then issues one UPDATE per row through db.ExecuteSql while the reader from db.ExecuteSql2 is
' still open. The shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｼﾞ must be set before the call.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    Public Function J08021F更1(gikbn1 As Integer) As Boolean
        Dim R2 As OdbcDataReader = Nothing
        Dim retBln = False
        Dim j As String
        Dim strSql = "select "
        strSql += " tb1.PKSEQ as tb1_PKSEQ"
        strSql += ",tb1.NENDO as tb1_NENDO"
        strSql += ",tb1.TUKI as tb1_TUKI"
        strSql += ",tb1.TCD as tb1_TCD"
        strSql += ",tb1.HCD as tb1_HCD"
        strSql += ",tb1.DIV as tb1_DIV"
        strSql += ",tb1.CHKKEY as tb1_CHKKEY"
        strSql += ",tb1.J0001 as tb1_J0001"
        strSql += ",tb1.J0002 as tb1_J0002"
        strSql += ",tb1.J0003 as tb1_J0003"
        strSql += ",tb1.J0004 as tb1_J0004"
        strSql += ",tb1.J0010 as tb1_J0010"
        strSql += ",tb1.J0011 as tb1_J0011"
        strSql += ",tb1.J0012 as tb1_J0012"
        strSql += ",tb1.J0013 as tb1_J0013"
        strSql += ",tb1.J0014 as tb1_J0014"
        strSql += ",tb1.J0015 as tb1_J0015"
        strSql += ",tb1.J0016 as tb1_J0016"
        strSql += ",tb1.J0017 as tb1_J0017"
        strSql += ",tb1.J0018 as tb1_J0018"
        strSql += ",tb1.J0019 as tb1_J0019"
        strSql += " from JISY09F21 as tb1"
        ' gikbn1 = 0 selects only the row for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and gikbn1 = 1 selects every HCD whose
        ' 保険者マスタ row has SEL = 1. Any other value selects nothing. In every case HCD is limited to
        ' 300–887.
        strSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 300 and 887 "

        Try
            R2 = db.ExecuteSql2(strSql)
            If R2.HasRows Then
                While R2.Read

                    ' NENDO is held as a Date, so the 基礎率 filter below uses the Date's string form
                    ' rather than the raw column text.
                    Dim p_nendo As Date = R2("tb1_NENDO")
                    Dim p_J0011 As Decimal = R2("tb1_J0011")
                    Dim p_J0012 As Decimal = R2("tb1_J0012")
                    Dim p_J0014 As Decimal = R2("tb1_J0014")
                    Dim p_J0015 As Decimal = R2("tb1_J0015")
                    Dim p_J0016 As Decimal = R2("tb1_J0016")

                    ' J0017 comes from the JISY08F221 row with the same NENDO, TCD, HCD and DIV,
                    ' and is passed through cm.Round with 4 and 0.
                    Dim p_J0017 As Decimal = cm.Round(Refer2("JISY08F221", "J0017",
                                                    "NENDO = '" & R2("tb1_NENDO") &
                                                    "'" & " And " & "TCD" & " = " & R2("tb1_TCD") &
                                                    " And " & "HCD" & " = " & R2("tb1_HCD") &
                                                    " And " & "DIV" & " = " & R2("tb1_DIV"), ""),
                                                 4, 0)

                    ' The base is J0011 − J0014. For example, J0011 1000, J0014 200 and J0017 0.5
                    ' give 800 × 0.5 = 400 before cm.Round.
                    Dim p_J0018 As Decimal = cm.Round((p_J0011 - p_J0014) * p_J0017, 0, 1)

                    ' A zero base yields 0, which avoids dividing by zero. Otherwise the ratio is
                    ' (80% of base + J0016) / base, times J0018. For example, base 800 and J0016
                    ' 100 give 740 / 800 = 0.925, and 0.925 × 400 = 370, ignoring the rounding
                    ' calls.
                    Dim p_J0019 As Decimal = If((p_J0011 - p_J0014) = 0, 0,
                                                cm.Round(
                                                    cm.Round(
                                                        (cm.Round(((p_J0011 - p_J0014) * 8) / 10, 0, 1) + p_J0016) / (p_J0011 - p_J0014),
                                                8, 0) * p_J0018,
                                                0, 1))

                    Dim p_J0020 As Decimal = cm.Round(p_J0012 * p_J0017, 0, 1)

                    ' The rate is the 基礎率 row for this year with 区分コード 13.
                    Dim k_J0022 As Decimal = cm.Round(Refer2("基礎率", "率",
                                    "年度 = '" & p_nendo &
                                    "' And " & "区分コード" & " = " & "13", ""),
                                 8, 0)
                    ' The two terms are rounded separately. For example, J0018 400 and rate 0.1
                    ' give 320 + 40 = 360.
                    Dim p_J0023 As Decimal = cm.Round(p_J0018 * 8 / 10, 0, 1) + cm.Round(p_J0018 * k_J0022, 0, 1)


                    ' DIV is compared as text, so codes must be zero-padded to two digits.
                    ' "01"–"15" pick J0023, "16"–"30" pick J0019, and anything else picks J0020.
                    Dim p_J0021 As Decimal = If(R2("tb1_DIV") >= "01" And R2("tb1_DIV") <= "15", p_J0023, If(R2("tb1_DIV") >= "16" And R2("tb1_DIV") <= "30", p_J0019, p_J0020))


                    j = "UPDATE JISY09F21 SET "
                    ' J0001–J0004 and J0010 are copied from the matching JISY08F221 row, with
                    ' single quotes doubled so the text stays inside the SQL literal.
                    j += " J0001 =  '" & Replace(Refer("JISY08F221", "J0001", "NENDO = '" & R2("tb1_NENDO") &
                                               "'" & " And " & "TCD" & " = " & R2("tb1_TCD") &
                                               " And " & "HCD" & " = " & R2("tb1_HCD") &
                                               " And " & "DIV" & " = " & R2("tb1_DIV"), ""), "'", "''") & "'"
                    j += ",J0002 =  '" & Replace(Refer("JISY08F221", "J0002", "NENDO = '" & R2("tb1_NENDO") &
                                               "'" & " And " & "TCD" & " = " & R2("tb1_TCD") &
                                               " And " & "HCD" & " = " & R2("tb1_HCD") &
                                               " And " & "DIV" & " = " & R2("tb1_DIV"), ""), "'", "''") & "'"
                    j += ",J0003 =  '" & Replace(Refer("JISY08F221", "J0003", "NENDO = '" & R2("tb1_NENDO") &
                                               "'" & " And " & "TCD" & " = " & R2("tb1_TCD") &
                                               " And " & "HCD" & " = " & R2("tb1_HCD") &
                                               " And " & "DIV" & " = " & R2("tb1_DIV"), ""), "'", "''") & "'"
                    j += ",J0004 =  '" & Replace(Refer("JISY08F221", "J0004", "NENDO = '" & R2("tb1_NENDO") &
                                               "'" & " And " & "TCD" & " = " & R2("tb1_TCD") &
                                               " And " & "HCD" & " = " & R2("tb1_HCD") &
                                               " And " & "DIV" & " = " & R2("tb1_DIV"), ""), "'", "''") & "'"

                    j += ",J0010 =  '" & Replace(Refer("JISY08F221", "J0010", "NENDO = '" & R2("tb1_NENDO") &
                                               "'" & " And " & "TCD" & " = " & R2("tb1_TCD") &
                                               " And " & "HCD" & " = " & R2("tb1_HCD") &
                                               " And " & "DIV" & " = " & R2("tb1_DIV"), ""), "'", "''") & "'"
                    ' For example, J0011 1000, J0012 100, J0014 200 and J0015 50 store 650.
                    j += ",J0013 =  " & (p_J0011 - p_J0012 - p_J0014 - p_J0015)
                    j += ",J0017 =  " & p_J0017
                    j += ",J0018 =  " & p_J0018
                    ' The J0019 column receives the DIV-selected p_J0021, not p_J0019.
                    j += ",J0019 =  " & p_J0021
                    j += " where PKSEQ = " & R2("tb1_PKSEQ") & ";"
                    db.ExecuteSql(j)
                End While
            End If
            ' Reached after all rows are processed, and also when no rows match. Failures throw
            ' instead of returning False.
            retBln = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J08021F更1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure.
            If R2 IsNot Nothing Then R2.Dispose()
        End Try
        Return retBln
    End Function


End Class
