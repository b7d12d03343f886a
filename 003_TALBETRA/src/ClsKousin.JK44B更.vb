' For each JISK04B row of the current year and prefecture with HCD 300–887, builds and runs one
' UPDATE that copies eleven values taken from JISY01, JISY10 (DIV = 00) and JISY07001C rows with
' the same NENDO, TCD and HCD. Insurer selection is done in SQL: gikbn1 is spliced into both OR
' branches, so any value other than 0 or 1 matches no row. Each SET value is whatever text Refer2
' returns for the column expression and condition, inserted directly into the statement. The
' method returns True once the reader is exhausted, even when no row matched. Errors are rethrown
' with the method name, and the reader is disposed in Finally.
Partial Public Class ClsKousin

    '--------------------------------------------------------------------------------------------------
    ' 交付要綱４－４別紙の転記（JISK04B、HCD 300～887）
    '   県計（JK41B公集2：JISY01公・JISY10公・JISY07001C公 → JISK04B公）と同じ項目を、保険者ごとに
    '   様式１（JISY01）・様式９（JISY10 DIV = 00）・様式６－Ｂ（JISY07001C）から転記する。
    '   gikbn1 : 0=指定保険者のみ、1=保険者マスタ.SEL = 1 の保険者
    '--------------------------------------------------------------------------------------------------
    Public Function JK44B更(ByVal gikbn1 As Integer) As Boolean
        Dim dr As Odbc.OdbcDataReader = Nothing
        JK44B更 = False
        Dim strSQL As String = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += " from" & " JISK04B as tb1"
        strSQL += "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        strSQL += " " & " and " & " "
        strSQL += "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        strSQL += " " & " and " & " "
        strSQL += "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " _
            & " and " & " " & " " & gikbn1.ToString() & " = 0) " _
            & "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)" _
            & " " & " = 1" _
            & " " & " and " & " " & " " _
            & gikbn1.ToString() & "= 1))"
        strSQL += " " & " and " & " "
        strSQL += "tb1.HCD between 300 and 887 "
        Try
            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows Then
                While dr.Read()
                    Dim wCond As String = "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD")
                    strSQL = "UPDATE JISK04B SET "
                    strSQL += " J0011 =  " & Refer2("JISY01", "J0061+J0065", wCond, "")
                    strSQL += ",J0012 =  " & Refer2("JISY01", "J0081", wCond, "")
                    strSQL += ",J0021 =  " & Refer2("JISY10", "J0082", wCond & " And DIV = 00", "")
                    strSQL += ",J0071 =  " & Refer2("JISY07001C", "J5313", wCond, "")
                    strSQL += ",J0072 =  " & Refer2("JISY07001C", "J5303", wCond, "")
                    strSQL += ",J0081 =  " & Refer2("JISY01", "J0063", wCond, "")
                    strSQL += ",J0082 =  " & Refer2("JISY01", "J0141", wCond, "")
                    strSQL += ",J0061 =  " & Refer2("JISY01", "J0064", wCond, "")
                    strSQL += ",J0062 =  " & Refer2("JISY01", "J0121", wCond, "")
                    strSQL += ",J0091 =  " & Refer2("JISY01", "J0066", wCond, "")
                    strSQL += ",J0092 =  " & Refer2("JISY01", "J0171", wCond, "")
                    strSQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strSQL)
                End While
            End If
            JK44B更 = True
        Catch ex As Exception
            Throw New Exception("JK44B更 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function

End Class
