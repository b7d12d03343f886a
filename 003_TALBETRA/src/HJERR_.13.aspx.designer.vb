Option Strict On
Option Explicit On


Partial Public Class HJERR様
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''KBN065 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN065 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN066 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN066 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN067 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN067 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN068 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN068 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN069 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN069 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN070 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN070 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN071 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN071 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN072 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN072 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN073 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN073 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN074 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN074 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN075 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN075 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN076 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN076 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN077 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN077 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN078 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN078 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN079 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN079 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN080 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN080 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN081 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN081 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN082 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN082 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN083 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN083 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN084 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN084 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN085 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN085 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN086 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN086 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN087 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN087 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN088 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN088 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN089 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN089 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN090 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN090 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN091 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN091 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN092 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN092 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN093 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN093 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN094 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN094 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN095 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN095 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN096 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN096 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN097 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN097 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN098 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN098 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN099 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN099 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN100 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN100 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN101 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN102 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN103 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN104 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN105 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN106 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN107 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN108 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN109 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN110 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN111 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN112 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN113 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN114 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN115 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN116 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN116 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN117 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN117 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN118 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN119 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN120 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN120 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN121 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN122 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN123 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN124 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN124 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN125 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN125 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN126 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN126 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN127 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN127 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN128 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN128 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN129 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN129 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN130 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN130 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN131 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN131 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN132 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN132 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN133 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN134 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN134 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN135 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN135 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN136 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN136 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN137 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN137 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN138 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN138 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN139 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN139 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''KBN140 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents KBN140 As Global.System.Web.UI.WebControls.TextBox

End Class
