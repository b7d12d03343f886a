Option Strict On
Option Explicit On


Partial Public Class JT022画61

    '''<summary>
    '''form1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ButtonDefault コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Label2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''DIV コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents DIV As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''年月範囲1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 年月範囲1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''NENDO コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''STUKI コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents STUKI As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ETUKI コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents ETUKI As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label5 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label7 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label11 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label13 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label14 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label16 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J11MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J11MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label18 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J12MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J12MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label20 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label21 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J14MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J14MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label23 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label24 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label25 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label26 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label27 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label28 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label29 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J011 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J011 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J012 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J012 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J013 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J013 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J014 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J014 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J017 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J017 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J301MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J301MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J302MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J302MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label37 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label38 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label39 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label40 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label41 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label42 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label42 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J301 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J301 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J302 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J302 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J303 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J303 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J307 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J307 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label48 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label49 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label50 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label51 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label52 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label53 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J021 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J021 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J023 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J023 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J024 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J024 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J027 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J027 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label58 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label59 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label60 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label61 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label62 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label63 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J031 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J031 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J032 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J032 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J033 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J033 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J034 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J034 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J037 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J037 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label69 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label70 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label71 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label72 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label73 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label74 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1261 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1261 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1262 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1262 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1263 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1263 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1264 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1264 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1267 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1267 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label80 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label80 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label81 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label81 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label82 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label82 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label83 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label83 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label84 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label84 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label85 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label85 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label86 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label86 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1271 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1271 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1272 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1272 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1273 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1273 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1274 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1274 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1277 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1277 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label92 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label92 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label93 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label93 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label94 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label94 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label95 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label95 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label96 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label96 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label97 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label97 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label98 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label98 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1281 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1281 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1282 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1282 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1283 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1283 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1284 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1284 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1287 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1287 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label104 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label104 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label105 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label105 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label106 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label106 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label107 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label108 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label109 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1291 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1291 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1292 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1292 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1293 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1293 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1294 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1294 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1297 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1297 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label115 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label116 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label116 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label117 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label117 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label118 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label118 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label119 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label119 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label120 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label120 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J041 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J041 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J042 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J042 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J043 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J043 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J044 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J044 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J047 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J047 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''エラー数 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents エラー数 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label126 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label126 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label127 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label127 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label128 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label128 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label129 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label129 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label130 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label130 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label131 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label131 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J051 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J051 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J052 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J052 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J053 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J053 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J054 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J054 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J057 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J057 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label137 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label137 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label138 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label138 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label139 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label139 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label140 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label140 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label141 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label141 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label142 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label142 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J071 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J071 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J072 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J072 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J073 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J073 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J074 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J074 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J077 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J077 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label149 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label149 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label150 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label150 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label151 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label151 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label152 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label152 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label153 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label153 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label154 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label154 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J081 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J081 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J082 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J082 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J083 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J083 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J084 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J084 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J087 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J087 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label160 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label160 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label161 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label161 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label162 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label162 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label163 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label163 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label164 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label164 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label165 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label165 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2001MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2001MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2002MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2002MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2004MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2004MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label169 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label169 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label170 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label170 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label171 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label171 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label172 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label172 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label173 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label173 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label174 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label174 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label175 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label175 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label176 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label176 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label177 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label177 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label178 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label178 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label179 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label179 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2001 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2002 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2002 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2003 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2003 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2004 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2004 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2007 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2007 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2011MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2012MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2012MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label196 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label196 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label197 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label197 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label198 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label198 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label200 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label200 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label202 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label202 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label203 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label203 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2011 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2011 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2012 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2012 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2013 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2013 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2014 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2014 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2017 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2017 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label209 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label210 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label211 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label212 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label212 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label213 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label213 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label214 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label214 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2021 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2021 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2023 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2023 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2024 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2024 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2027 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2027 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label219 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label219 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label220 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label220 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label221 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label221 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label222 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label222 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label223 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label223 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label224 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label224 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label225 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label225 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2051 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2051 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2052 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2052 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2053 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2053 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2054 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2054 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2057 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2057 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label231 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label231 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label232 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label232 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label233 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label233 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label234 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label234 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label235 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label235 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label236 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label236 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2071 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2071 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2072 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2072 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2073 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2073 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2074 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2074 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2077 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2077 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label242 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label242 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label243 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label243 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J387 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J387 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label324 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label324 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label325 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label325 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label326 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label326 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label327 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label327 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label328 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label328 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label329 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label329 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J391 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J391 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J392 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J392 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J393 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J393 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J394 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J394 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J397 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J397 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label335 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label335 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label336 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label336 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label337 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label337 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label338 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label338 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label339 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label339 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label340 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label340 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3001MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3001MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3002MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3002MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3004MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3004MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label344 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label344 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label345 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label345 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label346 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label346 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label347 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label347 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label348 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label348 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label349 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label349 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label350 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label350 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label351 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label351 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label352 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label352 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label353 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label353 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label354 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label354 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3001 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3002 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3002 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3003 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3003 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3004 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3004 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3007 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3007 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3011MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3012MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3012MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label362 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label362 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label363 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label363 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label364 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label364 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label365 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label365 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label366 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label366 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label367 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label367 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3011 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3011 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3012 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3012 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3013 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3013 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3014 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3014 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3017 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3017 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label373 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label373 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label374 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label374 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label375 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label375 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label376 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label376 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label377 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label377 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label378 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label378 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3021 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3021 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3023 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3023 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3024 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3024 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3027 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3027 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label383 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label383 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label384 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label384 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label385 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label385 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label386 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label386 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label387 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label387 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label388 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label388 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label389 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label389 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3051 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3051 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3052 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3052 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3053 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3053 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3054 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3054 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3057 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3057 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label395 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label395 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label396 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label396 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label397 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label397 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label398 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label398 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label399 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label399 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label400 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label400 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3071 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3071 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3072 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3072 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3073 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3073 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3074 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3074 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3077 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3077 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label406 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label406 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label407 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label407 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label408 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label408 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label409 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label409 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label410 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label410 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label411 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label411 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3081 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3081 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3082 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3082 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3083 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3083 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3084 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3084 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3087 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3087 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label417 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label417 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label418 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label418 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label419 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label419 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label420 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label420 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label421 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label421 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label422 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label422 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J401MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J401MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J402MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J402MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J404MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J404MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label426 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label426 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label427 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label427 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label428 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label428 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label429 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label429 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label430 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label430 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label431 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label431 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label432 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label432 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label433 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label433 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label434 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label434 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label435 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label435 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label436 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label436 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J401 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J401 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J402 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J402 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J403 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J403 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J404 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J407 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J407 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J411MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J411MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J412MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J412MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label444 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label444 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label445 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label445 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label446 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label446 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label447 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label447 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label448 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label448 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label449 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label449 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J411 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J411 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J412 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J412 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J413 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J413 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J414 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J414 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J417 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J417 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label455 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label455 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label456 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label456 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label457 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label457 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label458 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label458 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label459 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label459 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label460 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label460 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J421 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J421 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J423 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J423 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J424 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J424 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J427 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J427 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label465 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label465 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label466 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label466 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label467 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label467 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label468 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label468 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label469 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label469 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label470 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label470 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label471 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label471 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J451 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J451 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J452 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J452 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J453 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J453 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J454 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J454 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J457 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J457 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label477 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label477 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label478 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label478 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1054 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1054 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1057 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1057 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label559 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label559 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label560 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label560 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label561 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label561 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label562 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label562 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label563 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label563 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label564 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label564 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1071 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1071 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1072 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1072 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1073 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1073 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1074 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1074 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1077 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1077 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label570 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label570 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label571 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label571 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label572 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label572 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label573 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label573 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label574 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label574 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label575 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label575 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1081 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1081 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1082 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1082 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1083 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1083 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1084 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1084 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1087 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1087 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label581 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label581 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label582 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label582 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label583 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label583 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label584 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label584 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label585 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label585 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label586 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label586 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J491MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J491MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J492MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J492MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J494MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J494MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label590 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label590 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label591 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label591 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label592 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label592 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label593 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label593 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label594 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label594 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label595 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label595 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label596 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label596 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label597 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label597 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label598 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label598 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label599 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label599 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label600 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label600 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J491 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J491 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J492 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J492 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J493 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J493 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J494 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J494 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J497 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J497 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J501MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J501MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J502MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J502MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label608 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label608 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label609 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label609 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label610 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label610 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label611 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label611 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label612 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label612 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label613 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label613 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J501 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J502 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J503 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J504 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J507 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J507 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label619 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label619 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label620 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label620 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label621 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label621 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label622 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label622 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label623 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label623 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label624 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label624 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J511 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J511 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J513 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J513 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J514 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J514 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J517 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J517 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label629 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label629 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label630 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label630 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label631 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label631 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label632 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label632 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label633 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label633 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label634 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label634 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label635 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label635 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J541 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J541 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J542 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J542 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J543 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J543 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J544 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J544 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J547 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J547 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label641 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label641 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label642 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label642 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label643 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label643 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label644 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label644 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label645 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label645 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label646 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label646 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J561 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J561 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J562 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J562 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J563 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J563 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J564 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J564 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J567 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J567 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label652 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label652 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label653 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label653 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label654 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label654 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label655 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label655 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label656 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label656 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label657 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label657 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J571 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J571 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J572 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J572 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J573 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J573 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J574 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J574 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J577 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J577 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Text001 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Text001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''登録ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''ﾁｪｯｸボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''仕様ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''戻るボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''エラー表示 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents エラー表示 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label199 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label199 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label201 As Global.System.Web.UI.WebControls.Label
End Class
