''' <summary>
''' ClsCommon の機能を、インスタンスなしで呼ぶクラス（ClsKousing）のための共通関数。
''' </summary>
Public Module modCommon

    ''' <summary>ClsCommon.Refer2 と同じ（先頭行の値を Decimal で、行がなければ 0）</summary>
    Public Function Refer2(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As Decimal
        Return New ClsCommon().Refer2(pTable, pItem, pCond, pDsn)
    End Function

End Module
