Option Strict On
Option Explicit On


Partial Public Class J07021FZ画
    Inherits Global.System.Web.UI.Page
    
    '''<summary>
    '''J001232 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001232 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001332 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001332 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001432 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001432 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001532 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001532 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001732 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001732 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001832 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001832 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001932 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001932 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J3020MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3020MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000155 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000155 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001655 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001655 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J3031MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3031MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1102 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1103 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1103 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1104 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1104 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1105 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1105 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1106 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1106 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1107 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1108 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1109 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1110 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''割合区分33 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分33 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001033 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001033 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001133 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001133 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001233 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001233 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001333 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001333 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001433 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001433 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001533 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001533 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001733 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001733 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001833 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001833 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001933 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001933 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J3030MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3030MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000156 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000156 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001656 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001656 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J3041MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3041MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1125 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1125 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1126 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1126 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1127 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1127 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1128 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1128 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1129 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1129 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1130 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1130 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1131 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1131 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1132 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1132 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1133 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1133 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''割合区分34 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分34 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001034 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001034 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001134 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001134 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001234 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001234 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001334 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001334 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001434 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001434 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001534 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001534 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001734 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001734 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001834 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001834 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001934 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001934 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J3040MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3040MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000157 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000157 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001657 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001657 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J3051MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3051MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1148 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1148 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1149 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1149 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1150 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1150 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1151 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1151 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1152 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1152 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1153 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1153 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1154 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1154 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1155 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1155 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1156 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1156 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''割合区分35 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分35 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001035 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001035 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001135 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001135 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001235 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001235 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001335 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001335 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001435 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001435 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001535 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001535 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001735 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001735 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001835 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001835 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001935 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001935 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J3050MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3050MK As Global.System.Web.UI.WebControls.Label
    
End Class
