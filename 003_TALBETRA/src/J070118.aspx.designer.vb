Partial Public Class J07011F画
    Inherits Global.System.Web.UI.Page

    Protected WithEvents J001902 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J1020MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J1031MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label159 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label160 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label161 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label162 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label163 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label164 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label165 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label166 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label167 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label168 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label169 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J000103 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001003 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001103 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001203 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001303 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J016103 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001403 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001503 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001603 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001703 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001803 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001903 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J1030MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J1041MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label185 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label186 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label187 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label188 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label189 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label190 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label191 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label192 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label193 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label194 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label195 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J000104 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001004 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001104 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001204 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001304 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J016104 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001404 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001504 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001604 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001704 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001804 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001904 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J1040MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J1051MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label211 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label212 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label213 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label214 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label215 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label216 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label217 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label218 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label219 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label220 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label221 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J000105 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001005 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001105 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001205 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001305 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J016105 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001405 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001505 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001605 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001705 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001805 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J001905 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J1050MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J1061MK As Global.System.Web.UI.WebControls.Label
End Class
