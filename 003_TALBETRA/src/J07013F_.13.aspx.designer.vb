Option Strict On
Option Explicit On


Partial Public Class J07013F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label1394 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1394 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1395 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1395 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1396 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1396 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1397 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1397 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1398 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1398 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1399 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1399 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001047 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001047 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001147 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001147 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001247 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001247 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001347 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001347 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001447 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001447 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001547 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001547 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001747 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001747 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001847 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001847 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001947 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001947 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4020MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4020MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000151 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000151 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001651 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001651 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4031MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4031MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1414 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1414 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1415 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1415 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1416 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1416 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1417 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1417 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1418 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1418 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1419 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1419 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1420 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1420 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1421 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1421 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1422 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1422 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001048 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001048 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001148 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001148 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001248 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001248 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001348 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001348 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001448 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001448 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001548 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001548 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001748 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001748 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001848 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001848 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001948 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001948 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4030MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4030MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000152 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000152 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001652 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001652 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4041MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4041MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1437 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1437 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1438 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1438 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1439 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1439 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1440 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1440 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1441 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1441 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1442 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1442 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1443 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1443 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1444 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1444 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1445 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1445 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001049 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001049 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001149 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001149 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001249 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001249 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001349 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001349 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001449 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001449 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001549 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001549 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001749 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001749 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001849 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001849 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001949 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001949 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4040MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4040MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000153 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000153 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001653 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001653 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4051MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4051MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1460 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1460 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1461 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1461 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1462 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1462 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1463 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1463 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1464 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1464 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1465 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1465 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1466 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1466 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1467 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1467 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1468 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1468 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001050 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001050 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001150 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001150 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001250 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001250 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001350 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001350 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001450 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001450 As Global.System.Web.UI.WebControls.TextBox
End Class
