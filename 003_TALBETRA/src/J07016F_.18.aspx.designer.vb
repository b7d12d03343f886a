Option Strict On
Option Explicit On


Partial Public Class J07016F画
    Inherits Global.System.Web.UI.Page
    
    '''<summary>
    '''J001453 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001453 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001553 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001553 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001753 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001753 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001853 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001853 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001953 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001953 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J016157 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016157 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001657 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001657 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4080MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4080MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4091MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4091MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1548 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1548 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1549 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1549 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1550 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1550 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1551 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1551 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1552 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1552 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1553 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1553 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1554 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1554 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1555 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1555 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1556 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1556 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000158 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000158 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J016158 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016158 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001658 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001658 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001054 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001054 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001154 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001154 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001254 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001254 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001354 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001354 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001454 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001454 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001554 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001554 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001754 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001754 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001854 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001854 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001954 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001954 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4090MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4090MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4101MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4101MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1571 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1571 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1572 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1572 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1573 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1573 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1574 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1574 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1575 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1575 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1576 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1576 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1577 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1577 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1578 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1578 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1579 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1579 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000159 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000159 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J016159 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016159 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001659 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001659 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001055 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001055 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001155 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001155 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001255 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001255 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001355 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001355 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001455 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001455 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001555 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001555 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001755 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001755 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001855 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001855 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001955 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001955 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4100MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4100MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1593 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1593 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4111MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4111MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1595 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1595 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1596 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1596 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1597 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1597 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1598 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1598 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1599 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1599 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1600 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1600 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1601 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1601 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1602 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1602 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000160 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000160 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J016160 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016160 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001660 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001660 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001056 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001056 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001156 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001156 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001256 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001256 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001356 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001356 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001456 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001456 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001556 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001556 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001756 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001756 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001856 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001856 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001956 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001956 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4110MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから codebehind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4110MK As Global.System.Web.UI.WebControls.Label
    
End Class
