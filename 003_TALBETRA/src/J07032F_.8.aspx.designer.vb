Option Strict On
Option Explicit On


Partial Public Class J07032F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''J001523 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001523 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001723 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001723 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001823 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001823 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001923 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001923 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3050MK 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J3050MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000128 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J000128 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001628 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001628 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3061MK 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J3061MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label756 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label756 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label757 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label757 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label758 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label758 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label759 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label759 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label760 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label760 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label761 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label761 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label762 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label762 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label763 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label763 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label764 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label764 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001626 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001626 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000126 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J000126 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001024 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001024 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001124 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001124 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001224 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001224 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001324 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001324 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001424 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001424 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001524 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001524 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001724 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001724 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001824 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001824 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001924 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001924 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3060MK 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J3060MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000129 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J000129 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001629 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001629 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3071MK 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J3071MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label782 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label782 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001627 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001627 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000127 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J000127 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label785 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label785 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label786 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label786 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label787 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label787 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label788 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label788 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label789 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label789 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label790 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label790 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label791 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label791 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label792 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label792 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001025 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001025 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001125 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001125 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001225 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001225 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001325 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001325 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001425 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001425 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001525 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001525 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001725 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001725 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001825 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001825 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001925 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001925 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3070MK 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J3070MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000130 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J000130 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001630 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001630 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3081MK 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J3081MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label808 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label808 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label809 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label809 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label810 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label810 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label811 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label811 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label812 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label812 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label813 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label813 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label814 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label814 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label815 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label815 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label816 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label816 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001026 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001026 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001126 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001126 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001226 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001226 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001326 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001326 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001426 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001426 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001526 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001526 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001726 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001726 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001826 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001826 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001926 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001926 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3080MK 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J3080MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000131 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J000131 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001631 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J001631 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3091MK 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要修改，請將宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J3091MK As Global.System.Web.UI.WebControls.Label

End Class
