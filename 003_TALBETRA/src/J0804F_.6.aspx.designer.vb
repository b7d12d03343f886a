Partial Public Class J0804F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''J001012コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001012 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001112コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001212コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001312コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001312 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001412コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001412 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001512コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001512 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001612コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001612 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001712コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001712 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001812コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001812 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001912コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001912 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2050MKコントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J2050MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2061MKコントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J2061MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label411コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label411 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label412コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label412 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label413コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label413 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label414コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label414 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label415コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label415 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label416コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label416 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label417コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label417 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label418コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label418 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label419コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label419 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label420コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label420 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001013コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001013 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001113コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001213コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001313コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001313 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001413コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001413 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001513コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001513 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001613コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001613 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001713コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001713 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001813コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001813 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001913コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001913 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2060MKコントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J2060MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2071MKコントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J2071MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label433コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label433 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label434コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label434 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label435コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label435 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label436コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label436 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label437コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label437 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label438コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label438 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label439コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label439 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label440コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label440 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label441コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label441 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label442コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label442 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001014コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001014 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001114コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001214コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001214 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001314コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001314 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001414コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001414 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001514コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001514 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001614コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001614 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001714コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001714 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001814コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001814 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001914コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001914 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2070MKコントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J2070MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label454コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label454 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label455コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label455 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label456コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label456 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label457コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label457 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label458コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label458 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label459コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label459 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label460コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label460 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label461コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label461 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label462コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label462 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2501コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J2501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2502コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J2502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2503コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J2503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2504コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J2504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2505コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J2505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2506コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J2506 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2508コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J2508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2509コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J2509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label471コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label471 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label472コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label472 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label473コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label473 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001615コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J001615 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000115コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents J000115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label476コントロール
    '''</summary>
    '''<remarks>
    '''自動生成
    '''</remarks>
    Protected WithEvents Label476 As Global.System.Web.UI.WebControls.Label
End Class
