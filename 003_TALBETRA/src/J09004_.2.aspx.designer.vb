Option Strict On
Option Explicit On


Partial Public Class J09004画

    '''<summary>
    '''form1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents ButtonDefault As System.Web.UI.WebControls.Button
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label
    Protected WithEvents NENDO As System.Web.UI.WebControls.Label
    Protected WithEvents 見出し As System.Web.UI.WebControls.Label
    Protected WithEvents Label11 As System.Web.UI.WebControls.Label
    Protected WithEvents Label_年度１ As System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As System.Web.UI.WebControls.Label
    Protected WithEvents Label7 As System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As System.Web.UI.WebControls.Label
    Protected WithEvents Label10 As System.Web.UI.WebControls.Label
    Protected WithEvents Label12 As System.Web.UI.WebControls.Label
    Protected WithEvents Label13 As System.Web.UI.WebControls.Label
    Protected WithEvents Label14 As System.Web.UI.WebControls.Label
    Protected WithEvents J0211MK As System.Web.UI.WebControls.Label
    Protected WithEvents Label16 As System.Web.UI.WebControls.Label
    Protected WithEvents Label17 As System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As System.Web.UI.WebControls.Label
    Protected WithEvents J0211 As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label20 As System.Web.UI.WebControls.Label
    Protected WithEvents Label21 As System.Web.UI.WebControls.Label
    Protected WithEvents J0221MK As System.Web.UI.WebControls.Label
    Protected WithEvents Label23 As System.Web.UI.WebControls.Label
    Protected WithEvents Label24 As System.Web.UI.WebControls.Label
    Protected WithEvents J0221 As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label26 As System.Web.UI.WebControls.Label
    Protected WithEvents Label27 As System.Web.UI.WebControls.Label
    Protected WithEvents J0232MK As System.Web.UI.WebControls.Label
    Protected WithEvents J0233MK As System.Web.UI.WebControls.Label
    Protected WithEvents Label30 As System.Web.UI.WebControls.Label
    Protected WithEvents Label31 As System.Web.UI.WebControls.Label
    Protected WithEvents Label32 As System.Web.UI.WebControls.Label
    Protected WithEvents Label33 As System.Web.UI.WebControls.Label
    Protected WithEvents J0231 As System.Web.UI.WebControls.TextBox
    Protected WithEvents J0232 As System.Web.UI.WebControls.TextBox
    Protected WithEvents J0233 As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label37 As System.Web.UI.WebControls.Label
    Protected WithEvents Label38 As System.Web.UI.WebControls.Label
    Protected WithEvents Label39 As System.Web.UI.WebControls.Label
    Protected WithEvents Label40 As System.Web.UI.WebControls.Label
    Protected WithEvents Label41 As System.Web.UI.WebControls.Label
    Protected WithEvents Label42 As System.Web.UI.WebControls.Label
    Protected WithEvents Label43 As System.Web.UI.WebControls.Label
    Protected WithEvents J0311MK As System.Web.UI.WebControls.Label
    Protected WithEvents Label45 As System.Web.UI.WebControls.Label
    Protected WithEvents Label46 As System.Web.UI.WebControls.Label
    Protected WithEvents J0311 As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label48 As System.Web.UI.WebControls.Label
    Protected WithEvents Label49 As System.Web.UI.WebControls.Label
    Protected WithEvents Label50 As System.Web.UI.WebControls.Label
    Protected WithEvents J0321MK As System.Web.UI.WebControls.Label
    Protected WithEvents Label52 As System.Web.UI.WebControls.Label
    Protected WithEvents Label53 As System.Web.UI.WebControls.Label
    Protected WithEvents J0321 As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label55 As System.Web.UI.WebControls.Label
    Protected WithEvents Label56 As System.Web.UI.WebControls.Label
    Protected WithEvents J0332MK As System.Web.UI.WebControls.Label
    Protected WithEvents J0333MK As System.Web.UI.WebControls.Label
    Protected WithEvents Label59 As System.Web.UI.WebControls.Label
    Protected WithEvents Label60 As System.Web.UI.WebControls.Label
    Protected WithEvents Label61 As System.Web.UI.WebControls.Label
    Protected WithEvents Label62 As System.Web.UI.WebControls.Label
    Protected WithEvents J0331 As System.Web.UI.WebControls.TextBox
    Protected WithEvents J0332 As System.Web.UI.WebControls.TextBox
    Protected WithEvents J0333 As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label66 As System.Web.UI.WebControls.Label
    Protected WithEvents Label67 As System.Web.UI.WebControls.Label
    Protected WithEvents Label68 As System.Web.UI.WebControls.Label
    Protected WithEvents Label69 As System.Web.UI.WebControls.Label
    Protected WithEvents Label70 As System.Web.UI.WebControls.Label
    Protected WithEvents Label71 As System.Web.UI.WebControls.Label
    Protected WithEvents Label72 As System.Web.UI.WebControls.Label
    Protected WithEvents Label73 As System.Web.UI.WebControls.Label
    Protected WithEvents Label74 As System.Web.UI.WebControls.Label
    Protected WithEvents J0511MK As System.Web.UI.WebControls.Label
    Protected WithEvents Label76 As System.Web.UI.WebControls.Label
    Protected WithEvents Label77 As System.Web.UI.WebControls.Label
    Protected WithEvents J0511 As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label79 As System.Web.UI.WebControls.Label
    Protected WithEvents Label80 As System.Web.UI.WebControls.Label
    Protected WithEvents Label81 As System.Web.UI.WebControls.Label
    Protected WithEvents J0521MK As System.Web.UI.WebControls.Label
    Protected WithEvents Label83 As System.Web.UI.WebControls.Label
    Protected WithEvents Label84 As System.Web.UI.WebControls.Label
    Protected WithEvents J0521 As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label86 As System.Web.UI.WebControls.Label
    Protected WithEvents Label87 As System.Web.UI.WebControls.Label
    Protected WithEvents Label88 As System.Web.UI.WebControls.Label
    Protected WithEvents Label89 As System.Web.UI.WebControls.Label
    Protected WithEvents Label90 As System.Web.UI.WebControls.Label
    Protected WithEvents Label91 As System.Web.UI.WebControls.Label
    Protected WithEvents J0531 As System.Web.UI.WebControls.TextBox
    Protected WithEvents J0532 As System.Web.UI.WebControls.TextBox
    Protected WithEvents J0533 As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label95 As System.Web.UI.WebControls.Label
    Protected WithEvents Label96 As System.Web.UI.WebControls.Label
    Protected WithEvents Label97 As System.Web.UI.WebControls.Label
    Protected WithEvents Label98 As System.Web.UI.WebControls.Label
    Protected WithEvents Label99 As System.Web.UI.WebControls.Label
    Protected WithEvents 登録ボタン As System.Web.UI.WebControls.Button
    Protected WithEvents ﾁｪｯｸボタン As System.Web.UI.WebControls.Button
    Protected WithEvents 仕様ボタン As System.Web.UI.WebControls.Button
    Protected WithEvents 戻るボタン As System.Web.UI.WebControls.Button
    Protected WithEvents TCD As System.Web.UI.WebControls.Label
    Protected WithEvents TNM As System.Web.UI.WebControls.Label
    Protected WithEvents HCD As System.Web.UI.WebControls.Label
    Protected WithEvents HNM As System.Web.UI.WebControls.Label
    Protected WithEvents Label110 As System.Web.UI.WebControls.Label
    Protected WithEvents Label111 As System.Web.UI.WebControls.Label
End Class
