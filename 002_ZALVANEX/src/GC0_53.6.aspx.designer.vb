Option Strict On
Option Explicit On


Partial Public Class GC0画53
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''C502MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C502MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''C503MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C503MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label406 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label406 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label407 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label407 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label408 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label408 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label409 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label409 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''C501 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C502 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C503 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label413 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label413 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label414 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label414 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label415 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label415 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label416 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label416 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''C504MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C504MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''C505MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C505MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label419 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label419 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label420 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label420 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label421 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label421 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label422 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label422 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''C504 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C505 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C506 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C506 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C507MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C507MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''C508MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C508MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''C509MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C509MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label429 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label429 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label430 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label430 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label431 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label431 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label432 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label432 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''C507 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C507 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C508 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C509 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents C509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''MSG301 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents MSG301 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''MSG302 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents MSG302 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label438 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label438 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''MSG303 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents MSG303 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''登録ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''ﾁｪｯｸボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''仕様ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''戻るボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''エラー表示 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents エラー表示 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label152 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label152 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label153 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールド宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label153 As Global.System.Web.UI.WebControls.Label
End Class
