Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' 様式７－２（１）附表続紙 csv（印刷準備で作成した JISYFINP1～4 と JISY08F22F から出力）
    ''' </summary>
    Public Function JY07021FZ1CV(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Return 附表F1CV出力("JY07021FZ1CV", pPATH, "JISY08F22F", Nothing)
    End Function

End Class
