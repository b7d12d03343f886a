Partial Public Class NET読選G
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''存在有無115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 存在有無115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無116 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 存在有無116 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無117 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 存在有無117 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無118 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 存在有無118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無119 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 存在有無119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無120 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 存在有無120 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無103 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無104 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無105 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無106 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無114 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無116 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無116 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無117 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無117 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無118 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無119 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''圧縮有無120 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 圧縮有無120 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''読込Ｆ201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ201 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ202 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ202 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ203 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ203 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ204 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ204 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ205 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ205 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ206 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ206 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ207 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ207 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ208 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ208 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ209 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ210 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ211 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ212 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ212 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ213 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ213 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ214 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ214 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ215 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ215 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ216 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ216 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ217 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ217 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ218 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ218 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ219 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ219 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''読込Ｆ220 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 読込Ｆ220 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SELNM201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents SELNM201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM202 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents SELNM202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM203 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents SELNM203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM204 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents SELNM204 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM205 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents SELNM205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM206 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents SELNM206 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM207 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents SELNM207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM208 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents SELNM208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents SELNM209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents SELNM210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''SELNM211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents SELNM211 As Global.System.Web.UI.WebControls.TextBox
End Class
