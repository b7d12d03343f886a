Option Strict On
Option Explicit On


Partial Public Class J060113画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label634 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label634 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label635 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label635 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label636 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label636 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label637 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label637 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label638 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label638 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label639 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label639 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label640 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label640 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label641 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label641 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label642 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label642 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label643 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label643 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label644 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label644 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label645 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label645 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label646 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label646 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label647 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label647 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3215 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3511 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3511 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3515 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3515 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3811 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3811 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3815 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3815 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Text004 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Text004 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label655 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label655 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label656 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label656 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label657 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label657 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label658 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label658 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label659 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label659 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label660 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label660 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label661 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label661 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label662 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label662 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label663 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label663 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label664 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label664 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4021 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4021 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4321 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4321 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4621 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4621 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label668 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label668 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label669 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label669 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label670 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label670 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label671 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label671 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label672 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label672 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label673 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label673 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label674 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label674 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4031 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4031 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4331 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4331 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4631 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4631 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label678 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label678 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label679 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label679 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label680 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label680 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label681 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label681 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label682 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label682 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label683 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label683 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label684 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label684 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label685 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label685 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label686 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label686 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label687 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label687 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label688 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label688 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J404001 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J404001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404401 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J404401 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J404101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404501 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J404501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J434101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J434101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J434501 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J434501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J464101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J464101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J464501 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J464501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label697 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label697 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label698 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label698 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label699 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label699 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label700 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label700 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label701 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label701 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label702 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label702 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label703 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label703 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label704 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label704 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label705 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label705 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label706 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label706 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J404002 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J404002 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404402 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J404402 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J404102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404502 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J404502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J434102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J434102 As Global.System.Web.UI.WebControls.TextBox


End Class
