Option Strict On
Option Explicit On


Partial Public Class HJERR様
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''正誤109 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤110 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤111 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤112 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤113 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤114 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤115 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤116 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤116 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤117 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤117 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤118 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤119 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤120 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤120 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤121 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤122 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤123 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤124 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤124 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤125 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤125 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤126 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤126 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤127 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤127 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤128 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤128 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤129 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤129 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤130 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤130 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤131 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤131 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤132 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤132 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤133 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤134 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤134 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤135 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤135 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤136 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤136 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤137 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤137 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤138 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤138 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤139 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤139 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤140 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤140 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤141 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤142 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤143 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤144 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤144 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤145 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤145 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤146 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤146 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤147 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤147 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤148 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤148 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤149 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤149 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤150 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤150 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤151 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤151 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤152 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤152 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤153 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤153 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤154 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤154 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤155 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤155 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤156 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤156 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤157 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤157 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤158 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤158 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤159 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤159 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤160 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤160 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤161 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤161 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤162 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤162 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤163 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤163 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤164 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤164 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤165 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤165 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤166 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤166 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤167 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤167 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤168 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤168 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤169 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤169 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤170 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤170 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤171 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤171 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤172 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤172 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤173 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤173 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤174 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤174 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤175 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤175 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤176 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤176 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤177 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤177 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤178 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤178 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤179 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤179 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤180 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤180 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤181 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤181 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤182 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤182 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤183 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤183 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤184 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 正誤184 As Global.System.Web.UI.WebControls.TextBox

End Class
