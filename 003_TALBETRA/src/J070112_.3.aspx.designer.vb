Partial Public Class J070112画
    Inherits System.Web.UI.Page

    Protected WithEvents Label165 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label168 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label169 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label170 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label171 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label172 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label173 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label174 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label175 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label176 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label177 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label178 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0051 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0052 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0053 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0055 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0056 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0057 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents 入力03 As Global.System.Web.UI.WebControls.CheckBox

    Protected WithEvents J0058 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0059 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents Label188 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label189 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label190 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label191 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label192 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label193 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label194 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label195 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label196 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0061 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0062 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0063 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents Label200 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label201 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label202 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label203 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label204 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label205 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label206 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label207 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label208 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label209 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label210 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label211 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label212 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0071MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0073MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label215 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label216 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label217 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label218 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label219 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label220 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label221 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label222 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label223 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label224 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label225 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label226 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label227 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label228 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents Label229 As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0071 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0072 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0073 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0075 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0076 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents 入力04 As Global.System.Web.UI.WebControls.CheckBox

    Protected WithEvents J0078 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0079 As Global.System.Web.UI.WebControls.TextBox

    Protected WithEvents J0081MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0082MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0083MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0085MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0086MK As Global.System.Web.UI.WebControls.Label

    Protected WithEvents J0088MK As Global.System.Web.UI.WebControls.Label

End Class
