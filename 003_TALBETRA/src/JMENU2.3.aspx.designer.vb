Option Strict On
Option Explicit On


Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    '''<summary>
    '''Y070330FLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070330F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y070330Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070330 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y070340FLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070340F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y070340Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070340 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y070350FLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070350F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y070350Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070350 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y070360FLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070360F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y070360Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070360 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y070410FLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070410F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y070410Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070410 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y07041KLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y07041K As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y070430FLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070430F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y070430Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070430 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y070450FLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070450F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y070450Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070450 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y070460FLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070460F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y070460Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y070460 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y080100FLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y080100F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y080100Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y080100 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y080210FLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y080210F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y080210FZLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y080210FZ As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y080210Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y080210 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y080220FLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y080220F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y080220Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y080220 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y080310FLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y080310F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y080310Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y080310 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y080320FLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y080320F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y080320Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y080320 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y080400FLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y080400F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y080400Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y080400 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060010Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060010 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060010ZLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060010Z As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060020Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060020 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060030Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060030 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060040Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060040 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060050Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060050 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060060Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060060 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y0600B0Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y0600B0 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060110Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060110 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060110ZLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060110Z As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060111Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060111 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060111ZLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060111Z As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060112Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060112 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060112ZLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060112Z As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060113Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060113 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060113ZLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060113Z As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060114Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060114 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060114ZLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060114Z As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060120Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060120 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060121Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060121 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060122Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060122 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060123Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060123 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060124Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060124 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060210Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060210 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060210ZLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060210Z As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060220Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060220 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060310Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060310 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060310ZLabel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060310Z As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060320Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060320 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y060400Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y060400 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y090010Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y090010 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y090020Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y090020 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y090030Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y090030 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y090040Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y090040 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y090050Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y090050 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y090060Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y090060 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y090110Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y090110 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y090111Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y090111 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y090112Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y090112 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y090120Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y090120 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y090121Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y090121 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y090122Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y090122 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y090210Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y090210 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Y090220Label control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents 有無Y090220 As Global.System.Web.UI.WebControls.Label

End Class
