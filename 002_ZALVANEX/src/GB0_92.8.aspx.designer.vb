Option Strict On
Option Explicit On


Partial Public Class GB0画92
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label522 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label522 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label523 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label523 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label529 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label529 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label530 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label530 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label531 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label531 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label532 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label532 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label533 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label533 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label534 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label534 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label541 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label541 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label542 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label542 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label543 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label543 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label544 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label544 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label545 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label545 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label546 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label546 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label554 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label554 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label555 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label555 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label556 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label556 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label557 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label557 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label558 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label558 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label559 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label559 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label566 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label566 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label567 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label567 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label568 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label568 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label569 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label569 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label574 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label574 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label575 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label575 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label576 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label576 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label577 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label577 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label583 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label583 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label584 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label584 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label585 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label585 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label586 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label586 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label590 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label590 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label591 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label591 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label592 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label592 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label593 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label593 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label597 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label597 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label598 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label598 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label599 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label599 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label600 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label600 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label604 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label604 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label605 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label605 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label606 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label606 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label607 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label607 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label608 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label608 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label609 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label609 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label610 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label610 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label611 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label611 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label612 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label612 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label613 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label613 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label614 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label614 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label630 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label630 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label187 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label187 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label188 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label188 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''登録ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''ﾁｪｯｸボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''仕様ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''戻るボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''転記ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 転記ボタン As Global.System.Web.UI.WebControls.Button
End Class
