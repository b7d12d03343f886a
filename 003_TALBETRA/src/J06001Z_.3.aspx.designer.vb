Partial Public Class J06001Z画
    Inherits System.Web.UI.Page

    Protected WithEvents J104207 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104707 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104807 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104407 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104507 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J1112MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J1117MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J1118MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label157 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label158 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label159 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label160 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label161 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label162 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label163 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label164 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J104008 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104108 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J200108 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104208 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104708 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104808 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104408 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104508 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J1122MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J1127MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J1128MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label176 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label177 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label178 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label179 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label180 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label181 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label182 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J104009 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104109 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J200109 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104209 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104709 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104809 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104409 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104509 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J1132MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J1137MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J1138MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label194 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label195 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label196 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label197 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label198 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label199 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label200 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J104010 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104110 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J200110 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104210 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104710 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104810 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104410 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104510 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J1142MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J1147MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J1148MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label212 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label213 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label214 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label215 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label216 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label217 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label218 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J104011 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104111 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J200111 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104211 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104711 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104811 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104411 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J104511 As Global.System.Web.UI.WebControls.TextBox

End Class
