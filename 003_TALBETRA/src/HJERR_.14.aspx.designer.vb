Partial Public Class HJERR様
    Inherits System.Web.UI.Page

    '''<summary>
    '''KBN141 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN142 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN143 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN144 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN144 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN145 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN145 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN146 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN146 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN147 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN147 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN148 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN148 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN149 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN149 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN150 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN150 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN151 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN151 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN152 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN152 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN153 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN153 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN154 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN154 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN155 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN155 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN156 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN156 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN157 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN157 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN158 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN158 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN159 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN159 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN160 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN160 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN161 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN161 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN162 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN162 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN163 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN163 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN164 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN164 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN165 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN165 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN166 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN166 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN167 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN167 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN168 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN168 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN169 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN169 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN170 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN170 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN171 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN171 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN172 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN172 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN173 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN173 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN174 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN174 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN175 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN175 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN176 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN176 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN177 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN177 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN178 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN178 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN179 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN179 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN180 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN180 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN181 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN181 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN182 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN182 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN183 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN183 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN184 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN184 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN185 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN185 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN186 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN186 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN187 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN187 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN188 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN188 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN189 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN189 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN190 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN190 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN191 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN191 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN192 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN192 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN193 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN193 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN194 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN194 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN195 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN195 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN196 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN196 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN197 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN197 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN198 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN198 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN199 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN199 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN200 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN200 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN201 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN202 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN203 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN204 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN204 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN205 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN206 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN206 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN207 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN208 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN209 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN210 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN211 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN212 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN213 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN214 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN214 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN215 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN216 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN216 As Global.System.Web.UI.WebControls.TextBox
End Class
