' Recomputes derived amounts for the JISY08F31B rows of year gﾈﾝﾄﾞ and writes them back one row at
' a time. J07036F更1 reads the candidate rows through a data reader. For each row it looks up
' matching JISY08F111 values and a 基礎率 rate, derives J0013, J0017, J0018 and J0019, and issues one
' UPDATE keyed on PKSEQ. The year, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the db and cm helpers are all
' read from shared class state.
Option Explicit On
Imports System.Data.Odbc
Imports System.Web
Imports itextsharp.text
Imports itextsharp.text.pdf

Partial Public Class ClsKousin

    'パラメータ

    '**************************************************
    '関数名 : J07036F更1
    '作成日 : 2021/02/05
    '**************************************************
    Public Function J07036F更1(ByVal gikbn1 As Integer) As Boolean

        Dim dr As OdbcDataReader = Nothing
        ' The result stays False until every selected row has been updated.
        J07036F更1 = False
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
        SQL = SQL & " from JISY08F31B as tb1"

        ' When gikbn1 is 0, only the single HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. When gikbn1 is 1, every HCD
        ' whose 保険者マスタ SEL is 1 is kept. Any other value matches no rows, and HCD is further
        ' limited to 1–299.
        SQL = SQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and "
        SQL = SQL & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " &
                                " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " + gikbn1.ToString & " = 0) or " &
                                "( (select SEL from 保険者マスタ where " &
                                " TCD = tb1.TCD " & " and " &
                                " HCD = tb1.HCD" &
                                ") " & " = 1 " & " and   " + gikbn1.ToString & "= 1))" &
                                "  and " & " tb1.HCD between 001 and 299 "


        Try
            dr = db.ExecuteSql2(SQL)
            If dr.HasRows Then
                While dr.Read()
                    Dim w_NENDO As Date
                    Dim w_J0011 As Decimal
                    Dim w_J0012 As Decimal
                    Dim w_J0014 As Decimal
                    Dim w_J0015 As Decimal
                    Dim w_J0016 As Decimal
                    Dim w_J0017 As Decimal
                    Dim w_J0018 As Decimal
                    Dim w_J0018_1 As Decimal
                    Dim w_J0018_2 As Decimal
                    Dim w_J0018_3 As Decimal
                    Dim w_J0019 As Decimal
                    Dim w_ritu1 As Decimal
                    Dim w_J0018_4 As Decimal
                    Dim w_J0019_1 As Decimal
                    Dim w_J0019_2 As Decimal

                    w_NENDO = dr("tb1_NENDO")
                    w_J0011 = dr("tb1_J0011")
                    w_J0012 = dr("tb1_J0012")
                    w_J0014 = dr("tb1_J0014")
                    w_J0015 = dr("tb1_J0015")
                    w_J0016 = dr("tb1_J0016")

                    ' J0017 comes from the JISY08F111 row with the same NENDO, TCD, HCD and DIV.
                    ' The same key is reused for the J0001–J0010 copies in the UPDATE.
                    w_J0017 = Refer2("JISY08F111", "J0017", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), "")

                    ' The rate is chosen by the row's year with 区分コード 09 and feeds only J0018_2.
                    w_ritu1 = Refer2("基礎率", "率", "年度 = '" & w_NENDO & "' And 区分コード = 09", "")
                    ' Each String.Format result is converted back to Decimal on assignment, so
                    ' these values are whole numbers after cm.Round. Example: J0011 1000, J0014
                    ' 200 and J0017 0.5 give J0018_1 = 400 and J0018_4 = 320; with a rate of 0.1,
                    ' J0018_2 = 40 and J0018_3 = 360.
                    w_J0018_1 = String.Format("{0:###,###,###,##0}", cm.Round(((w_J0011 - w_J0014) * w_J0017), 0, 1))
                    w_J0018_4 = String.Format("{0:###,###,###,##0}", cm.Round(w_J0018_1 * 8 / 10, 0, 1))
                    w_J0018_2 = String.Format("{0:###,###,###,##0}", cm.Round(w_J0018_1 * w_ritu1, 0, 1))
                    w_J0018_3 = w_J0018_4 + w_J0018_2

                    ' w_J0018 becomes the ratio of (80% of J0011 - J0014, plus J0016) to (J0011 -
                    ' J0014), kept to 8 decimals; a zero base yields 0 instead of dividing by
                    ' zero. With J0016 = 40 in the example, (640 + 40) / 800 = 0.85, so J0019_1 =
                    ' 0.85 × 400 = 340.
                    w_J0018 = String.Format("{0:###,###,###,##0}", cm.Round(((w_J0011 - w_J0014) * 8 / 10), 0, 1) + w_J0016)
                    w_J0018 = If(w_J0011 - w_J0014 = 0, 0, String.Format("{0:###,###,###,##0.00000000}", cm.Round((w_J0018 / (w_J0011 - w_J0014)), 8, 0)))
                    w_J0019_1 = String.Format("{0:###,###,###,##0}", cm.Round(w_J0018 * w_J0018_1, 0, 1))
                    w_J0019_2 = String.Format("{0:###,###,###,##0}", cm.Round(w_J0012 * w_J0017, 0, 1))

                    ' DIV picks the J0019 formula: 1–9 uses the rate-based sum, 10–18 uses the
                    ' ratio, and any other DIV uses J0012 × J0017.
                    If dr("tb1_DIV") >= 1 And dr("tb1_DIV") <= 9 Then
                        w_J0019 = w_J0018_3
                    ElseIf dr("tb1_DIV") >= 10 And dr("tb1_DIV") <= 18 Then
                        w_J0019 = w_J0019_1
                    Else
                        w_J0019 = w_J0019_2
                    End If

                    '事業月報（年計）
                    Dim CSV_OutputData As String
                    '更新
                    CSV_OutputData = "UPDATE JISY08F31B SET "
                    ' Text columns are copied from JISY08F111 with single quotes doubled so they
                    ' stay valid inside the SQL string literal.
                    CSV_OutputData = CSV_OutputData & " J0001 = " & " '" & Replace(Refer("JISY08F111", "J0001", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), ""), "'", "''") & "'"
                    CSV_OutputData = CSV_OutputData & ",J0002 = " & " '" & Replace(Refer("JISY08F111", "J0002", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), ""), "'", "''") & "'"
                    CSV_OutputData = CSV_OutputData & ",J0003 = " & " '" & Replace(Refer("JISY08F111", "J0003", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), ""), "'", "''") & "'"
                    CSV_OutputData = CSV_OutputData & ",J0004 = " & " '" & Replace(Refer("JISY08F111", "J0004", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), ""), "'", "''") & "'"
                    CSV_OutputData = CSV_OutputData & ",J0010 = " & " '" & Replace(Refer("JISY08F111", "J0010", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), ""), "'", "''") & "'"
                    ' Subtraction binds tighter than &, so J0013 receives the computed value J0011
                    ' - J0012 - J0014 - J0015 rather than concatenated text.
                    CSV_OutputData &= ",J0013 =  " & w_J0011 - w_J0012 - w_J0014 - w_J0015
                    CSV_OutputData = CSV_OutputData & ",J0017 =  " & w_J0017
                    ' The J0018 column receives J0018_1; the ratio held in w_J0018 is used only to
                    ' derive J0019.
                    CSV_OutputData = CSV_OutputData & ",J0018 =  " & w_J0018_1
                    CSV_OutputData = CSV_OutputData & ",J0019 =  " & w_J0019

                    CSV_OutputData += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' One UPDATE runs per row while the reader is still open on the same table.
                    db.ExecuteSql(CSV_OutputData)

                End While
            End If
            ' Any failure is rethrown with the function name prefixed, so a caller sees an
            ' exception rather than a False result.
            J07036F更1 = True
        Catch ex As Exception
            Throw New Exception("J07036F更1 " & ex.Message, ex)
        Finally
            ' The reader is released on both success and failure.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function

End Class
