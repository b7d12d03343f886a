Option Strict On
Option Explicit On


Partial Public Class B1MENU11

    '''<summary>
    '''form1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ButtonDefault コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Label2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label11 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label16 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label9 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label17 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label19 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label20 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label21 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''留意1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 留意1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''留意2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 留意2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''NenGetsuY コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents NenGetsuY As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''NenGetsuM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents NenGetsuM As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''TCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ヘルプ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents ヘルプ As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''終了 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''ScriptManager1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''UpdatePanel1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''HCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''ﾁｪｯｸ日時 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents ﾁｪｯｸ日時 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''印刷日時 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 印刷日時 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''開始月 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 開始月 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''終了月 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 終了月 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''処理1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 処理1 As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''処理2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 処理2 As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''処理3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 処理3 As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''処理4 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 処理4 As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''処理5 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 処理5 As Global.System.Web.UI.WebControls.RadioButton

    '''<summary>
    '''状況1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 状況1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''状況2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 状況2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''状況3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 状況3 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''矢1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 矢1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''矢2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 矢2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''別01 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 別01 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''別01021 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 別01021 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''別01022 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 別01022 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''別01023 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 別01023 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''有無B01 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無B01 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無B01021 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無B01021 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無B01022 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無B01022 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無B01023 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無B01023 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''SEL_001 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_001 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_002 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_002 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_003 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_003 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_004 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_004 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''複保 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 複保 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''複数保険者設定 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 複数保険者設定 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''一括処理 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 一括処理 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''UpdatePanel2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents UpdatePanel2 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''DummyButton コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents DummyButton As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''実行中 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 実行中 As Global.AjaxControlToolkit.ModalPopupExtender

    '''<summary>
    '''実行中Dialog コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 実行中Dialog As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''panel99 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents panel99 As Global.System.Web.UI.WebControls.Panel

    '''<summary>
    '''Image2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Image2 As Global.System.Web.UI.WebControls.Image

    '''<summary>
    '''Button3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Button3 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''userid コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents userid As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''menu コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents menu As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''年度_SV コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 年度_SV As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''TUKI1_SV コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents TUKI1_SV As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''TUKI2_SV コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents TUKI2_SV As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''TCD_SV コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents TCD_SV As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''HCD_SV コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD_SV As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''HNM_SV コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM_SV As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''処理 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 処理 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''DWNAME コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents DWNAME As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''DWPATH コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents DWPATH As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''様式 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式 As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''CSV コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents CSV As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''MSG_STR コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents MSG_STR As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''MSG_KBN コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents MSG_KBN As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''様式名称 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式名称 As Global.System.Web.UI.WebControls.HiddenField
End Class
