''' <summary>
''' 集計保険者（JMENU3）：報告選択JF の画面で、県の集計（ClsSumm）に入れる保険者（報告マスタ.J_ADD = 1）を選ぶ。
''' 実行・中断とも呼んだメニュー（Param.gmenu）へ戻る。
''' </summary>
Public Class 報告選択JS
    Inherits 報告選択JF

    Protected Overrides ReadOnly Property 選択列 As String
        Get
            Return "J_ADD"
        End Get
    End Property

    ''' <summary>
    ''' 結果 is ignored. A missing Param in the session makes the CType on the next line throw.
    ''' </summary>
    Protected Overrides Sub 戻る(結果 As String)
        Response.Redirect(CType(Session("Param"), ClsCommon.Param_Struct).gmenu)
    End Sub

End Class
