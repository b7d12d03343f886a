Partial Public Class J08031F画
    Inherits System.Web.UI.Page

    '''<summary>
    '''Label310 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label310 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label311 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label311 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label312 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label312 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label313 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label313 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label314 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label314 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label315 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label315 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label316 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label316 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label317 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label317 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000111 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J000111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001009 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001009 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001109 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001209 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001309 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001309 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001409 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001409 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001509 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001609 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001609 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001709 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001709 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001809 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001809 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001909 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001909 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2020MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J2020MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2031MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J2031MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label331 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label331 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label332 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label332 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label333 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label333 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label334 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label334 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label335 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label335 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label336 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label336 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label337 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label337 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label338 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label338 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label339 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label339 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label340 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label340 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000112 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J000112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001010 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001010 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001110 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001210 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001310 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001310 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001410 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001410 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001510 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001510 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001610 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001610 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001710 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001710 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001810 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001810 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001910 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001910 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2030MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J2030MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2041MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J2041MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label359 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label359 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label360 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label360 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label361 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label361 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label362 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label362 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label363 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label363 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label364 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label364 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label365 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label365 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label366 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label366 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label367 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label367 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label368 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label368 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000113 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J000113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001011 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001011 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001111 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001211 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001311 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001311 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001411 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001411 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001511 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001511 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001611 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001611 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001711 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001711 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001811 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001811 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001911 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J001911 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2040MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J2040MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2051MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J2051MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label388 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label388 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label389 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label389 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label390 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label390 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label391 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label391 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label392 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label392 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label393 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label393 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label394 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label394 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label395 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label395 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label396 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label396 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label397 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents Label397 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000114 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改位置，請將宣告移到設計工具檔資料行檔案。
    '''</remarks>
    Protected WithEvents J000114 As Global.System.Web.UI.WebControls.TextBox

End Class
