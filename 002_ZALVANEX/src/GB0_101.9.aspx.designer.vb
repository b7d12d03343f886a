Option Strict On
Option Explicit On


Partial Public Class GB0画101
    Inherits System.Web.UI.Page

    '''<summary>
    '''Label472 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label472 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label473 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label473 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label474 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label474 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label475 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label475 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label482 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label482 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label483 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label483 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label484 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label484 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label485 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label485 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label486 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label486 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label487 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label487 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label491 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label491 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label492 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label492 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label493 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label493 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label494 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label494 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label495 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label495 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label496 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label496 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label497 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label497 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label498 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label498 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label499 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label499 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label500 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label500 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label501 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label501 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label507 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label507 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label510 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label510 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label511 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label511 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label512 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label512 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label513 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label513 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label514 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label514 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label515 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label515 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label524 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label524 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label525 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label525 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label526 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label526 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label527 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label527 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label528 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label528 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label529 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label529 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label530 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label530 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label531 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label531 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label537 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label537 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label540 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label540 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label541 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label541 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label542 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label542 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label543 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label543 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label544 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label544 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label545 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label545 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label553 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label553 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label554 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label554 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label555 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label555 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label556 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label556 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label557 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label557 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label558 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label558 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label564 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label564 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label565 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label565 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label566 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label566 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label567 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label567 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label568 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label568 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label569 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label569 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label577 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label577 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label578 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label578 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label579 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label579 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label580 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label580 As Global.System.Web.UI.WebControls.Label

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
    '''Label601 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label601 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label602 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label602 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label603 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label603 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label604 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label604 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label605 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label605 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label606 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label606 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label607 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label607 As Global.System.Web.UI.WebControls.Label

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

End Class
