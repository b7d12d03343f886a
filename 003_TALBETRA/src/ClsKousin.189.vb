' Recomputes derived amounts for rows of JISY08F41A that match the shared year, prefecture and
' insurer selection, and writes them back one row at a time. The function reads each matching row
' and takes J0017 and several text columns from the JISY08F41 row with the same NENDO, TCD, HCD
' and DIV. It also takes a rate from 基礎率, derives candidate amounts, picks one by DIV, and issues
' one UPDATE keyed by PKSEQ. The shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the db
' object supply the filter and the connection.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Math

Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every matching row has been updated, including when no row matches; any
    ''' failure is rethrown instead of returning False.
    ''' </summary>
    Public Function J07045F更1(gikbn1 As Integer) As Boolean

        Dim rs As Odbc.OdbcDataReader = Nothing
        J07045F更1 = False
        Dim SQL As String
        SQL = "select "
        SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"
        SQL = SQL & ",tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TUKI as tb1_TUKI"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.DIV as tb1_DIV"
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
        SQL = SQL & " from JISY08F41A as tb1"
        SQL = SQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        SQL = SQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' With gikbn1 = 0, only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken; with gikbn1 = 1, every
        ' insurer whose 保険者マスタ row has SEL = 1 is taken; any other value selects no rows.
        SQL = SQL & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        SQL = SQL & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        SQL = SQL & "  and  tb1.HCD between 001 and 299 "
        Try
            ' The reader stays open while each row's UPDATE runs through db.ExecuteSql inside the
            ' loop.
            rs = db.ExecuteSql2(SQL)

            If rs.HasRows Then
                While rs.Read()

                    Dim cd As Date

                    cd = rs("tb1_NENDO")
                    Dim ci As Decimal = rs("tb1_J0011")
                    Dim cj As Decimal = rs("tb1_J0012")
                    Dim ck As Decimal = rs("tb1_J0014")
                    Dim cl As Decimal = rs("tb1_J0015")
                    Dim cmVal As Decimal = rs("tb1_J0016")
                    ' Taken from JISY08F41, the companion table to JISY08F41A, using the same four
                    ' key columns; it feeds cp and cw and is stored back as J0017.
                    Dim cn As Decimal = Refer2("JISY08F41", "J0017", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD") & " And " & "DIV" & " = " & rs("tb1_DIV"), "")
                    ' Rate for the row's year under 区分コード 09, used to build cr.
                    Dim co As Decimal = Refer2("基礎率", "率", "年度 = '" & cd & "' And 区分コード = 09", "")

                    ' Each amount is formatted with thousands separators and then implicitly
                    ' converted back to Decimal. For example, J0011 = 1000, J0014 = 200 and J0017
                    ' = 3 give 2400 before cm.Round.
                    Dim cp As Decimal = String.Format("{0:###,###,###,##0}", cm.Round((ci - ck) * cn, 0, 1))
                    Dim cq As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(cp * 8 / 10, 0, 1))

                    Dim cr As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(cp * co, 0, 1))
                    Dim cs As Decimal = cq + cr

                    ' cmVal (J0016) is added after cm.Round, so it is not scaled by 8/10.
                    Dim ct As Decimal = String.Format("{0:###,###,###,##0}", cm.Round((ci - ck) * 8 / 10, 0, 1) + cmVal)
                    ' The zero check avoids dividing by zero when J0011 equals J0014; cu then
                    ' becomes 0, and so does cv.
                    Dim cu As Decimal = If((ci - ck) = 0, 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round(ct / (ci - ck), 8, 0)))
                    Dim cv As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(cu * cp, 0, 1))
                    Dim cw As Decimal = String.Format("{0:###,###,###,##0}", cm.Round(cj * cn, 0, 1))
                    Dim cx As Decimal = 0

                    ' DIV 1–9 stores cs, DIV 10–18 stores cv, and any other DIV, including 0 or
                    ' values above 18, stores cw.
                    If (rs("tb1_DIV") >= 1 And rs("tb1_DIV") <= 9) Then
                        cx = cs
                    ElseIf (rs("tb1_DIV") >= 10 And rs("tb1_DIV") <= 18) Then
                        cx = cv
                    Else
                        cx = cw
                    End If
                    SQL = "UPDATE JISY08F41A SET "
                    ' J0001–J0004 and J0010 are copied as text from the companion row, with single
                    ' quotes doubled so that they stay inside the SQL literal.
                    SQL = SQL & " J0001 = " & " '" & Replace(Refer("JISY08F41", "J0001", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD") & " And " & "DIV" & " = " & rs("tb1_DIV"), ""), "'", "''") & "'"
                    SQL = SQL & ",J0002 = " & " '" & Replace(Refer("JISY08F41", "J0002", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD") & " And " & "DIV" & " = " & rs("tb1_DIV"), ""), "'", "''") & "'"
                    SQL = SQL & ",J0003 = " & " '" & Replace(Refer("JISY08F41", "J0003", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD") & " And " & "DIV" & " = " & rs("tb1_DIV"), ""), "'", "''") & "'"
                    SQL = SQL & ",J0004 = " & " '" & Replace(Refer("JISY08F41", "J0004", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD") & " And " & "DIV" & " = " & rs("tb1_DIV"), ""), "'", "''") & "'"
                    SQL = SQL & ",J0010 = " & " '" & Replace(Refer("JISY08F41", "J0010", "NENDO = '" & rs("tb1_NENDO") & "'" & " And " & "TCD" & " = " & rs("tb1_TCD") & " And " & "HCD" & " = " & rs("tb1_HCD") & " And " & "DIV" & " = " & rs("tb1_DIV"), ""), "'", "''") & "'"
                    ' Stored as J0011 minus J0012, J0014 and J0015, using this row's own values.
                    SQL = SQL & ",J0013 =  " & (ci - cj - ck - cl)
                    SQL = SQL & ",J0017 =  " & cn
                    SQL = SQL & ",J0018 =  " & cp
                    SQL = SQL & ",J0019 =  " & cx
                    SQL += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"
                    db.ExecuteSql(SQL)


                End While
            End If
            J07045F更1 = True

        Catch ex As Exception
            ' Prefixes the function name to the message and keeps the original exception as the
            ' inner exception.
            Throw New Exception("J07045F更1 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is released even when an UPDATE
            ' throws partway through.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

    End Function



End Class
