Option Strict On
Option Explicit On


Partial Public Class JT022画63
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''form1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ButtonDefault コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Label2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''DIV コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents DIV As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''年月範囲1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 年月範囲1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''NENDO コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''STUKI コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents STUKI As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label5 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ETUKI コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents ETUKI As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label8 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label9 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label13 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label14 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label15 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label16 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label17 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label18 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J181 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J181 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J182 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J182 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J183 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J183 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label23 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label24 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label25 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label26 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label27 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J191 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J191 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J192 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J192 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J193 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J193 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label31 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label32 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label33 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label34 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J202 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J203 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label38 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label39 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label40 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label41 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J212 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J213 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label45 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label46 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label47 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label48 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J221 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J221 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J222 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J222 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J223 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J223 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label52 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label53 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J231MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J231MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J233MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J233MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label56 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label57 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label58 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label59 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J231 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J231 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J232 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J232 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J233 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J233 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label63 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label64 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label65 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label66 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label67 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label68 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label69 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label70 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J241 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J241 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J242 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J242 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J243 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J243 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J251MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J251MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J253MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J253MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label76 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label76 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label77 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label77 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label78 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label78 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label79 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label79 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J251 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J251 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J252 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J252 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J253 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J253 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label83 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label83 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''エラー数 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents エラー数 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label84 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label84 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label85 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label85 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label86 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label86 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label87 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label87 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label88 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label88 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label89 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label89 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label90 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label90 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label91 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label91 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label92 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label92 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label93 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label93 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2091 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2091 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2092 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2092 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2093 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2093 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label98 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label98 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label99 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label99 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label100 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label100 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label101 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label102 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2103 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label106 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label106 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label107 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label108 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label109 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label113 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label114 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label114 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label115 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label116 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label116 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2121 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2123 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label120 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label120 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label121 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label121 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label122 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label123 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label123 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2131 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2131 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2132 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2132 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2133 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label127 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label127 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label128 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label128 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2141MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2141MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2143MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2143MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label136 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label136 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label137 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label137 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label140 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label140 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label145 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label145 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2141 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2142 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2143 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label149 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label149 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label150 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label150 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label151 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label151 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label152 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label152 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label153 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label153 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label154 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label154 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label155 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label155 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label156 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label156 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2151 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2151 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2152 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2152 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2153 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2153 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2161MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2161MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2163MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2163MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label162 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label162 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label163 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label163 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label164 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label164 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label165 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label165 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2161 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2161 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2162 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2162 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2163 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2163 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label169 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label169 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label170 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label170 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label171 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label171 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label172 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label172 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label173 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label173 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label174 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label174 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label175 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label175 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label176 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label176 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label177 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label177 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label178 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label178 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label179 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label179 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J761 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J761 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J762 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J762 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J763 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J763 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label183 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label183 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label184 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label184 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label185 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label185 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label186 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label186 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label187 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label187 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J771 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J771 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J772 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J772 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J773 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J773 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label191 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label191 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label192 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label192 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label193 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label193 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label194 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label194 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J781 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J781 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J782 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J782 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J783 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J783 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label198 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label198 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label199 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label199 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label200 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label200 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label201 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J791 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J791 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J792 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J792 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J793 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J793 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label205 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label205 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label206 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label206 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label207 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label207 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label208 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label208 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J801 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J801 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J802 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J802 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J803 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J803 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label212 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label212 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label213 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label213 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J811MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J811MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J813MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J813MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label216 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label216 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label217 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label217 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label218 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label218 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label219 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label219 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J811 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J811 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J812 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J812 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J813 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J813 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label223 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label223 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label224 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label224 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label225 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label225 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label226 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label226 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label227 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label227 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label228 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label228 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label229 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label229 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label230 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label230 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J821 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J821 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J822 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J822 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J823 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J823 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J831MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J831MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J833MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J833MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label236 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label236 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label237 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label237 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label238 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label238 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label239 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label239 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J831 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J831 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J832 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J832 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J833 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J833 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label243 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label243 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label244 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label244 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label245 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label245 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label246 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label246 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label247 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label247 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label248 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label248 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label249 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label249 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label250 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label250 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label251 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label251 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label252 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label252 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label253 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label253 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3091 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3091 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3092 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3092 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3093 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3093 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label257 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label257 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label258 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label258 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label259 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label259 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label260 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label260 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label261 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label261 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3103 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label265 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label265 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label266 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label266 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label267 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label267 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label268 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label268 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label272 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label272 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label273 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label273 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label274 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label274 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label275 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label275 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3121 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3123 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label279 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label279 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label280 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label280 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label281 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label281 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label282 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label282 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3131 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3131 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3132 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3132 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3133 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label286 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label286 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label287 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label287 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3141MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3141MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3143MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3143MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label290 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label290 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label291 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label291 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label292 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label292 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label293 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label293 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3141 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3142 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3143 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label297 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label297 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label298 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label298 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label299 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label299 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label300 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label300 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label301 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label301 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label302 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label302 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label303 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label303 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label304 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label304 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3151 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3151 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3152 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3152 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3153 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3153 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3161MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3161MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3163MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3163MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label310 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label310 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label311 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label311 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label312 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label312 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label313 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label313 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3161 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3161 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3162 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3162 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3163 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3163 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label317 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label317 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label318 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label318 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label319 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label319 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label320 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label320 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label321 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label321 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label322 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label322 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1091 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1091 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1092 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1092 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1093 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1093 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label405 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label405 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label406 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label406 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label407 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label407 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label408 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label408 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label409 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label409 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1103 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label413 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label413 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label414 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label414 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label415 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label415 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label416 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label416 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label420 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label420 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label421 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label421 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label422 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label422 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label423 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label423 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1121 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1123 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label427 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label427 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label428 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label428 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label429 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label429 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label430 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label430 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1131 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1131 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1132 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1132 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1133 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label434 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label434 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label435 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label435 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1141MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1141MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1143MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1143MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label438 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label438 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label439 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label439 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label440 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label440 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label441 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label441 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1141 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1142 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1143 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label445 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label445 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label446 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label446 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label447 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label447 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label448 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label448 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label449 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label449 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label450 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label450 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label451 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label451 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label452 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label452 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1151 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1151 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1152 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1152 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1153 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1153 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1161MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1161MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1163MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1163MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label458 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label458 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label459 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label459 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label460 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label460 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label461 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label461 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1161 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1161 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1162 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1162 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1163 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1163 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label465 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label465 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label466 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label466 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label467 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label467 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label468 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label468 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label469 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label469 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label470 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label470 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label471 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label471 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label472 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label472 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label473 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label473 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label474 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label474 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label475 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label475 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J921 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J921 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J922 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J922 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J923 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J923 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label479 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label479 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label480 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label480 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label481 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label481 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label482 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label482 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label483 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label483 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J931 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J931 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J932 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J932 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J933 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J933 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label487 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label487 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label488 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label488 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label489 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label489 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label490 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label490 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J941 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J941 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J942 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J942 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J943 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J943 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label494 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label494 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label495 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label495 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label496 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label496 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label497 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label497 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J951 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J951 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J952 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J952 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J953 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J953 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label501 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label501 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label502 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label502 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label503 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label503 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label504 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label504 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J961 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J961 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J962 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J962 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J963 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J963 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label508 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label508 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label509 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label509 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J971MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J971MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J973MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J973MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label512 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label512 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label513 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label513 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label514 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label514 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label515 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label515 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J971 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J971 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J972 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J972 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J973 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J973 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label519 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label519 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label520 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label520 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label521 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label521 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label522 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label522 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label523 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label523 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label524 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label524 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label525 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label525 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label526 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label526 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J981 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J981 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J982 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J982 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J983 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J983 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J991MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J991MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J993MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J993MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label532 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label532 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label533 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label533 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label534 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label534 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label535 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label535 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J991 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J991 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J992 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J992 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J993 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J993 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Text001 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Text001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''登録ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''ﾁｪｯｸボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''仕様ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''戻るボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''エラー表示 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents エラー表示 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label143 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label143 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label144 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label144 As Global.System.Web.UI.WebControls.Label

    Private guserid As String
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Private gﾈﾝｹﾞﾂ As Date
    Private gﾈﾝﾄﾞ As Date
    Private gdiv As Integer
    Private gmenu As String
    Private gikbn1 As Integer
    Private gikbn2 As Integer
    Private gikbn3 As Integer
    Private gskbn1 As String
    Private gskbn2 As String
    Private gskbn3 As String
    Private gchkkey As String
End Class
