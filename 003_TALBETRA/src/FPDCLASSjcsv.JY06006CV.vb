' Writes the form 6(6) CSV through 様式6CV出力 with the B tables; pDIV -1 makes the writer add no DIV
' condition to the query.
Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' 様式６（６） csv（JISY07001B・JISY07002B）
    ''' g選択 0 = 指定保険者、1 = 選択した保険者（保険者マスタ.SEL = 1）
    ''' </summary>
    Public Function JY06006CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Return 様式6CV出力("JY06006CV", g選択, pPATH, pﾈﾝﾄﾞ, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "JISY07001B", "JISY07002B", -1)
    End Function

End Class
