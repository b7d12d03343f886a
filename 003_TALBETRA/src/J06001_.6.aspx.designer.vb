Partial Public Class J06001画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J204501 控え除   挙上装置 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label401 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label401 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label402 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label402 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2052MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2052MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2057MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2057MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2058MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2058MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label406 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label406 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label407 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label407 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label408 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label408 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label409 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label409 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label410 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label410 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label411 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label411 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label412 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label412 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J200103 食種 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J200103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''割合区分02 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分02 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J204002 摂取量A コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204002 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204102 減額割合 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204202 摂取量B コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204702 摂取量C コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204702 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204802 減額割合 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204802 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204402 摂取量D コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204402 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204502 減額割合 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label422 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label422 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label423 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label423 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2062MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2062MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2067MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2067MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2068MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2068MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label427 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label427 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label428 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label428 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label429 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label429 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label430 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label430 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label431 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label431 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label432 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label432 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label433 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label433 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J200104 食種 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J200104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''割合区分03 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分03 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J204003 摂取量A コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204003 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204103 減額割合 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204203 摂取量B コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204703 摂取量C コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204703 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204803 減額割合 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204803 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204403 摂取量D コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204403 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204503 減額割合 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2072MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2072MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2077MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2077MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2078MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2078MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label446 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label446 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label447 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label447 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label448 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label448 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label449 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label449 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label450 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label450 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label451 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label451 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label452 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label452 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J200105 食種 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J200105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''割合区分04 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分04 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J204004 摂取量A コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204004 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204104 減額割合 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204204 摂取量B コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204204 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204704 摂取量C コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204704 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204804 減額割合 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204804 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204404 摂取量D コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204404 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204504 減額割合 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2082MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2082MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2087MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2087MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2088MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2088MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label465 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label465 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label466 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label466 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label467 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label467 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label468 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label468 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label469 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label469 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label470 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label470 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label471 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label471 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J200106 食種 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J200106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''割合区分05 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分05 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J204005 摂取量A コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204005 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204105 減額割合 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204205 摂取量B コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J204705 摂取量C コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから   
    '''コード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J204705 As Global.System.Web.UI.WebControls.TextBox


End Class
