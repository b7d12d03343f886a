Option Strict On
Option Explicit On


Partial Public Class J070211F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label1638 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1638 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1639 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1639 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分59 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分59 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001059 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001059 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001159 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001159 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001259 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001259 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001359 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001359 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001459 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001459 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001559 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001559 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001759 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001759 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001859 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001859 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001959 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001959 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4140MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4140MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4151MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4151MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1652 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1652 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1653 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1653 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1654 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1654 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1655 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1655 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1656 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1656 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1657 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1657 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1658 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1658 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1659 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1659 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1660 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1660 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分60 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分60 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001060 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001060 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001160 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001160 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001260 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001260 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001360 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001360 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001460 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001460 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001560 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001560 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001760 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001760 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001860 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001860 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001960 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001960 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4150MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4150MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1672 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1672 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1673 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1673 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1674 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1674 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1675 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1675 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1676 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1676 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1677 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1677 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1678 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1678 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1679 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1679 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4501 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4502 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4503 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4504 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4505 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4508 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4509 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Text037 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Text037 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''登録ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''ﾁｪｯｸボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''仕様ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''戻るボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''TCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label453 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label453 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label454 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label454 As Global.System.Web.UI.WebControls.Label
End Class
