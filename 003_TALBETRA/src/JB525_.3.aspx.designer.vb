Option Strict On
Option Explicit On


Partial Public Class JB525画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''JB1065コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1065 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1066コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1066 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1067コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1067 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1069コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1069 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label94コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents Label94 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label95コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents Label95 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''JB1071コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1071 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1072コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1072 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1073コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1073 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1075コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1075 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1076コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1076 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1077コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1077 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1079コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1079 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label103コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents Label103 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''JB1081コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1081 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1082コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1082 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1083コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1083 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1085コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1085 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1086コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1086 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1087コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1087 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1089コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1089 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label111コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents Label111 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''JB1091コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1091 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1092コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1092 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1093コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1093 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1095コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1095 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1096コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1096 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1097コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1097 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1099コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1099 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label119コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents Label119 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''JB1101コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1102コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1103コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1105コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1106コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1107コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1109コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label127コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents Label127 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label135コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents Label135 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''JB1111コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1112コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1113コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1115コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1116コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1116 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1117コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1117 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1119コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label136コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents Label136 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''JB1121コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1122コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1123コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1125コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1125 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1126コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1126 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1127コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1127 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1129コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1129 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label144コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents Label144 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label145コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents Label145 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''JB1131コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1131 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1132コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1132 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1133コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1135コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1135 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1136コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1136 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1137コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1137 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1139コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1139 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label153コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents Label153 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''JB1141コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1142コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1143コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1145コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1145 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1146コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1146 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1147コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1147 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1149コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1149 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label161コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents Label161 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''JB1151コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1151 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1152コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1152 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1153コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1153 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1155コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1155 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''JB1156コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents JB1156 As Global.System.Web.UI.WebControls.TextBox

End Class
