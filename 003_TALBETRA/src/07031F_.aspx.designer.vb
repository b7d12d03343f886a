Option Strict On
Option Explicit On


Partial Public Class J07031F画
    Inherits System.Web.UI.Page

    '''<summary>
    '''Label833 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label833 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label834 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label834 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label835 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label835 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label836 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label836 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label837 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label837 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label838 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label838 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label839 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label839 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label840 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label840 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label841 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label841 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001027 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J001027 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001127 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J001127 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001227 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J001227 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001327 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J001327 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001427 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J001427 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001527 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J001527 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001727 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J001727 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001827 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J001827 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001927 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J001927 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3090MK control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J3090MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000132 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J000132 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001632 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J001632 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label860 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label860 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label861 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label861 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label862 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label862 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label863 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label863 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label864 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label864 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label865 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label865 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label866 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label866 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label867 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label867 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3501 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J3501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3502 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J3502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3503 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J3503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3504 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J3504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3505 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J3505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3508 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J3508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3509 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J3509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000133 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J000133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001633 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J001633 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label877 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label877 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000134 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J000134 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001634 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J001634 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label880 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label880 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label881 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label881 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label882 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label882 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label883 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label883 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label884 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label884 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label885 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label885 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label886 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label886 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label887 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label887 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label888 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label888 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000135 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J000135 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001635 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J001635 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label891 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label891 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label892 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label892 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label893 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label893 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label894 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label894 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label895 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label895 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label896 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label896 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label897 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label897 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label898 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label898 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label899 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label899 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label900 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label900 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label901 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label901 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4011MK control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents J4011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label903 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label903 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label904 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label904 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label905 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label905 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label906 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label906 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label907 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label907 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label908 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label908 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label909 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label909 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label910 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label910 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label911 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label911 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label912 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label912 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label913 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label913 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label914 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label914 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label915 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label915 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label916 control.
    '''</summary>
    '''<remarks>
    '''Field Auto-generation.
    '''</remarks>
    Protected WithEvents Label916 As Global.System.Web.UI.WebControls.Label
End Class
