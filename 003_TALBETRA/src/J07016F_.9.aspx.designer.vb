Option Strict On
Option Explicit On


Partial Public Class J07016F画
    Inherits Global.System.Web.UI.Page
    
    '''<summary>
    '''J001225 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001225 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001325 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001325 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J016125 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016125 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001425 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001425 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001525 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001525 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001625 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001625 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001725 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001725 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001825 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001825 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001925 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001925 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2100MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2100MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000124 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000124 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2111MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2111MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label791 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label791 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label792 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label792 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label793 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label793 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label794 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label794 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label795 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label795 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label796 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label796 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label797 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label797 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label798 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label798 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label799 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label799 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label800 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label800 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label801 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label801 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001026 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001026 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001126 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001126 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001226 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001226 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001326 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001326 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J016126 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016126 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001426 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001426 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001526 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001526 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001626 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001626 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001726 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001726 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001826 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001826 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001926 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001926 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2110MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2110MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000125 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000125 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2121MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2121MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label816 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label816 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label817 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label817 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label818 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label818 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label819 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label819 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label820 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label820 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label821 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label821 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label822 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label822 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label823 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label823 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label824 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label824 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label825 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label825 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label826 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label826 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001027 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001027 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001127 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001127 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001227 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001227 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001327 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001327 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J016127 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016127 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001427 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001427 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001527 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001527 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001627 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001627 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001727 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001727 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001827 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001827 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001927 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001927 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J2120MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2120MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J2131MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2131MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J2139MK コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2139MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label840 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label840 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label841 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label841 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label842 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label842 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label843 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label843 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label844 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label844 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label845 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label845 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label846 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label846 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label847 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label847 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label848 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label848 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label849 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label849 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label850 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label850 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J000126 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000126 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001028 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001028 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001128 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001128 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001228 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001228 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001328 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001328 As Global.System.Web.UI.WebControls.TextBox
    
End Class
