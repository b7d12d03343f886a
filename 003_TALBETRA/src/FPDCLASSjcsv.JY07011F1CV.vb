Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' 様式７－１（１）附表 csv（印刷準備で作成した JISYFINP1～4 と JISY08F122 から出力）
    ''' </summary>
    Public Function JY07011F1CV(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Return 附表F1CV出力("JY07011F1CV", pPATH, "JISY08F122", Nothing)
    End Function

End Class
