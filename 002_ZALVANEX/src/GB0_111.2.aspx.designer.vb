Partial Public Class GB0画111

    '''<summary>
    '''form1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ButtonDefault コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''NENDO コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TUKI コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents TUKI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''様式名 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''集計表 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 集計表 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''年月 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 年月 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''前月 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 前月 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B174 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B174 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B220 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B220 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B175 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B175 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B479 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B479 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B23 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B23 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B30 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B30 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B293 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B293 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B294 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B294 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B295 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B295 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B296 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B296 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B473 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B473 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B297 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B297 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B298 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B298 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B207 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B299 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B299 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B33 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B33 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B208 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B474 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B474 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB4_2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB4_2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B476 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B476 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB5_2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB5_2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB6_2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB6_2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B35 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B35 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B300 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B300 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B37 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B37 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B39 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B39 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B226 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B226 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B231 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B231 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B235 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B235 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B301 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B301 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B302 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B302 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B475 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B475 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B477 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B477 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B303 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B303 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B244 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B244 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B186 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B186 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B190 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B190 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B478 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B478 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B304 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B304 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B229 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B229 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B480 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B480 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B481 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B481 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B482 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B482 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B483 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B483 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B484 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B484 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B485 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B485 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B486 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B486 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B487 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B487 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B36 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B36 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B38 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B38 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B40 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B40 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B71 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B71 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B72 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B72 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B73 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B73 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B74 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B74 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B75 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B75 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B246 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B246 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B152 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B152 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B154 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B154 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B77 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B77 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B78 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B78 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B79 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B79 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B80 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B80 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B84 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B84 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B85 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B85 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B309 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B309 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B312 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B312 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B313 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B313 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B488 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B488 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B314 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B314 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B315 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B315 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B90 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B90 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B254 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B254 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B255 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B255 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B316 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B316 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B317 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B317 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B91 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B91 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B93 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B93 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B256 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B256 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B320 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B320 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B321 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B321 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B259 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B259 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B260 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B260 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B322 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B322 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B323 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B323 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B257 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B257 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B489 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B489 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B490 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B490 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B491 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B491 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B492 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B492 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B185 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B185 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B94 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B94 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B92 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B92 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B325 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B325 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B95 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B95 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B41 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B41 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B42 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B42 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B43 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B43 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B44 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B44 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B96 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B96 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B97 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B97 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B98 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B98 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B99 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B99 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B100 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B100 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B103 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B104 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B105 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B106 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B114 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B116 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B116 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B117 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B117 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B118 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B119 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B120 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B120 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B121 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B123 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B124 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B124 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B125 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B125 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B126 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B126 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B127 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B127 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B128 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B128 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B129 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B129 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B130 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B130 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B131 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B131 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B132 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B132 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B133 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B134 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B134 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B135 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B135 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B136 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B136 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B137 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B137 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B138 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B138 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B278 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B278 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B279 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B279 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B280 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B280 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B281 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B281 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B282 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B282 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B159 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B159 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B160 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B160 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B161 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B161 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B162 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B162 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B163 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B163 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B139 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B139 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B140 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B140 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B141 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B142 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B143 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B率1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B率1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B率2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B率2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B率3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B率3 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB7_1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB7_1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB7_2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB7_2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB8_1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB8_1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB8_2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB8_2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB9_1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB9_1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''備考01 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 備考01 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''備考02 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 備考02 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''備考03 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 備考03 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''エラー数 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents エラー数 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''エラー表示 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents エラー表示 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''番1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 番1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''番2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 番2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''番3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 番3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''番4 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 番4 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''番5 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 番5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B220MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B220MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B231MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B231MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B175MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B175MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B186MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B186MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B312MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B312MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B320MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B320MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B313MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B313MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B322MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B322MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B123MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B123MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B133MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B133MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B72MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B72MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B73MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B73MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B75MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B75MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B154MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B154MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B77MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B77MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B78MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B78MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B79MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B79MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B152MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B152MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B140MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B140MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B108MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B108MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B109MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B109MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B111MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B111MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B112MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B112MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B23MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B23MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B479MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B479MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B480MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B480MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B488MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B488MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B489MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B489MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label5 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label9 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label12 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label13 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label14 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label15 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label16 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label17 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label18 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label19 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label20 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label21 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label22 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label23 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label24 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label25 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label26 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label27 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label28 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label29 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label30 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label31 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label32 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label33 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label34 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label35 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label36 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label37 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label38 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label44 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label44 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label45 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label45 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label46 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label47 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label48 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label55 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label56 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label57 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label58 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label59 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label60 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label67 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label68 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label69 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label70 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label71 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label75 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label79 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label79 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label80 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label80 As Global.System.Web.UI.WebControls.Label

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
    '''Label83 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label83 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label84 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label84 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label85 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label85 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label91 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label91 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label92 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label92 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label93 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label93 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label94 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label94 As Global.System.Web.UI.WebControls.Label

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
    '''Label113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label113 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label115 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label116 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label116 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label117 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label117 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label118 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label118 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label122 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label123 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label123 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label124 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label124 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label125 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label125 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label129 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label129 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label131 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label131 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label132 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label132 As Global.System.Web.UI.WebControls.Label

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
    '''Label138 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label138 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label139 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label139 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label140 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label140 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label141 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label141 As Global.System.Web.UI.WebControls.Label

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
    '''Label151 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label151 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label152 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label152 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label153 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label153 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label154 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label154 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label168 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label168 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label169 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label169 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label170 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label170 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label171 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label171 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label172 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label172 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label177 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label177 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label178 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label178 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label179 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label179 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label180 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label180 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label181 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label181 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label187 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label187 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label188 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label188 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label189 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label189 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label190 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label190 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label191 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label191 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label192 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label192 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label193 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label193 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label194 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label194 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label201 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label204 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label204 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label205 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label205 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label206 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label206 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label207 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label207 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label208 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label208 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label209 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label210 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label211 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label218 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label218 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label219 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label219 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label220 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label220 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label221 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label221 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label222 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label222 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label223 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label223 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label224 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label224 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label225 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label225 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label226 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label226 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label227 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label227 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label228 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label228 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label236 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label236 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label237 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label237 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label238 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label238 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label239 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label239 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label240 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label240 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label241 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label241 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label244 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label244 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label245 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label245 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label246 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label246 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label247 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label247 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label248 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label248 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label249 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label249 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label250 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label250 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label256 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label256 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label257 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label257 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label258 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label258 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label259 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label259 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label260 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label260 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label263 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label263 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label264 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label264 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label265 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label265 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label266 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label266 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label267 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label267 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label270 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label270 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label272 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label272 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label273 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label273 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label274 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label274 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label275 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label275 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label278 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label278 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label279 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label279 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label280 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label280 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label281 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label281 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label282 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label282 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label283 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label283 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label284 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label284 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label290 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label290 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label291 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label291 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label292 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label292 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label293 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label293 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label296 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label296 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label297 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label297 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label298 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label298 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label299 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label299 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label300 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label300 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label301 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label301 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label302 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label302 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label308 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label308 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label309 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label309 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label310 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label310 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label311 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label311 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label312 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label312 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label313 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label313 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label314 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label314 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label315 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label315 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label316 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label316 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label317 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label317 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label318 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label318 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label319 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label319 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label328 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label328 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label329 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label329 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label330 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label330 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label331 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label331 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label332 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label332 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label333 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label333 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label336 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label336 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label337 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label337 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label338 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label338 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label339 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label339 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label340 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label340 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label341 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label341 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label344 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label344 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label345 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label345 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label346 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label346 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label347 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label347 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label348 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label348 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label349 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label349 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label352 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label352 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label355 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label355 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label358 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label358 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label359 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label359 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label360 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label360 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label363 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label363 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label364 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label364 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label366 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label366 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label368 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label368 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label369 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label369 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label372 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label372 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label373 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label373 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label375 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label375 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label376 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label376 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label379 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label379 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label380 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label380 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label381 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label381 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label382 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label382 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label383 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label383 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label384 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label384 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label385 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label385 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label387 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label387 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label388 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label388 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label389 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label389 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label390 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label390 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label391 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label391 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label392 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label392 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label393 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label393 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label394 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label394 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label395 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label395 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label396 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label396 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label397 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label397 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label398 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label398 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label399 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label399 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label407 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label407 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label408 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label408 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label409 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label409 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label410 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label410 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label411 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label411 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label412 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label412 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label413 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label413 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label414 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label414 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label427 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label427 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label428 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label428 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label429 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label429 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label430 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label430 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label431 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label431 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label432 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label432 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label433 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label433 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label440 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label440 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label441 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label441 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label442 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label442 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label443 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label443 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label444 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label444 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label445 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label445 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label449 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label449 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label450 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label450 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label451 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label451 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label452 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label452 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label453 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label453 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label454 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label454 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label455 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label455 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label456 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label456 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label457 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label457 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label458 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label458 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label459 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label459 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label465 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label465 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label468 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label468 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label469 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label469 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label470 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label470 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label471 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label471 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label472 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label472 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label473 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label473 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label482 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label482 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label483 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label483 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label484 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label484 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label485 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label485 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label486 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label486 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label487 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label487 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label488 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label488 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label494 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label494 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label497 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label497 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label498 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label498 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label499 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label499 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label500 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label500 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label501 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label501 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label502 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label502 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label510 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label510 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label511 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label511 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label512 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label512 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label513 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label513 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label514 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label514 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label515 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label515 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label521 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label521 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label522 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label522 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label523 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label523 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label524 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label524 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label525 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label525 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label526 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label526 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label534 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label534 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label535 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label535 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label536 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label536 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label537 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label537 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label538 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label538 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label539 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label539 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label547 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label547 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label548 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label548 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label549 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label549 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label550 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label550 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label551 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label551 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label552 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label552 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label558 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label558 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label559 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label559 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label560 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label560 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label561 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label561 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label562 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label562 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label563 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label563 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label564 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label564 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label565 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label565 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label566 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label566 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label567 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label567 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label568 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label568 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label584 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label584 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label166 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label166 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label167 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label167 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''登録ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''ﾁｪｯｸボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''仕様ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''戻るボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''転記ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 転記ボタン As Global.System.Web.UI.WebControls.Button
End Class
