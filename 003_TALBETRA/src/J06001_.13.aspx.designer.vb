Option Strict On
Option Explicit On


Partial Public Class J06001画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J404205 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404705 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404705 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404805 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404805 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404405 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404405 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404505 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4092MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J4092MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4097MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J4097MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4098MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J4098MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1032 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1032 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1033 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1033 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1034 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1034 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1035 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1035 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1036 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1036 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1037 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1037 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1038 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1038 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J404006 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404006 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404106 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404206 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404206 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404706 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404706 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404806 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404806 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404406 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404406 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404506 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404506 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4102MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J4102MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4107MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J4107MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4108MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J4108MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1049 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1049 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1050 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1050 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1051 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1051 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1052 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1052 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1053 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1053 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1054 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1054 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1055 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1055 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J404007 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404007 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404207 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404707 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404707 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404807 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404807 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404407 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404407 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404507 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404507 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4112MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J4112MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4117MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J4117MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4118MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J4118MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1066 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1066 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1067 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1067 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1068 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1068 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1069 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1069 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1070 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1070 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1071 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1071 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1072 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1072 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J404008 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404008 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404208 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404708 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404708 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404808 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404808 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404408 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404408 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404508 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4122MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J4122MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4127MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J4127MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4128MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J4128MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1083 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1083 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1084 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1084 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1085 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1085 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1086 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1086 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1087 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1087 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1088 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1088 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1089 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1089 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J404009 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404009 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404709 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404709 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404809 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404809 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404409 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404409 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404509 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents J404509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label1097 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1097 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1098 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1098 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1099 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1099 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1100 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルのコード ビハインドに移動します。
    '''</remarks>
    Protected WithEvents Label1100 As Global.System.Web.UI.WebControls.Label
End Class
