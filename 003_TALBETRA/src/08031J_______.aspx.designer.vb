Option Strict On
Option Explicit On


Partial Public Class J08031F画
    Inherits System.Web.UI.Page

    '''<summary>
    '''Label711 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label711 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label712 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label712 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label713 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label713 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label714 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label714 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label715 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label715 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label716 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label716 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label717 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label717 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label718 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label718 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label719 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label719 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label720 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label720 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label721 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label721 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label722 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label722 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label723 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label723 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label724 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label724 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label725 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label725 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001022 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001022 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001222 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001222 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001322 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001322 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001422 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001422 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001522 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001522 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001722 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001722 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001822 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001822 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001922 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001922 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label737 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label737 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label738 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label738 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label739 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label739 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label740 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label740 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label741 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label741 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label742 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label742 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label743 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label743 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label744 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label744 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label745 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label745 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001023 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001023 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001123 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001223 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001223 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001323 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001323 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001423 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001423 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001523 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001523 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001723 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001723 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001823 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001823 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001923 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001923 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label757 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label757 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label758 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label758 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label759 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label759 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label760 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label760 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label761 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label761 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label762 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label762 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label763 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label763 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label764 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label764 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label765 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label765 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001024 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001024 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001124 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001124 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001224 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001224 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001324 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001324 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001424 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001424 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001524 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001524 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001724 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001724 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001824 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001824 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001924 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001924 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label777 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label777 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label778 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label778 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label779 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label779 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label780 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label780 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label781 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label781 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label782 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label782 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label783 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label783 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label784 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label784 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label785 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label785 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001025 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001025 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001125 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001125 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001225 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言を
    '''デザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001225 As Global.System.Web.UI.WebControls.TextBox

End Class
