Option Strict On
Option Explicit On


Partial Public Class J070211F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label1407 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1407 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1408 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1408 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分48 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分48 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001048 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001048 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001148 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001148 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001248 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001248 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001348 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001348 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001448 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001448 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001548 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001548 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001748 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001748 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001848 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001848 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001948 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001948 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4030MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4030MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4041MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4041MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1421 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1421 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1422 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1422 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1423 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1423 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1424 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1424 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1425 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1425 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1426 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1426 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1427 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1427 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1428 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1428 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1429 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1429 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分49 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分49 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001049 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001049 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001149 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001149 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001249 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001249 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001349 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001349 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001449 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001449 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001549 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001549 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001749 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001749 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001849 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001849 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001949 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001949 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4040MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4040MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4051MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4051MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1442 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1442 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1443 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1443 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1444 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1444 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1445 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1445 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1446 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1446 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1447 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1447 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1448 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1448 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1449 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1449 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1450 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1450 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分50 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分50 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001050 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001050 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001150 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001150 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001250 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001250 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001350 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001350 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001450 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001450 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001550 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001550 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001750 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001750 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001850 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001850 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001950 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001950 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4050MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4050MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4061MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4061MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1463 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1463 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1464 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1464 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1465 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1465 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1466 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1466 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1467 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1467 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1468 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1468 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1469 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1469 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1470 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1470 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1471 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1471 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分51 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分51 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001051 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001051 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001151 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001151 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001251 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001251 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001351 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001351 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001451 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001451 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001551 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001551 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001751 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001751 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001851 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001851 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001951 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001951 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4060MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4060MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4071MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4071MK As Global.System.Web.UI.WebControls.Label

End Class
