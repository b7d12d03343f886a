Partial Public Class J070111F画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J001439 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001439 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001539 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001539 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001739 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001739 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力39 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 入力39 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J001839 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001839 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001939 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001939 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3090MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3090MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3101MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3101MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1163 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1163 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1164 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1164 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1165 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1165 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1166 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1166 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1167 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1167 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1168 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1168 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1169 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1169 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1170 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1170 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1171 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1171 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016136 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016136 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001636 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001636 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000136 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000136 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001040 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001040 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001140 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001140 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001240 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001240 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001340 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001340 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001440 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001440 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001540 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001540 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001740 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001740 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001840 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001840 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001940 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001940 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3100MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3100MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3111MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3111MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1186 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1186 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1187 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1187 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1188 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1188 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1189 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1189 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1190 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1190 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1191 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1191 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1192 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1192 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1193 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1193 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1194 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1194 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016137 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016137 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001637 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001637 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000137 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000137 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001041 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001041 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001141 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001241 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001241 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001341 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001341 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001441 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001441 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001541 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001541 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001741 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001741 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001841 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001841 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001941 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001941 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3110MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3110MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3121MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3121MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1209 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1210 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1211 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1212 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1212 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1213 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1213 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1214 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1214 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1215 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1215 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1216 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1216 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1217 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1217 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016138 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016138 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001638 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001638 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000138 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000138 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001042 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001042 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001142 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001242 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001242 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001342 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001342 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001442 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001442 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001542 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001542 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001742 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001742 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001842 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001842 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001942 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001942 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3120MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3120MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3131MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、コントロールの宣言をデザイナ ファイルから コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3131MK As Global.System.Web.UI.WebControls.Label

End Class
