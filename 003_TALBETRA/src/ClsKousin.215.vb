' Recalculates rows of JISY08KF721 for one year, TCD and KBN value, either for the single HCD in
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or for every HCD flagged SEL = 1 in 保険者マスタ. A select drives a loop that, for each
' row, reads the JISY08F21F row with the same NENDO, TCD, HCD and DIV through Refer and Refer2. It
' then derives amounts with cm.Round and issues one UPDATE per row, keyed by PKSEQ. gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must hold the wanted values before the call.
Partial Public Class ClsKousin

    Public Function J070211FZ更1(ByVal gikbn1 As Integer, ByVal g区分 As String) As Boolean
        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim sql As String = ""
        sql = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.KBN as tb1_KBN"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J0001 as tb1_J0001"
        sql &= ",tb1.J0002 as tb1_J0002"
        sql &= ",tb1.J0003 as tb1_J0003"
        sql &= ",tb1.J0004 as tb1_J0004"
        sql &= ",tb1.J0010 as tb1_J0010"
        sql &= ",tb1.J0011 as tb1_J0011"
        sql &= ",tb1.J0012 as tb1_J0012"
        sql &= ",tb1.J0013 as tb1_J0013"
        sql &= ",tb1.J0014 as tb1_J0014"
        sql &= ",tb1.J0015 as tb1_J0015"
        sql &= ",tb1.J0016 as tb1_J0016"
        sql &= ",tb1.J0017 as tb1_J0017"
        sql &= ",tb1.J0018 as tb1_J0018"
        sql &= ",tb1.J0019 as tb1_J0019"
        sql &= " from JISY08KF721 as tb1"
        ' gikbn1 selects the branch: 0 keeps only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps
        ' rows whose HCD has SEL = 1 in 保険者マスタ for the same TCD. Any other value matches no row,
        ' so nothing is updated.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and " _
                & " (" _
                & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" _
                & " or " _
                & "( " _
                & "(select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD)  = 1 " _
                & " and   " & gikbn1.ToString & "= 1)" _
                & ")" _
                & "  and " _
                & " tb1.HCD between 300 and 887 " _
                & " and  tb1.KBN = '" & Replace(g区分, "'", "''") & "'"
        Try
            dbReader = db.ExecuteSql2(sql)

            If dbReader.HasRows = True Then
                While dbReader.Read = True
                    Dim w_年度 As DateTime = dbReader("tb1_NENDO")
                    Dim w_法第30条の2第2項に規定する額 As Decimal = dbReader("tb1_J0011")
                    Dim w_介護赦免額 As Decimal = dbReader("tb1_J0012")
                    Dim w_一部負担金減免額 As Decimal = dbReader("tb1_J0014")   '一部負担金減免額
                    Dim w_及び法附則第15条の8に規定する額 As Decimal = dbReader("tb1_J0015")
                    Dim w_支払猶予額 As Decimal = dbReader("tb1_J0016")
                    ' The rate is JISY08F21F.J0017 for the same key, rounded to 4 places. It
                    ' scales both 国庫負担額 and 減免後一部負担金額 and is written back to J0017.
                    Dim w_給付費が支給されない率 As Decimal = cm.Round(Refer2("JISY08F21F", "J0017", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), ""), 4)
                    ' For example, J0011 1000, J0014 0 and rate 0.3 give 300.
                    Dim w_国庫負担額 As Decimal = cm.Round((w_法第30条の2第2項に規定する額 - w_一部負担金減免額) * w_給付費が支給されない率, 0, 1)
                    ' A zero base (J0011 minus J0014) yields 0 and avoids dividing by zero.
                    ' Otherwise, with base 1000, J0016 50 and 国庫負担額 300: 800 plus 50 is 850,
                    ' divided by 1000 is 0.85, and times 300 is 255.
                    Dim w_減免率 As Decimal = If(w_法第30条の2第2項に規定する額 - w_一部負担金減免額 = 0, 0, cm.Round(cm.Round((cm.Round(((w_法第30条の2第2項に規定する額 - w_一部負担金減免額) * 8 / 10), 0, 1) + w_支払猶予額) / (w_法第30条の2第2項に規定する額 - w_一部負担金減免額), 8) * w_国庫負担額, 0, 1))
                    Dim w_減免後一部負担金額 As Decimal = cm.Round(w_介護赦免額 * w_給付費が支給されない率, 0, 1)
                    ' Looked up by w_年度 turned into text, with 区分コード 13, and rounded to 8 places.
                    Dim w_基礎率 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & w_年度 & "' And 区分コード = 13", ""), 8)
                    ' Each part is rounded to a whole number separately. With 300 and 基礎率 0.1,
                    ' this is 240 plus 30, which is 270.
                    Dim w_特定該当者に係る国民健康保険税の軽減措置分 As Decimal = cm.Round(w_国庫負担額 * 8 / 10, 0, 1) + cm.Round(w_国庫負担額 * w_基礎率, 0, 1)
                    ' DIV decides what J0019 stores: 01 to 15 gives 軽減措置分, 16 to 30 gives 減免率, and
                    ' any other DIV gives 減免後一部負担金額. With the numbers above, DIV 20 stores 255.
                    Dim w_J0019 As Decimal = If(dbReader("tb1_DIV") >= "01" And dbReader("tb1_DIV") <= "15", w_特定該当者に係る国民健康保険税の軽減措置分, If(dbReader("tb1_DIV") >= "16" And dbReader("tb1_DIV") <= "30", w_減免率, w_減免後一部負担金額))
                    sql = "UPDATE JISY08KF721 SET "
                    ' J0001 to J0004 and J0010 are copied as text from the JISY08F21F row with the
                    ' same key, with quotes doubled.
                    sql &= " J0001 =  '" & SqlLiteralText(Refer("JISY08F21F", "J0001", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), "")) & "'"
                    sql &= ",J0002 =  '" & SqlLiteralText(Refer("JISY08F21F", "J0002", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), "")) & "'"
                    sql &= ",J0003 =  '" & SqlLiteralText(Refer("JISY08F21F", "J0003", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), "")) & "'"
                    sql &= ",J0004 =  '" & SqlLiteralText(Refer("JISY08F21F", "J0004", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), "")) & "'"
                    sql &= ",J0010 =  '" & SqlLiteralText(Refer("JISY08F21F", "J0010", "NENDO = '" & dbReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dbReader("tb1_TCD") & " And " & "HCD" & " = " & dbReader("tb1_HCD") & " And " & "DIV" & " = " & dbReader("tb1_DIV"), "")) & "'"
                    ' J0013 is J0011 less J0012, J0014 and J0015; for example, 1000 − 100 − 0 − 50
                    ' = 850.
                    sql &= ",J0013 =  " & (w_法第30条の2第2項に規定する額 - w_介護赦免額 - w_一部負担金減免額 - w_及び法附則第15条の8に規定する額)
                    sql &= ",J0017 =  " & w_給付費が支給されない率
                    sql &= ",J0018 =  " & w_国庫負担額
                    sql &= ",J0019 =  " & w_J0019
                    sql += " where PKSEQ = " & dbReader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sql)
                End While
            End If
            ' Any failure leaves through the Catch, so a normal return is always True.
            ret = True
        Catch ex As Exception
            ' The message carries g区分 to show which run failed, and the original exception is kept
            ' as the inner one.
            Throw New Exception("J070211FZ更1(" & g区分 & ") " & ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' "" &amp; value turns Nothing into an empty string. Doubling single quotes lets the text sit
    ''' inside a quoted SQL literal.
    ''' </summary>
    Private Shared Function SqlLiteralText(ByVal value As Object) As String
        Dim text As String = "" & value
        Return text.Replace("'", "''")
    End Function

End Class
