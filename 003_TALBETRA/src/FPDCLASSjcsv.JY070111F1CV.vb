Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' 様式７－１（１－１）附表 csv（印刷準備で作成した JISYFINP1～4 と JISY08KF712 から出力）
    ''' </summary>
    ' g区分（KBN）の附表だけを出力する
    Public Function JY070111F1CV(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal g区分 As String) As Boolean
        Return 附表F1CV出力("JY070111F1CV", pPATH, "JISY08KF712", If(g区分, ""))
    End Function

End Class
