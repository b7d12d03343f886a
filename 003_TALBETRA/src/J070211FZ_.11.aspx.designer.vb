Option Strict On
Option Explicit On


Partial Public Class J070211FZ画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''J001039 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001039 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001139 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001139 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001239 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001239 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001339 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001339 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001439 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001439 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001539 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001539 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001739 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001739 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001839 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001839 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001939 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001939 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3090MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3090MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3101MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3101MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1187 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1187 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1188 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1188 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1189 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1189 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1190 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1190 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1191 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1191 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1192 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1192 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1193 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1193 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1194 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1194 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1195 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1195 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分40 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分40 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001040 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001040 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001140 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001140 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001240 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001240 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001340 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001340 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001440 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001440 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001540 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001540 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001740 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001740 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001840 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001840 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001940 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001940 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3100MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3100MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3111MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3111MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1208 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1208 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1209 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1210 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1211 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1212 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1212 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1213 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1213 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1214 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1214 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1215 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1215 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1216 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1216 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分41 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分41 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001041 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001041 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001141 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001241 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001241 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001341 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001341 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001441 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001441 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001541 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001541 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001741 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001741 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001841 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001841 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001941 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001941 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3110MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3110MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3121MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3121MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1229 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1229 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1230 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1230 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1231 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1231 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1232 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1232 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1233 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1233 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1234 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1234 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1235 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1235 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1236 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1236 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1237 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1237 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分42 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分42 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001042 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001042 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001142 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001242 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001242 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001342 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001342 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001442 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001442 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001542 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001542 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001742 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001742 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001842 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001842 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001942 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001942 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3120MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3120MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3131MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3131MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1250 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1250 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1251 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1251 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1252 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1252 As Global.System.Web.UI.WebControls.Label

End Class
