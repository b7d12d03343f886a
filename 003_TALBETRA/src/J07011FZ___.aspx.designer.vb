Option Strict On
Option Explicit On


Partial Public Class J07011FZ画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J001422 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001422 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001522 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001522 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001622 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001622 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001722 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001722 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001822 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001822 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001922 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001922 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2070MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2070MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000121 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2081MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2081MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label748 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label748 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label749 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label749 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label750 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label750 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label751 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label751 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label752 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label752 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label753 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label753 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label754 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label754 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label755 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label755 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label756 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label756 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label757 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label757 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label758 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label758 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001023 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001023 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001123 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001223 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001223 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001323 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001323 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016123 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001423 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001423 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001523 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001523 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001623 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001623 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001723 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001723 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001823 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001823 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001923 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001923 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2080MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2080MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2091MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2091MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label774 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label774 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label775 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label775 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label776 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label776 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label777 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label777 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label778 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label778 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label779 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label779 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label780 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label780 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label781 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label781 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label782 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label782 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label783 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label783 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label784 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label784 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001024 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001024 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001124 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001124 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001224 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001224 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001324 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001324 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016124 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016124 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001424 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001424 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001524 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001524 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001624 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001624 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001724 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001724 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001824 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001824 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001924 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001924 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2090MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2090MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000123 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2101MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2101MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label800 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label800 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label801 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label801 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label802 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label802 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label803 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label803 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label804 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label804 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label805 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label805 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label806 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label806 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label807 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label807 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label808 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label808 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label809 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label809 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label810 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label810 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001025 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001025 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001125 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001125 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001225 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001225 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001325 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001325 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016125 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016125 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001425 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001425 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001525 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001525 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001625 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから分離コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001625 As Global.System.Web.UI.WebControls.TextBox

End Class
