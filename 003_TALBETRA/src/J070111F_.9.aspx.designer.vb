Partial Public Class J070111F画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J000142 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000146 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000146 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016146 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016146 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001646 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001646 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label1313 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1313 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3501 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3502 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3503 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3504 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3505 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3508 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3509 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016143 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001643 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001643 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000143 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000147 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000147 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016147 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016147 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001647 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001647 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label1327 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1327 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1328 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1328 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016144 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016144 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001644 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001644 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000144 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000144 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000148 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000148 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016148 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016148 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001648 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001648 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label1335 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1335 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1336 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1336 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1337 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1337 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1338 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1338 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1339 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1339 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1340 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1340 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1341 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1341 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1342 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1342 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1343 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1343 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1344 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1344 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1345 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1345 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1346 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1346 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1347 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1347 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1348 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1348 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1349 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1349 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1350 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1350 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1351 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1351 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1352 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1352 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1353 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1353 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016145 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016145 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001645 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001645 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000145 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000145 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000149 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000149 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016149 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016149 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001649 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001649 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4011MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J4011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1361 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1361 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1362 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1362 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1363 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1363 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1364 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1364 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1365 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1365 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1366 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1366 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1367 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1367 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1368 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1368 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1369 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1369 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1370 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1370 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1371 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1371 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1372 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1372 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1373 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1373 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1374 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1374 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1375 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1375 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1376 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1376 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001046 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001046 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001146 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001146 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001246 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001246 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001346 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001346 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001446 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001446 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001546 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001546 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001746 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001746 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001846 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001846 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001946 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001946 As Global.System.Web.UI.WebControls.TextBox

End Class
