Partial Public Class J07016F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''J001650 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001650 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4021MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4021MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1387 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1387 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1388 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1388 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1389 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1389 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1390 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1390 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1391 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1391 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1392 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1392 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1393 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1393 As Global.System.Web.UI.WebControls.Label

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
    '''J016151 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016151 As Global.System.Web.UI.WebControls.TextBox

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
    '''Label1410 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1410 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1411 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1411 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1412 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1412 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1413 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1413 As Global.System.Web.UI.WebControls.Label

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
    '''J016152 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016152 As Global.System.Web.UI.WebControls.TextBox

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
    '''Label1433 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1433 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1434 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1434 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1435 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1435 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1436 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1436 As Global.System.Web.UI.WebControls.Label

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
    '''J016153 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016153 As Global.System.Web.UI.WebControls.TextBox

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
    '''Label1456 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1456 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1457 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1457 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1458 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1458 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1459 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1459 As Global.System.Web.UI.WebControls.Label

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

End Class
