Partial Public Class 附表設定J

    '''<summary>
    '''form1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの form1 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ButtonDefault コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの ButtonDefault から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Label1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの Label1 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label5 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの Label5 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label6 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの Label6 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label9 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの Label9 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''NENDO コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの NENDO から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの TCD から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの TNM から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの HCD から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの HNM から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの Label12 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label14 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの Label14 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label15 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの Label15 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label16 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの Label16 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label17 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの Label17 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label18 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの Label18 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label19 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの Label19 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label20 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの Label20 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label21 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの Label21 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行1_01 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行1_01 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行1_01 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行1_02 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行1_02 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行1_02 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行1_03 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行1_03 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行1_03 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行1_04 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行1_04 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行1_04 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行1_05 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行1_05 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行1_05 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行1_06 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行1_06 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行1_06 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行1_07 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行1_07 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行1_07 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行1_08 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行1_08 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行1_08 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行1_09 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行1_09 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行1_09 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行1_10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行1_10 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行1_10 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行1_11 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行1_11 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行1_11 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行1_12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行1_12 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行1_12 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行1_13 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行1_13 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行1_13 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行1_14 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行1_14 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行1_14 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行1_15 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行1_15 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行1_15 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行2_01 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行2_01 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行2_01 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行2_02 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行2_02 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行2_02 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行2_03 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行2_03 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行2_03 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行2_04 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行2_04 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行2_04 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行2_05 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行2_05 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行2_05 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行2_06 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行2_06 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行2_06 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行2_07 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行2_07 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行2_07 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行2_08 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行2_08 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行2_08 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行2_09 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行2_09 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行2_09 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行2_10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行2_10 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行2_10 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行2_11 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行2_11 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行2_11 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行2_12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行2_12 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行2_12 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行2_13 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行2_13 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行2_13 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行2_14 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行2_14 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行2_14 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''行2_15 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 行2_15 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 行2_15 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''終了 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 終了 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''ScriptManager1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの ScriptManager1 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''UpdatePanel1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの UpdatePanel1 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''様式名 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 様式名 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''被保区分 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 被保区分 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 被保区分 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''備考 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 備考 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 備考 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''事業名CD1_01 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD1_01 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD1_01 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD1_02 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD1_02 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD1_02 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD1_03 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD1_03 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD1_03 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD1_04 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD1_04 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD1_04 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD1_05 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD1_05 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD1_05 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD1_06 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD1_06 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD1_06 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD1_07 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD1_07 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD1_07 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD1_08 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD1_08 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD1_08 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD1_09 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD1_09 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD1_09 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD1_10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD1_10 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD1_10 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD1_11 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD1_11 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD1_11 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD1_12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD1_12 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD1_12 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD1_13 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD1_13 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD1_13 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD1_14 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD1_14 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD1_14 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD1_15 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD1_15 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD1_15 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD2_01 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD2_01 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD2_01 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD2_02 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD2_02 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD2_02 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD2_03 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD2_03 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD2_03 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD2_04 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD2_04 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD2_04 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD2_05 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD2_05 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD2_05 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD2_06 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD2_06 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD2_06 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD2_07 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD2_07 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD2_07 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD2_08 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD2_08 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD2_08 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD2_09 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD2_09 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD2_09 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD2_10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD2_10 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD2_10 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD2_11 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD2_11 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD2_11 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD2_12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD2_12 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD2_12 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD2_13 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD2_13 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD2_13 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD2_14 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD2_14 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD2_14 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名CD2_15 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名CD2_15 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名CD2_15 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD1_01 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD1_01 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD1_01 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD1_02 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD1_02 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD1_02 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD1_03 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD1_03 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD1_03 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD1_04 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD1_04 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD1_04 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD1_05 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD1_05 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD1_05 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD1_06 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD1_06 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD1_06 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD1_07 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD1_07 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD1_07 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD1_08 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD1_08 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD1_08 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD1_09 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD1_09 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD1_09 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD1_10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD1_10 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD1_10 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD1_11 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD1_11 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD1_11 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD1_12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD1_12 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD1_12 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD1_13 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD1_13 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD1_13 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD1_14 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD1_14 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD1_14 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD1_15 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD1_15 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD1_15 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD2_01 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD2_01 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD2_01 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD2_02 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD2_02 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD2_02 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD2_03 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD2_03 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD2_03 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD2_04 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD2_04 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD2_04 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD2_05 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD2_05 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD2_05 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD2_06 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD2_06 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD2_06 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD2_07 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD2_07 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD2_07 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD2_08 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD2_08 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD2_08 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD2_09 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD2_09 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD2_09 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD2_10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD2_10 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD2_10 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD2_11 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD2_11 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD2_11 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD2_12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD2_12 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD2_12 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD2_13 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD2_13 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD2_13 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD2_14 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD2_14 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD2_14 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''調整率CD2_15 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率CD2_15 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率CD2_15 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''事業名1_01 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名1_01 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名1_01 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名1_02 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名1_02 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名1_02 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名1_03 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名1_03 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名1_03 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名1_04 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名1_04 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名1_04 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名1_05 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名1_05 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名1_05 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名1_06 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名1_06 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名1_06 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名1_07 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名1_07 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名1_07 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名1_08 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名1_08 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名1_08 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名1_09 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名1_09 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名1_09 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名1_10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名1_10 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名1_10 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名1_11 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名1_11 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名1_11 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名1_12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名1_12 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名1_12 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名1_13 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名1_13 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名1_13 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名1_14 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名1_14 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名1_14 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名1_15 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名1_15 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名1_15 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名2_01 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名2_01 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名2_01 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名2_02 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名2_02 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名2_02 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名2_03 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名2_03 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名2_03 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名2_04 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名2_04 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名2_04 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名2_05 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名2_05 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名2_05 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名2_06 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名2_06 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名2_06 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名2_07 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名2_07 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名2_07 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名2_08 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名2_08 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名2_08 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名2_09 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名2_09 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名2_09 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名2_10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名2_10 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名2_10 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名2_11 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名2_11 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名2_11 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名2_12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名2_12 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名2_12 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名2_13 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名2_13 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名2_13 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名2_14 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名2_14 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名2_14 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''事業名2_15 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 事業名2_15 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 事業名2_15 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率1_01 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率1_01 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率1_01 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率1_02 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率1_02 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率1_02 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率1_03 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率1_03 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率1_03 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率1_04 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率1_04 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率1_04 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率1_05 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率1_05 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率1_05 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率1_06 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率1_06 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率1_06 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率1_07 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率1_07 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率1_07 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率1_08 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率1_08 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率1_08 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率1_09 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率1_09 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率1_09 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率1_10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率1_10 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率1_10 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率1_11 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率1_11 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率1_11 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率1_12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率1_12 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率1_12 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率1_13 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率1_13 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率1_13 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率1_14 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率1_14 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率1_14 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率1_15 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率1_15 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率1_15 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率2_01 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率2_01 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率2_01 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率2_02 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率2_02 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率2_02 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率2_03 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率2_03 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率2_03 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率2_04 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率2_04 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率2_04 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率2_05 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率2_05 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率2_05 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率2_06 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率2_06 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率2_06 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率2_07 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率2_07 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率2_07 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率2_08 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率2_08 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率2_08 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率2_09 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率2_09 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率2_09 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率2_10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率2_10 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率2_10 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率2_11 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率2_11 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率2_11 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率2_12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率2_12 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率2_12 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率2_13 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率2_13 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率2_13 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率2_14 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率2_14 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率2_14 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''調整率2_15 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 調整率2_15 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 調整率2_15 As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''実行 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 実行 から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 実行 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''転記ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言をコード ファイルの 転記ボタン から .aspx.designer.vb ファイルへ移動します。
    '''</remarks>
    Protected WithEvents 転記ボタン As Global.System.Web.UI.WebControls.Button
End Class
