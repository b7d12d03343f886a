Option Strict On
Option Explicit On


Partial Public Class 報告選択JF
    Inherits System.Web.UI.Page

    '''<summary>
    '''HNM304 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM304 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM305 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM305 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM306 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM306 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM307 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM307 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM308 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM308 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM309 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM309 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM310 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM310 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM311 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM311 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM312 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM312 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM313 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM313 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM314 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM314 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM315 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM315 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM316 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM316 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM317 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM317 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM318 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM318 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM319 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM319 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM320 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM320 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM321 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM321 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM322 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM322 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPD301 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD301 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD302 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD302 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD303 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD303 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD304 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD304 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD305 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD305 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD306 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD306 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD307 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD307 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD308 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD308 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD309 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD309 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD310 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD310 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD311 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD311 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD312 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD312 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD313 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD313 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD314 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD314 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD315 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD315 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD316 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD316 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD317 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD317 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD318 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD318 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD319 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD319 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD320 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD320 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD321 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD321 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPD322 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPD322 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J_FPDV301 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV301 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV302 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV302 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV303 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV303 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV304 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV304 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV305 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV305 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV306 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV306 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV307 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV307 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV308 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV308 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV309 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV309 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV310 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV310 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV311 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV311 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV312 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV312 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV313 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV313 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV314 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV314 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV315 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV315 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV316 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV316 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J_FPDV317 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J_FPDV317 As Global.System.Web.UI.WebControls.TextBox

End Class
