Partial Public Class 報告選択GF
    Inherits System.Web.UI.Page

    '''<summary>
    '''G_FPD107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD107 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD108 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD109 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD110 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD111 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD112 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD113 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD114 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD114 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD115 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD116 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD116 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD117 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD117 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD118 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD118 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD119 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD119 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD120 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD120 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD121 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD121 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPD122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPD122 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''G_FPDV101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV103 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV104 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV105 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV106 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV114 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV116 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV116 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV117 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV117 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV118 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV119 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV120 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV120 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV121 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_FPDV122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_FPDV122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F103 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F104 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F105 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F106 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F114 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F116 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F116 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F117 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F117 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F118 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F119 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F120 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F120 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F121 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''印刷F122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷F122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD202 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD202 As Global.System.Web.UI.WebControls.TextBox

End Class
