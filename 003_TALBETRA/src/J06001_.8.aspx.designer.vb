Partial Public Class J06001画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J204709 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204709 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204809 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204809 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204409 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204409 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204509 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2132MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2132MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2137MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2137MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2138MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2138MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label563 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label563 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label564 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label564 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label565 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label565 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label566 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label566 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label567 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label567 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label568 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label568 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label569 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label569 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J200111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J200111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''割合区分10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分10 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J204010 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204010 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204710 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204710 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204810 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204810 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204410 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204410 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204510 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204510 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2142MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2142MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2147MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2147MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2148MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2148MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label582 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label582 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label583 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label583 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label584 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label584 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label585 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label585 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label586 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label586 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label587 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label587 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label588 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label588 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J200112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J200112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''割合区分11 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分11 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J204011 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204011 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204711 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204711 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204811 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204811 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204411 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204411 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204511 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204511 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2152MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2152MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2157MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2157MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2158MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2158MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label601 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label601 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label602 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label602 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label603 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label603 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label604 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label604 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label605 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label605 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label606 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label606 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label607 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label607 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J200113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J200113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''割合区分12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分12 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J204012 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204012 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204212 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204712 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204712 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204812 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204812 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204412 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204412 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204512 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204512 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2162MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2162MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2167MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2167MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2168MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2168MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label620 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label620 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label621 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label621 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label622 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label622 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label623 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label623 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label624 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label624 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label625 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label625 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label626 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label626 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J200114 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J200114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''割合区分13 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分13 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J204013 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204013 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204213 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204713 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204713 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204813 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    ''' 変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204813 As Global.System.Web.UI.WebControls.TextBox

End Class
