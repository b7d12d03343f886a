Option Strict On
Option Explicit On


Partial Public Class J07011F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''J001908 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001908 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1080MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1080MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1091MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1091MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1099MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1099MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label315 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label315 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label316 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label316 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label317 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label317 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label318 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label318 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label319 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label319 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label320 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label320 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label321 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label321 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label322 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label322 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label323 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label323 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label324 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label324 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label325 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label325 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001009 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001009 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001309 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001309 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001409 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001409 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001509 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001609 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001609 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001709 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001709 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力09 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 入力09 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J001809 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001809 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001909 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001909 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1090MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1090MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1101MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1101MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label341 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label341 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label342 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label342 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label343 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label343 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label344 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label344 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label345 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label345 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label346 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label346 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label347 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label347 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label348 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label348 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label349 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label349 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label350 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label350 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label351 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label351 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001010 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001010 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001310 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001310 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001410 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001410 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001510 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001510 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001610 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001610 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001710 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001710 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001810 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001810 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001910 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001910 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1100MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1100MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1111MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1111MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label367 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label367 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label368 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label368 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label369 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label369 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label370 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label370 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label371 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label371 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label372 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label372 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label373 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label373 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label374 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label374 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label375 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label375 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label376 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label376 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label377 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label377 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001011 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001011 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001311 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001311 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001411 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001411 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001511 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001511 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001611 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001611 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001711 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001711 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001811 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001811 As Global.System.Web.UI.WebControls.TextBox

End Class
