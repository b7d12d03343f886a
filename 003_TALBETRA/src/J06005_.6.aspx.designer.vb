Option Strict On
Option Explicit On


Partial Public Class J06005画

    '''<summary>
    '''J304404 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304404 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304504 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label327 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label327 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label328 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label328 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label329 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label329 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label330 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label330 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J304005 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304005 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304105 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304405 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304405 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304505 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label335 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label335 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label336 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label336 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label337 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label337 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label338 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label338 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J304006 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304006 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304106 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304406 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304406 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304506 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304506 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label343 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label343 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label344 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label344 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label345 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label345 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label346 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label346 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J304007 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304007 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304107 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304407 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304407 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304507 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304507 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label351 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label351 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label352 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label352 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label353 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label353 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label354 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label354 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J304008 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304008 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304108 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304408 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304408 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304508 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label359 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label359 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label360 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label360 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label361 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label361 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label362 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label362 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J304009 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304009 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304109 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304409 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304409 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J304509 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J304509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label367 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label367 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label368 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label368 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label369 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label369 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label370 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label370 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3201 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3205 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label373 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label373 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label374 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label374 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label375 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label375 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label376 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label376 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label377 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label377 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label378 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label378 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J3211 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J3215 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J3215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label382 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label382 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label383 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label383 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label384 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label384 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label385 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label385 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4021 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4021 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label387 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label387 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label388 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label388 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label389 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label389 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4031 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4031 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label391 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label391 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label392 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label392 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label393 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label393 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label394 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label394 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label395 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label395 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J404001 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J404001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404101 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J404101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404401 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J404401 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J404501 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J404501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label400 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label400 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label401 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label401 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label402 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label402 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label403 コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label403 As Global.System.Web.UI.WebControls.Label

End Class
