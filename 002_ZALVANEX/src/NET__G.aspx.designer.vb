Partial Public Class NET読選G
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''SELNM120 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SELNM120 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD101 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD102 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD103 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD104 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD105 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD106 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD107 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD108 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD109 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD110 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD111 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD112 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD113 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD114 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD115 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD116 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD116 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD117 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD117 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD118 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD119 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HCD120 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HCD120 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME101 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME102 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME103 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME104 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME105 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME106 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME107 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME108 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME109 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME110 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME111 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME112 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME113 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME114 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME115 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME116 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME116 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME117 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME117 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME118 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME119 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''HNAME120 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HNAME120 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI101 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI102 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI103 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI104 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI105 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI106 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI107 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI108 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI109 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI110 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI111 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI112 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI113 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI114 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI115 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI116 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI116 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI117 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI117 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI118 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI119 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TUKI120 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TUKI120 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無101 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無102 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無103 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無104 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無105 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無106 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無107 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無108 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無109 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無110 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無111 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無112 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無113 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''存在有無114 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 存在有無114 As Global.System.Web.UI.WebControls.TextBox

End Class
