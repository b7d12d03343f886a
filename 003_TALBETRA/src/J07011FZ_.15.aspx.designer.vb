Partial Public Class J07011FZ画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J001843 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001843 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001943 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001943 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3130MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3130MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3141MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3141MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1313 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1313 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1314 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1314 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1315 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1315 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1316 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1316 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1317 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1317 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1318 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1318 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1319 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1319 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1320 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1320 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1321 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1321 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016140 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016140 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001640 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001640 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000140 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000140 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001044 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001044 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001144 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001144 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001244 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001244 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001344 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001344 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001444 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001444 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001544 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001544 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001744 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001744 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001844 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001844 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001944 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001944 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3140MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3140MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3151MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3151MK As Global.System.Web.UI.WebControls.Label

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
    '''J016141 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001641 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001641 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000141 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J000141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001045 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001045 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001145 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001145 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001245 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001245 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001345 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001345 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001445 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001445 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001545 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001545 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001745 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001745 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001845 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001845 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001945 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001945 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3150MK control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J3150MK As Global.System.Web.UI.WebControls.Label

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
    '''J016142 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J016142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001642 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents J001642 As Global.System.Web.UI.WebControls.TextBox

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
    '''Label1376 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1376 As Global.System.Web.UI.WebControls.Label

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
    '''Label1392 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Label1392 As Global.System.Web.UI.WebControls.Label
End Class
