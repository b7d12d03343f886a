Option Strict On
Option Explicit On


Partial Public Class CSV選択画面

    '''<summary>
    '''bodyidコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents bodyid As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''form1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''lblTITLE コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents lblTITLE As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''ScriptManager1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''UpdatePanel1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Label7 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''設定名 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 設定名 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''処理年月 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 処理年月 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''開始年月 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 開始年月 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label9 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''終了年月 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 終了年月 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label15 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label18 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label21 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''G_NM101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM103 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM104 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM105 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM106 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM114 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM116 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM116 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM117 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM117 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM118 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM119 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM120 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM120 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM121 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM202 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM203 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM204 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM204 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM205 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM206 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM206 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM207 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM208 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM212 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM213 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM214 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM214 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM215 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM216 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM216 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM217 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM217 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM218 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM218 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM219 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM219 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM220 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM220 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM221 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM221 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM222 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM222 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM301 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM301 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM302 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM302 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM303 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM303 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM304 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM304 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM305 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM305 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM306 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM306 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM307 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM307 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM308 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM308 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM309 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM309 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM310 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM310 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM311 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM311 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM312 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM312 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM313 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM313 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM314 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM314 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM315 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM315 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM316 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM316 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM317 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM317 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM318 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM318 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM319 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM319 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM320 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM320 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM321 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM321 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM322 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM322 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM401 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM401 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM402 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM402 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM403 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM403 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM404 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM404 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM405 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM405 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM406 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM406 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM407 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM407 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM408 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM408 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM409 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM409 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM410 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM410 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM411 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM411 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM412 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM412 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM413 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM413 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM414 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM414 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM415 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM415 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM416 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM416 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM417 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM417 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM418 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM418 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM419 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM419 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM420 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM420 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM421 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM421 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''G_NM422 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents G_NM422 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''運用 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 運用 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''userid コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents userid As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NENDO コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''TUKI コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents TUKI As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''保険者名 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 保険者名 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''TCD_INI コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents TCD_INI As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''HCD_INI コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD_INI As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NOW_PAGE コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NOW_PAGE As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''MENU コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents MENU As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''月年 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 月年 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''解除 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 解除 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''TOP_NO コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents TOP_NO As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''LAST_NO コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents LAST_NO As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''TOP_SRT コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents TOP_SRT As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''LAST_SRT コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents LAST_SRT As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''MSG_STR コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents MSG_STR As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''MSG_KBN コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents MSG_KBN As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''SEQ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEQ As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO101 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO102 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO103 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO103 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO104 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO104 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO105 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO105 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO106 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO106 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO107 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO108 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO109 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO110 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO111 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO112 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO113 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO114 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO114 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO115 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO116 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO116 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO117 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO117 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO118 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO118 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO119 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO119 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO120 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO120 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO121 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO121 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO122 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO201 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO202 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO202 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO203 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO203 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO204 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO204 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO205 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO205 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO206 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO206 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO207 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO207 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO208 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO208 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO209 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO210 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO211 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO212 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO212 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO213 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO213 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO214 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO214 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO215 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO215 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO216 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO216 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO217 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO217 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO218 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO218 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO219 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO219 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO220 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO220 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO221 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO221 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO222 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO222 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO301 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO301 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO302 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO302 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO303 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO303 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO304 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO304 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO305 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO305 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO306 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO306 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO307 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO307 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO308 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO308 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO309 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO309 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO310 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO310 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO311 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO311 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO312 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO312 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO313 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO313 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO314 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO314 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO315 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO315 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO316 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO316 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO317 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO317 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO318 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO318 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO319 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO319 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO320 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO320 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO321 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO321 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO322 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO322 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO401 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO401 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO402 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO402 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO403 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO403 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO404 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO404 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO405 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO405 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO406 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO406 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO407 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO407 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO408 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO408 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO409 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO409 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO410 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO410 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO411 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO411 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO412 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO412 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO413 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO413 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO414 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO414 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO415 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO415 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO416 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO416 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO417 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO417 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO418 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO418 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO419 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO419 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO420 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO420 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO421 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO421 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''NO422 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NO422 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''SRTMAX コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents SRTMAX As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''Button3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Button3 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''処理 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 処理 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''DWNAME コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents DWNAME As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''DWPATH コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents DWPATH As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''Label464 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label464 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label465 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label465 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''出力開始 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 出力開始 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''前頁 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 前頁 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''次頁 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 次頁 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''終了 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''修正 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 修正 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''新規 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 新規 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''削除 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 削除 As Global.System.Web.UI.WebControls.Button
End Class
