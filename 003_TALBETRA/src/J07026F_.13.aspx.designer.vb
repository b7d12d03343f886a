Partial Public Class J07026F画
    Inherits System.Web.UI.Page

    '''<summary>
    '''Label945 control.
    '''</summary>
    Protected WithEvents Label945 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001032 control.
    '''</summary>
    Protected WithEvents J001032 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001132 control.
    '''</summary>
    Protected WithEvents J001132 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001232 control.
    '''</summary>
    Protected WithEvents J001232 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001332 control.
    '''</summary>
    Protected WithEvents J001332 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001432 control.
    '''</summary>
    Protected WithEvents J001432 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001532 control.
    '''</summary>
    Protected WithEvents J001532 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001732 control.
    '''</summary>
    Protected WithEvents J001732 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001832 control.
    '''</summary>
    Protected WithEvents J001832 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001932 control.
    '''</summary>
    Protected WithEvents J001932 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4050MK control.
    '''</summary>
    Protected WithEvents J4050MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4061MK control.
    '''</summary>
    Protected WithEvents J4061MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label957 control.
    '''</summary>
    Protected WithEvents Label957 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label958 control.
    '''</summary>
    Protected WithEvents Label958 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label959 control.
    '''</summary>
    Protected WithEvents Label959 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label960 control.
    '''</summary>
    Protected WithEvents Label960 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label961 control.
    '''</summary>
    Protected WithEvents Label961 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label962 control.
    '''</summary>
    Protected WithEvents Label962 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label963 control.
    '''</summary>
    Protected WithEvents Label963 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label964 control.
    '''</summary>
    Protected WithEvents Label964 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label965 control.
    '''</summary>
    Protected WithEvents Label965 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001033 control.
    '''</summary>
    Protected WithEvents J001033 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001133 control.
    '''</summary>
    Protected WithEvents J001133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001233 control.
    '''</summary>
    Protected WithEvents J001233 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001333 control.
    '''</summary>
    Protected WithEvents J001333 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001433 control.
    '''</summary>
    Protected WithEvents J001433 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001533 control.
    '''</summary>
    Protected WithEvents J001533 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001733 control.
    '''</summary>
    Protected WithEvents J001733 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001833 control.
    '''</summary>
    Protected WithEvents J001833 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001933 control.
    '''</summary>
    Protected WithEvents J001933 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4060MK control.
    '''</summary>
    Protected WithEvents J4060MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4071MK control.
    '''</summary>
    Protected WithEvents J4071MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label977 control.
    '''</summary>
    Protected WithEvents Label977 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label978 control.
    '''</summary>
    Protected WithEvents Label978 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label979 control.
    '''</summary>
    Protected WithEvents Label979 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label980 control.
    '''</summary>
    Protected WithEvents Label980 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label981 control.
    '''</summary>
    Protected WithEvents Label981 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label982 control.
    '''</summary>
    Protected WithEvents Label982 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label983 control.
    '''</summary>
    Protected WithEvents Label983 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label984 control.
    '''</summary>
    Protected WithEvents Label984 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label985 control.
    '''</summary>
    Protected WithEvents Label985 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001034 control.
    '''</summary>
    Protected WithEvents J001034 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001134 control.
    '''</summary>
    Protected WithEvents J001134 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001234 control.
    '''</summary>
    Protected WithEvents J001234 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001334 control.
    '''</summary>
    Protected WithEvents J001334 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001434 control.
    '''</summary>
    Protected WithEvents J001434 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001534 control.
    '''</summary>
    Protected WithEvents J001534 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001734 control.
    '''</summary>
    Protected WithEvents J001734 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001834 control.
    '''</summary>
    Protected WithEvents J001834 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001934 control.
    '''</summary>
    Protected WithEvents J001934 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4070MK control.
    '''</summary>
    Protected WithEvents J4070MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4081MK control.
    '''</summary>
    Protected WithEvents J4081MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label997 control.
    '''</summary>
    Protected WithEvents Label997 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label998 control.
    '''</summary>
    Protected WithEvents Label998 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label999 control.
    '''</summary>
    Protected WithEvents Label999 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1000 control.
    '''</summary>
    Protected WithEvents Label1000 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1001 control.
    '''</summary>
    Protected WithEvents Label1001 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1002 control.
    '''</summary>
    Protected WithEvents Label1002 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1003 control.
    '''</summary>
    Protected WithEvents Label1003 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1004 control.
    '''</summary>
    Protected WithEvents Label1004 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1005 control.
    '''</summary>
    Protected WithEvents Label1005 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001035 control.
    '''</summary>
    Protected WithEvents J001035 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001135 control.
    '''</summary>
    Protected WithEvents J001135 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001235 control.
    '''</summary>
    Protected WithEvents J001235 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001335 control.
    '''</summary>
    Protected WithEvents J001335 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001435 control.
    '''</summary>
    Protected WithEvents J001435 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001535 control.
    '''</summary>
    Protected WithEvents J001535 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001735 control.
    '''</summary>
    Protected WithEvents J001735 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001835 control.
    '''</summary>
    Protected WithEvents J001835 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001935 control.
    '''</summary>
    Protected WithEvents J001935 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4080MK control.
    '''</summary>
    Protected WithEvents J4080MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4091MK control.
    '''</summary>
    Protected WithEvents J4091MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1017 control.
    '''</summary>
    Protected WithEvents Label1017 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1018 control.
    '''</summary>
    Protected WithEvents Label1018 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1019 control.
    '''</summary>
    Protected WithEvents Label1019 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1020 control.
    '''</summary>
    Protected WithEvents Label1020 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1021 control.
    '''</summary>
    Protected WithEvents Label1021 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1022 control.
    '''</summary>
    Protected WithEvents Label1022 As Global.System.Web.UI.WebControls.Label
End Class
