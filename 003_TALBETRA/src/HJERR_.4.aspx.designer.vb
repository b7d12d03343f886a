Option Strict On
Option Explicit On


Partial Public Class HJERR様
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''詳細130 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細130 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細131 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細131 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細132 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細132 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細133 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細133 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細134 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細134 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細135 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細135 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細136 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細136 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細137 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細137 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細138 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細138 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細139 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細139 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細140 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細140 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細141 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細141 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細142 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細142 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細143 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細143 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細144 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細144 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細145 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細145 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細146 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細146 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細147 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細147 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細148 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細148 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細149 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細149 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細150 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細150 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細151 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細151 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細152 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細152 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細153 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細153 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細154 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細154 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細155 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細155 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細156 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細156 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細157 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細157 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細158 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細158 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細159 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細159 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細160 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細160 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細161 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細161 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細162 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細162 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細163 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細163 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細164 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細164 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細165 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細165 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細166 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細166 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細167 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細167 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細168 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細168 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細169 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細169 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細170 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細170 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細171 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細171 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細172 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細172 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細173 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細173 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細174 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細174 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細175 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細175 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''詳細176 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 詳細176 As Global.System.Web.UI.WebControls.Button

End Class
