Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' 様式７－１（１）附表続紙 csv（印刷準備で作成した JISYFINP1～4 と JISY08F122Z から出力）
    ''' </summary>
    Public Function JY07011FZ1CV(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Return 附表F1CV出力("JY07011FZ1CV", pPATH, "JISY08F122Z", Nothing)
    End Function

End Class
