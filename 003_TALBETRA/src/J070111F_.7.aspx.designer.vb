Option Strict On
Option Explicit On

Partial Public Class J070111F画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J2501 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2502 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2503 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2311 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2311 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2504 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2505 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2506 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2506 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2508 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2509 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J2509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label936 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label936 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000130 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000130 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label938 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label938 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label939 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label939 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label940 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label940 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label941 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label941 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label942 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label942 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label943 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label943 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label944 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label944 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label945 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label945 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label946 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label946 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label947 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label947 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label948 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label948 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label949 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label949 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label950 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label950 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label951 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label951 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label952 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label952 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label953 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label953 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label954 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label954 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label955 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label955 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label956 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label956 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label957 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label957 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label958 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label958 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label959 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label959 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3011MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label961 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label961 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label962 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label962 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label963 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label963 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label964 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label964 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label965 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label965 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label966 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label966 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label967 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label967 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label968 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label968 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label969 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label969 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label970 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label970 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label971 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label971 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label972 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label972 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label973 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label973 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label974 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label974 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label975 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label975 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label976 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label976 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001031 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001031 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001131 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001131 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001231 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001231 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001331 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001331 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001431 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001431 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001531 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001531 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001731 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001731 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001831 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001831 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001931 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001931 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3010MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3010MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3021MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3021MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label988 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label988 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label989 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label989 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label990 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label990 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label991 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label991 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label992 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label992 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label993 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label993 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label994 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label994 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label995 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label995 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label996 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label996 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001032 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001032 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001132 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001132 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001232 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001232 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001332 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001332 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001432 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001432 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001532 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001532 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001732 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001732 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001832 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001832 As Global.System.Web.UI.WebControls.TextBox

End Class
