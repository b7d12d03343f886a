Option Strict On
Option Explicit On


Partial Public Class J070112F画

    '''<summary>
    '''J001409 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001409 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001509 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001609 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001609 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001709 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001709 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力09 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 入力09 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J001809 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001809 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001909 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001909 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1090MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1090MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1101MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1101MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label330 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label330 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label331 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label331 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label332 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label332 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label333 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label333 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label335 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label335 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label336 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label336 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label337 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label337 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label338 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label338 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label339 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label339 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label340 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label340 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001010 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001010 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001310 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001310 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001410 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001410 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001510 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001510 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001610 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001610 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001710 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001710 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001810 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001810 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001910 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001910 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1100MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1100MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1111MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1111MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label355 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label355 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label356 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label356 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label357 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label357 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label358 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label358 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label360 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label360 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label361 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label361 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label362 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label362 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label363 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label363 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label364 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label364 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label365 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label365 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001011 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001011 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001311 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001311 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001411 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001411 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001511 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001511 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001611 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001611 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001711 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001711 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001811 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001811 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001911 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001911 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1110MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1110MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1121MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1121MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label380 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label380 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label381 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label381 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label382 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label382 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label383 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label383 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label385 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label385 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label386 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label386 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label387 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label387 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label388 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label388 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label389 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label389 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label390 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label390 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001012 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001012 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001212 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001312 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001312 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001412 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001412 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001512 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001512 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001612 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001612 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001712 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001712 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001812 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001812 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001912 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001912 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J1120MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J1120MK As Global.System.Web.UI.WebControls.Label

End Class
