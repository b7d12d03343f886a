Partial Public Class J070211FZ画
    Inherits System.Web.UI.Page

    '''<summary>
    '''Label1330 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1330 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1331 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1331 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1332 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1332 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1333 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1333 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1334 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1334 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1335 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1335 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1336 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1336 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1337 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1337 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1338 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1338 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1339 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1339 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1340 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1340 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1341 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1341 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1342 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1342 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1343 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1343 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1344 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1344 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1345 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1345 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1346 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1346 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1347 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1347 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1348 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1348 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1349 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1349 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4011MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1351 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1351 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1352 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1352 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1353 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1353 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1354 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1354 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1355 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1355 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1356 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1356 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1357 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1357 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1358 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1358 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1359 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1359 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1360 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1360 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1361 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1361 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1362 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1362 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1363 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1363 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1364 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1364 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1365 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1365 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1366 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1366 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分46 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分46 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001046 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001046 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001146 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001146 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001246 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001246 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001346 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001346 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001446 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001446 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001546 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001546 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001746 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001746 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001846 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001846 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001946 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001946 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4010MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4010MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4021MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4021MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1379 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1379 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1380 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1380 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1381 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1381 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1382 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1382 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1383 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1383 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1384 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1384 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1385 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1385 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1386 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1386 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1387 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1387 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分47 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分47 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001047 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001047 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001147 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001147 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001247 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001247 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001347 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001347 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001447 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001447 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001547 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001547 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001747 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001747 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001847 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001847 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001947 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001947 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4020MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4020MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4031MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4031MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1400 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1400 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1401 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1401 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1402 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1402 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1403 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1403 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1404 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1404 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1405 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1405 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1406 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成フィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1406 As Global.System.Web.UI.WebControls.Label

End Class
