' Writes the form 6(3) CSV by passing the JISY07001/JISY07002 pair to 様式6CV出力 with pDIV 2, so both
' tables are filtered on DIV = 2.
Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' 様式６（３） csv（JISY07001・JISY07002（DIV = 02））
    ''' g選択 0 = 指定保険者、1 = 選択した保険者（保険者マスタ.SEL = 1）
    ''' </summary>
    Public Function JY06003CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Return 様式6CV出力("JY06003CV", g選択, pPATH, pﾈﾝﾄﾞ, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "JISY07001", "JISY07002", 2)
    End Function

End Class
