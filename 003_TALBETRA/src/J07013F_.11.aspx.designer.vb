Option Strict On
Option Explicit On


Partial Public Class J07013F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label1233 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1233 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1234 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1234 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1235 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1235 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1236 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1236 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1237 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1237 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1238 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1238 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1239 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1239 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1240 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1240 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001639 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001639 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000139 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000139 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001043 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001043 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001143 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001243 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001243 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001343 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001343 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001443 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001443 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001543 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001543 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001743 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001743 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力43 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 入力43 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J001843 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001843 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001943 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001943 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3130MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3130MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3141MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3141MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1255 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1255 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1256 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1256 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1257 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1257 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1258 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1258 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1259 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1259 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1260 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1260 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1261 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1261 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1262 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1262 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1263 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1263 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001640 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001640 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000140 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000140 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001044 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001044 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001144 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001144 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001244 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001244 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001344 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001344 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001444 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001444 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001544 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001544 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001744 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001744 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力44 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 入力44 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J001844 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001844 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001944 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001944 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3140MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3140MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3151MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3151MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1278 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1278 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1279 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1279 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1280 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1280 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1281 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1281 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1282 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1282 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1283 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1283 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1284 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1284 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1285 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1285 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1286 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1286 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001641 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001641 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000141 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001045 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001045 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001145 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001145 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001245 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001245 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001345 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001345 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001445 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001445 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001545 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001545 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001745 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001745 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力45 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 入力45 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J001845 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001845 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001945 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001945 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3150MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3150MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1300 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1300 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1301 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1301 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1302 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1302 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1303 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1303 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1304 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1304 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1305 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1305 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1306 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1306 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001642 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから Code-Behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001642 As Global.System.Web.UI.WebControls.TextBox

End Class
