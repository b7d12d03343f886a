Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    '''<summary>
    '''SEL_092 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_092 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_093 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_093 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_106 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_106 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_107 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_107 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_108 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_108 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_109 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_109 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_110 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_110 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_111 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_111 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_112 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_112 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_113 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_113 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_114 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_114 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_115 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_115 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_128 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_128 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_129 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_129 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_130 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_130 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_131 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_131 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_132 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_132 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_133 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_133 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_134 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_134 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_135 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_135 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_136 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_136 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_137 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_137 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_138 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_138 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_139 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_139 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_140 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_140 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_141 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_141 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_142 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_142 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_143 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_143 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_144 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_144 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_145 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_145 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_146 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_146 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_147 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_147 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_148 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_148 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_149 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_149 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_150 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_150 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_151 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_151 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_152 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_152 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_153 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_153 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_154 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_154 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_155 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_155 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_156 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_156 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_157 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_157 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_158 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SEL_158 As Global.System.Web.UI.WebControls.CheckBox
End Class
