Option Strict On
Option Explicit On


Partial Public Class GCHK4

    '''<summary>
    '''form1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ButtonDefault コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Label2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label6 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label7 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TUKI コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents TUKI As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label11 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''MSG コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents MSG As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''終了 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''ScriptManager1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''UpdatePanel1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''HCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''複保 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 複保 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''月A コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 月A As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''月BZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 月BZ As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''月B コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 月B As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''月C1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 月C1 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''月C2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 月C2 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''月C3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 月C3 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''月EZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 月EZ As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''月E コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 月E As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''月F1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 月F1 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''月F2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 月F2 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''複数保険者設定 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 複数保険者設定 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''一括処理 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 一括処理 As Global.System.Web.UI.WebControls.Button
End Class
