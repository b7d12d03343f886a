Option Strict On
Option Explicit On


Partial Public Class J07013F画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J001206 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001206 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001306 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001306 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001406 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001406 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001506 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001506 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001606 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001606 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001706 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001706 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001806 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001806 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001906 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001906 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1060MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1060MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000106 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1071MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1071MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label255 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label255 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label256 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label256 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label257 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label257 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label258 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label258 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label260 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label260 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label261 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label261 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label262 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label262 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label263 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label263 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label264 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label264 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label265 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label265 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001007 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001007 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001207 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001307 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001307 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001407 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001407 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001507 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001507 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001607 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001607 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001707 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001707 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001807 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001807 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001907 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001907 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1070MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1070MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1081MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1081MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label280 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label280 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label281 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label281 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label282 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label282 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label283 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label283 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label285 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label285 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label286 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label286 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label287 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label287 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label288 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label288 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label289 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label289 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label290 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label290 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001008 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001008 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001208 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001308 コントロールです。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルへ移動します。
    '''</remarks>
    Protected WithEvents J001308 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001408 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001408 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001508 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001608 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001608 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001708 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001708 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001808 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001808 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001908 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001908 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1080MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1080MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1091MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1091MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label305 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label305 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label306 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label306 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label307 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label307 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label308 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label308 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label310 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label310 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label311 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label311 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label312 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label312 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label313 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label313 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label314 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label314 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label315 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label315 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001009 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001009 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001309 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001309 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001409 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001409 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001509 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001609 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001609 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001709 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001709 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001809 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001809 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001909 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001909 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1090MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1090MK As Global.System.Web.UI.WebControls.Label

End Class
