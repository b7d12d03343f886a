Option Strict On
Option Explicit On


Partial Public Class J07013F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''J001317  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001317 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001417  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001417 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001517  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001517 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001617  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001617 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001717  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001717 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001817  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001817 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001917  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001917 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2020MK  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2020MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2031MK  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2031MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label593  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label593 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label594  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label594 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label595  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label595 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label596  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label596 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label598  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label598 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label599  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label599 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label600  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label600 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label601  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label601 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label602  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label602 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label603  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label603 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000117  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000117 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001018  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001018 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001118  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001218  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001218 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001318  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001318 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001418  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001418 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001518  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001518 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001618  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001618 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001718  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001718 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001818  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001818 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001918  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001918 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2030MK  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2030MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2041MK  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2041MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label618  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label618 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label619  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label619 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label620  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label620 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label621  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label621 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label623  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label623 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label624  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label624 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label625  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label625 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label626  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label626 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label627  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label627 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label628  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label628 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001019  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001019 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001119  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001219  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001219 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001319  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001319 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001419  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001419 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001519  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001519 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001619  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001619 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001719  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001719 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001819  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001819 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001919  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001919 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000118  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2040MK  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2040MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2051MK  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2051MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label643  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label643 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label644  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label644 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label645  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label645 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label646  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label646 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label648  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label648 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label649  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label649 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label650  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label650 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label651  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label651 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label652  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label652 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label653  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label653 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001020  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001020 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001120  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001120 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001220  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001220 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001320  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001320 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001420  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001420 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001520  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001520 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001620  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001620 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001720  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001720 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001820  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001820 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001920  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001920 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2050MK  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2050MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000119  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2061MK  コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2061MK As Global.System.Web.UI.WebControls.Label

End Class
