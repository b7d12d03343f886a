Option Strict On
Option Explicit On


Partial Public Class GB0画101

    '''<summary>
    '''form1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ButtonDefault コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''NENDO コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TUKI コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents TUKI As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''TNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''様式名 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式名 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''集計表 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 集計表 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''年月 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 年月 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''前月 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 前月 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B174 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B174 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B220 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B220 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B175 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B175 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B21 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B21 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B176 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B176 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B221 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B221 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B177 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B177 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B22 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B22 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B23 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B23 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B30 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B30 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B293 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B293 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B294 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B294 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B295 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B295 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B296 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B296 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B473 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B473 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B297 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B297 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B298 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B298 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B207 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B299 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B299 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B33 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B33 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B208 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B474 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B474 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB4_2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB4_2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B476 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B476 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB5_2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB5_2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB6_2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB6_2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B35 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B35 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B300 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B300 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B37 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B37 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B39 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B39 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B226 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B226 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B36 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B36 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B38 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B38 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B40 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B40 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B231 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B231 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B232 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B232 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B233 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B233 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B234 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B234 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B235 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B235 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B301 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B301 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B302 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B302 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B475 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B475 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B477 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B477 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B303 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B303 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B244 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B244 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B186 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B186 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B187 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B187 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B188 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B188 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B189 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B189 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B190 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B190 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B304 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B304 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B229 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B229 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B71 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B71 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B72 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B72 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B73 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B73 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B74 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B74 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B75 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B75 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B246 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B246 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B152 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B152 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B154 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B154 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B77 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B77 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B78 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B78 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B79 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents B79 As Global.System.Web.UI.WebControls.TextBox
End Class
