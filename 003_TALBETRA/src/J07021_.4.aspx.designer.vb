Partial Public Class J07021画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J0169 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0169 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0171MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0171MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0172MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0172MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0173MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0173MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0177MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0177MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label483 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label483 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label484 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label484 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label485 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label485 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label486 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label486 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label487 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label487 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label488 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label488 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label489 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label489 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label490 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label490 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label491 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label491 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label492 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label492 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label493 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label493 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label494 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label494 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label495 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label495 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label496 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label496 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label497 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label497 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label498 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label498 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label499 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label499 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0171 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0171 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0172 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0172 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0173 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0173 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0175 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0175 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0176 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0176 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0177 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0177 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0178 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0178 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0179 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0179 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label510 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label510 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label511 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label511 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label512 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label512 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label513 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label513 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label514 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label514 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label515 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label515 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0181 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0181 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0182 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0182 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label518 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label518 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label519 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label519 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label520 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label520 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label521 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label521 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0191MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0191MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0192MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0192MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label524 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label524 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label525 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label525 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label526 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label526 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0191 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0191 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0192 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0192 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0193 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents J0193 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label530 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label530 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label531 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label531 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label532 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label532 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''登録ボタン コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''ﾁｪｯｸボタン コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''仕様ボタン コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''戻るボタン コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''TCD コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TNM コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HCD コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HNM コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label357 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label357 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label358 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたコード
    '''</remarks>
    Protected WithEvents Label358 As Global.System.Web.UI.WebControls.Label
End Class
