Option Strict On
Option Explicit On


Partial Public Class J0801画
    Inherits System.Web.UI.Page

	'''<summary>
	'''Label81 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label81 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label82 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label82 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0021 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0021 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0022 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0022 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0023 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0023 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0025 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0025 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0026 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0026 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0027 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0027 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0028 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0028 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0029 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0029 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0031MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0031MK As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0032MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0032MK As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0033MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0033MK As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0037MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0037MK As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label96 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label96 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label97 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label97 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label98 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label98 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label99 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label99 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label100 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label100 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label101 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label101 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label104 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label104 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label105 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label105 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label106 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label106 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label107 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label107 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label108 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label108 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label109 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label109 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label110 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label110 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label111 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label111 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label112 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label112 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label113 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label113 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label114 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label114 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0031 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0031 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0032 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0032 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0033 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0033 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0035 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0035 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0036 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0036 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0037 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0037 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''入力02 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents 入力02 As Global.System.Web.UI.WebControls.CheckBox

	'''<summary>
	'''J0038 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0038 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0039 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0039 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0041MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0041MK As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0042MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0042MK As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0043MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0043MK As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0045MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0045MK As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0046MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0046MK As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0047MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0047MK As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0048MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0048MK As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0049MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0049MK As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label133 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label133 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label134 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label134 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label135 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label135 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label136 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label136 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label137 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label137 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label138 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label138 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label141 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label141 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label142 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label142 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label143 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label143 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label144 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label144 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label145 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label145 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label146 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label146 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label147 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label147 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label148 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label148 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label149 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label149 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label150 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label150 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''Label151 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents Label151 As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0041 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0041 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0042 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0042 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0043 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0043 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0045 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0045 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0046 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0046 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0047 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0047 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0048 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0048 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0049 コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0049 As Global.System.Web.UI.WebControls.TextBox

	'''<summary>
	'''J0051MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0051MK As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0052MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0052MK As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0053MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0053MK As Global.System.Web.UI.WebControls.Label

	'''<summary>
	'''J0057MK コントロール。
	'''</summary>
	'''<remarks>
	'''自動生成されたフィールド。
	'''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
	'''</remarks>
	Protected WithEvents J0057MK As Global.System.Web.UI.WebControls.Label

End Class
