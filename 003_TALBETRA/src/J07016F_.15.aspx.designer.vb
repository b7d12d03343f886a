Option Strict On
Option Explicit On


Partial Public Class J07016F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''J016146 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016146 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001646 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001646 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label1310 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1310 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3501 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3502 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3503 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3504 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3505 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3508 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3509 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016143 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001643 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001643 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000143 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000147 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000147 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016147 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016147 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001647 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001647 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label1324 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1324 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1325 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1325 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016144 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016144 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001644 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001644 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000144 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000144 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000148 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000148 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016148 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016148 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001648 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001648 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label1332 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1332 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1333 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1333 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1334 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1334 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1335 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1335 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1336 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1336 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1337 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1337 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1338 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1338 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1339 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1339 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1340 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1340 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1341 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1341 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1342 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1342 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1343 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1343 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1344 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1344 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1345 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1345 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1346 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1346 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1347 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1347 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1348 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1348 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1349 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1349 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J016145 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016145 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001645 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001645 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000145 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000145 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000149 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000149 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016149 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016149 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001649 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001649 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4011MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1357 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1357 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1358 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1358 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1359 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1359 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1360 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1360 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1361 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1361 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1362 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1362 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1363 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1363 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1364 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1364 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1365 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1365 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1366 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1366 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1367 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1367 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1368 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1368 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1369 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1369 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1370 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1370 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1371 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1371 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1372 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1372 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001046 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001046 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001146 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001146 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001246 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001246 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001346 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001346 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001446 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001446 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001546 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001546 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001746 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001746 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001846 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001846 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001946 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001946 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4010MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4010MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000150 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000150 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016150 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016150 As Global.System.Web.UI.WebControls.TextBox

End Class
