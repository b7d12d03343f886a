Partial Public Class J07011FZ画
    Inherits System.Web.UI.Page

    '''<summary>
    '''Label1394 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1394 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016144 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J016144 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001644 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001644 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000144 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J000144 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000148 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J000148 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016148 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J016148 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001648 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001648 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label1402 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1402 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1403 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1403 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1404 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1404 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1405 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1405 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1406 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1406 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1407 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1407 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1408 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1408 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1409 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1409 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1411 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1411 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1412 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1412 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1413 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1413 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1414 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1414 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1415 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1415 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1416 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1416 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1417 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1417 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1418 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1418 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1419 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1419 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1420 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1420 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1421 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1421 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016145 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J016145 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001645 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001645 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000145 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J000145 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000149 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J000149 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016149 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J016149 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001649 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001649 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4011MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J4011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1430 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1430 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1431 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1431 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1432 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1432 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1433 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1433 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1434 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1434 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1435 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1435 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1436 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1436 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1437 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1437 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1438 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1438 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1439 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1439 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1440 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1440 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1441 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1441 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1442 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1442 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1443 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1443 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1444 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1444 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1445 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1445 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001046 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001046 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001146 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001146 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001246 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001246 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001346 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001346 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001446 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001446 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001546 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001546 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001746 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001746 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001846 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001846 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001946 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001946 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4010MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J4010MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000150 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J000150 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016150 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J016150 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001650 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001650 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4021MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J4021MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1462 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1462 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1463 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1463 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1464 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1464 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1465 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1465 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1466 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1466 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1467 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1467 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1468 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1468 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1469 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1469 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1470 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents Label1470 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001047 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001047 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001147 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001147 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001247 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001247 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001347 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001347 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001447 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改欄位宣告，從 Designer 檔將欄位移至程式碼後置檔。
    '''</remarks>
    Protected WithEvents J001447 As Global.System.Web.UI.WebControls.TextBox

End Class
