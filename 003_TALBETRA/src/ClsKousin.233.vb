' Recomputes the derived columns of JISY08F211 for the year in gﾈﾝﾄﾞ and the prefecture in
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J08032F更1 selects the target rows, then for each one reads the JISY08F111 row
' with the same NENDO, TCD, HCD and DIV and a rate from 基礎率. It calculates J0017 to J0019 and
' writes them back with one UPDATE per row, keyed by PKSEQ. The updates run while the reader is
' still open.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin
    '全都道府県値更新用
    ''' <summary>
    ''' 保健者被保険者数設定テーブルを更新
    ''' </summary>
    '''<returns></returns>
    ''' <remarks></remarks>
    Public Function J08032F更1(ByVal gikbn1 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader.
        Dim db_reader As OdbcDataReader = Nothing '2009/09/09
        ' Nothing converts to False, so the result stays False unless the loop finishes.
        J08032F更1 = Nothing

        Dim strSQL As String
        Dim strSQL2 As String
        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J0001 as tb1_J0001"
        strSQL = strSQL & ",tb1.J0002 as tb1_J0002"
        strSQL = strSQL & ",tb1.J0003 as tb1_J0003"
        strSQL = strSQL & ",tb1.J0004 as tb1_J0004"
        strSQL = strSQL & ",tb1.J0010 as tb1_J0010"
        strSQL = strSQL & ",tb1.J0011 as tb1_J0011"
        strSQL = strSQL & ",tb1.J0012 as tb1_J0012"
        strSQL = strSQL & ",tb1.J0013 as tb1_J0013"
        strSQL = strSQL & ",tb1.J0014 as tb1_J0014"
        strSQL = strSQL & ",tb1.J0015 as tb1_J0015"
        strSQL = strSQL & ",tb1.J0016 as tb1_J0016"
        strSQL = strSQL & ",tb1.J0017 as tb1_J0017"
        strSQL = strSQL & ",tb1.J0018 as tb1_J0018"
        strSQL = strSQL & ",tb1.J0019 as tb1_J0019"
        strSQL = strSQL & " from JISY08F211 as tb1"
        ' gikbn1 = 0 keeps only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and gikbn1 = 1 keeps every insurer
        ' whose 保険者マスタ SEL is 1. Any other value fails both branches and matches no rows. HCD must
        ' lie in 300–887 in every case.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " (" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0)" & _
                    " or (" & " (select SEL from 保険者マスタ" & " where  TCD = tb1.TCD" & "  and  HCD = tb1.HCD)" & " " & " = 1" & "  and   " & gikbn1.ToString & "= 1))" & " " & " and  tb1.HCD " & "between 300 and 887" & " "

        Try
            db_reader = db.ExecuteSql2(strSQL)
            ' An empty result skips the loop, and the method still returns True.
            If db_reader.HasRows Then
                While db_reader.Read
                    Dim readNENDO As Date = db_reader("tb1_NENDO")
                    Dim readJ0011 As Decimal = db_reader("tb1_J0011")
                    Dim readJ0012 As Decimal = db_reader("tb1_J0012")
                    Dim readJ0014 As Decimal = db_reader("tb1_J0014")
                    Dim readJ0015 As Decimal = db_reader("tb1_J0015")
                    Dim readJ0016 As Decimal = db_reader("tb1_J0016")
                    ' The rate comes from the JISY08F111 row with the same NENDO, TCD, HCD and
                    ' DIV. That rate then scales both J0018 and J0013_a.
                    Dim J0017 As Decimal = cm.Round(Refer2("JISY08F111", "J0017", "NENDO = '" & db_reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & db_reader("tb1_TCD") & " And " & "HCD" & " = " & db_reader("tb1_HCD") & " And " & "DIV" & " = " & db_reader("tb1_DIV"), ""), 4, 0)
                    Dim J0018 As Decimal = cm.Round(((readJ0011 - readJ0014) * J0017), 0, 1)
                    Dim J0019 As Decimal
                    ' When J0011 equals J0014, the formula below would divide by zero, so J0019 is
                    ' set to 0 instead.
                    If ((readJ0011 - readJ0014) = 0) Then
                        J0019 = 0
                    Else
                        ' Example with J0011=100, J0014=20, J0016=10 and J0018=40. First 80*8/10 =
                        ' 64, and 64+10 = 74. Then 74/80 = 0.925, and 0.925*40 = 37.
                        J0019 = cm.Round((cm.Round(((cm.Round(((readJ0011 - readJ0014) * 8 / 10), 0, 1) + readJ0016) / (readJ0011 - readJ0014)), 8, 0) * J0018), 0, 1)
                    End If
                    Dim J0013_a As Decimal = cm.Round((readJ0012 * J0017), 0, 1)
                    Dim J0013_b As Decimal
                    ' Reads the year's rate for 区分コード 13 from 基礎率.
                    Dim K_0013 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & readNENDO & "' And 区分コード = 13", ""), 8, 0) '2013/3/26

                    ' Example with J0018=40 and K_0013=0.1: 32 + 4 = 36.
                    J0013_b = cm.Round((J0018 * 8 / 10), 0, 1) + cm.Round(J0018 * K_0013, 0, 1)

                    Dim J0013 As Decimal
                    ' DIV 01–09 takes J0013_b, DIV 10–18 takes J0019, and any other DIV takes
                    ' J0013_a.
                    J0013 = If(db_reader("tb1_DIV") >= "01" And db_reader("tb1_DIV") <= "09", J0013_b, If(db_reader("tb1_DIV") >= "10" And db_reader("tb1_DIV") <= "18", J0019, J0013_a))

                    Dim js As String = "UPDATE JISY08F211 SET "
                    ' J0001–J0004 and J0010 are copied as text from the matching JISY08F111 row.
                    ' Embedded quotes are doubled so the literal stays intact.
                    js = js & " J0001 =  '" & Refer("JISY08F111", "J0001", "NENDO = '" & db_reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & db_reader("tb1_TCD") & " And " & "HCD" & " = " & db_reader("tb1_HCD") & " And " & "DIV" & " = " & db_reader("tb1_DIV"), "").Replace("'", "''") & "'"
                    js = js & ",J0002 =  '" & Refer("JISY08F111", "J0002", "NENDO = '" & db_reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & db_reader("tb1_TCD") & " And " & "HCD" & " = " & db_reader("tb1_HCD") & " And " & "DIV" & " = " & db_reader("tb1_DIV"), "").Replace("'", "''") & "'"
                    js = js & ",J0003 =  '" & Refer("JISY08F111", "J0003", "NENDO = '" & db_reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & db_reader("tb1_TCD") & " And " & "HCD" & " = " & db_reader("tb1_HCD") & " And " & "DIV" & " = " & db_reader("tb1_DIV"), "").Replace("'", "''") & "'"
                    js = js & ",J0004 =  '" & Refer("JISY08F111", "J0004", "NENDO = '" & db_reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & db_reader("tb1_TCD") & " And " & "HCD" & " = " & db_reader("tb1_HCD") & " And " & "DIV" & " = " & db_reader("tb1_DIV"), "").Replace("'", "''") & "'"
                    js = js & ",J0010 =  '" & Refer("JISY08F111", "J0010", "NENDO = '" & db_reader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & db_reader("tb1_TCD") & " And " & "HCD" & " = " & db_reader("tb1_HCD") & " And " & "DIV" & " = " & db_reader("tb1_DIV"), "").Replace("'", "''") & "'"
                    ' The J0013 column gets a plain difference, for example 100-30-20-5 = 45. It
                    ' does not get the J0013 variable.
                    js = js & ",J0013 =  " & (readJ0011 - readJ0012 - readJ0014 - readJ0015) 'J13'
                    js = js & ",J0017 =  " & J0017 '＜更新＞
                    js = js & ",J0018 =  " & J0018 '＜更新＞
                    ' The J0019 column receives the DIV-selected value held in the J0013 variable.
                    js = js & ",J0019 =  " & J0013 '＜更新＞
                    js += " where PKSEQ = " & db_reader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(js)
                End While
            End If
            J08032F更1 = True
            Exit Function
        Catch ex As Exception
            ' Wraps any failure with the method name and keeps the original as the inner
            ' exception, so no False is ever returned on error.
            Throw New Exception("J08032F更1 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released even when an UPDATE throws
            ' part way through.
            If db_reader IsNot Nothing Then
                db_reader.Dispose() ' 2009/09/09
            End If
        End Try
    End Function

End Class
