Option Strict On
Option Explicit On


Partial Public Class J070211FZ画
    Inherits System.Web.UI.Page
    
    '''<summary>
    '''J2051MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2051MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label633 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label633 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label634 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label634 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label635 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label635 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label636 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label636 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label637 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label637 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label638 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label638 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label639 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label639 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label640 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label640 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label641 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label641 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label642 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label642 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''割合区分20 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分20 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001020 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001020 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001120 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001120 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001220 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001220 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001320 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001320 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001420 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001420 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001520 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001520 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001620 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001620 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001720 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001720 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001820 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001820 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001920 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001920 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J000128 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000128 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2050MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2050MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J2061MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2061MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label657 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label657 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label658 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label658 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label659 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label659 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label660 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label660 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label661 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label661 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label662 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label662 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label663 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label663 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label664 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label664 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label665 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label665 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label666 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label666 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000129 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000129 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''割合区分21 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分21 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001021 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001021 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001121 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001121 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001221 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001221 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001321 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001321 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001421 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001421 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001521 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001521 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001621 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001621 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001721 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001721 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001821 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001821 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001921 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001921 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2060MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2060MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001631 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001631 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J000131 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000131 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2071MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2071MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label683 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label683 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label684 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label684 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label685 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label685 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label686 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label686 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label687 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label687 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label688 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label688 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label689 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label689 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label690 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label690 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label691 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label691 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label692 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label692 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000130 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000130 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''割合区分22 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分22 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001022 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001022 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001122 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001222 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001222 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001322 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001322 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001422 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001422 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001522 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001522 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001622 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001622 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001722 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001722 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001822 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001822 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001922 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001922 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2070MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2070MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001632 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001632 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J000132 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000132 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2081MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2081MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label709 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから
    '''コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label709 As Global.System.Web.UI.WebControls.Label

End Class
