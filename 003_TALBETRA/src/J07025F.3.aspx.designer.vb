Option Strict On
Option Explicit On


Partial Public Class J07025F画

    '''<summary>
    '''NENDO control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0151 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J0151 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1011MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1040MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1040MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1051MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1051MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1050MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1050MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1061MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1061MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1060MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1060MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1071MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1071MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1070MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1070MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1081MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1081MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1080MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1080MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1091MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1091MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1090MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1090MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1501 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1502 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1503 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1504 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1505 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1506 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1506 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1508 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1509 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J1509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2011MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2010MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2010MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2021MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2021MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2020MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2020MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2031MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2031MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2030MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2030MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2041MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2041MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2040MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2040MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2051MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2051MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2050MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2050MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2061MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2061MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2060MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2060MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2071MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2071MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2070MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2070MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2081MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2081MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2080MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2080MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2091MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2091MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2090MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2090MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2501 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2502 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2503 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2504 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2505 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2506 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2506 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2508 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2509 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J2509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3011MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J3011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3010MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J3010MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3021MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J3021MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3090MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J3090MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3501 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J3501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3502 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J3502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3503 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J3503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3504 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J3504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3505 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J3505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3508 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J3508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3509 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J3509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4011MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4010MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4010MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4021MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4021MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4020MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4020MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4031MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4031MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4030MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4030MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4041MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4041MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4040MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4040MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4051MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4051MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4050MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4050MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4061MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4061MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4060MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4060MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4071MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4071MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4070MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4070MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4081MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4081MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4080MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4080MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4091MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4091MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4090MK control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4090MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4501 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4502 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4503 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4504 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4505 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4508 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4509 control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents J4509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''TCD control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''HCD control.
    '''</summary>
    '''<remarks>
    '''auto-generated field.
    '''</remarks>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label
End Class
