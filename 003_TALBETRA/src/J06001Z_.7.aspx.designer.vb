Partial Public Class J06001Z画
    Inherits System.Web.UI.Page

    '''<summary>
    '''Label551 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label551 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分12 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J204012 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204012 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204212 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204712 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204712 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204812 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204812 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204412 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204412 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204512 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204512 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2162MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2162MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2167MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2167MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2168MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2168MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label563 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label563 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label564 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label564 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label565 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label565 As Global.System.Web.UI.WebControls.Label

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
    '''割合区分13 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分13 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J204013 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204013 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204213 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204713 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204713 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204813 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204813 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204413 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204413 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204513 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204513 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2172MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2172MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2177MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2177MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2178MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2178MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label581 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label581 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label582 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label582 As Global.System.Web.UI.WebControls.Label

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
    '''Label587 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label587 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分14 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分14 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J204014 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204014 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204114 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204214 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204214 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204714 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204714 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204814 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204814 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204414 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204414 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204514 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204514 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2182MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2182MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2187MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2187MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2188MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2188MK As Global.System.Web.UI.WebControls.Label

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
    '''Label601 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label601 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label602 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label602 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label603 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label603 As Global.System.Web.UI.WebControls.Label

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
    '''割合区分15 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分15 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J204015 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204015 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204215 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204715 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204715 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204815 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204815 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204415 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204415 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204515 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204515 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label614 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label614 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label615 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label615 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label616 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label616 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label617 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label617 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label618 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label618 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label619 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label619 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label620 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label620 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label621 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label621 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label622 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label622 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label623 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label623 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2202 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2207 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2208 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2205 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2205 As Global.System.Web.UI.WebControls.TextBox

End Class
