Option Strict On
Option Explicit On


Partial Public Class JT022画63
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''Label323 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label323 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label324 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label324 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label325 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label325 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label326 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label326 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label327 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label327 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J841 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J841 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J842 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J842 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J843 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J843 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label331 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label331 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label332 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label332 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label333 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label333 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label334 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label334 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label335 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label335 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J851 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J851 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J852 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J852 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J853 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J853 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label339 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label339 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label340 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label340 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label341 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label341 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label342 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label342 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J861 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J861 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J862 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J862 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J863 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J863 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label346 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label346 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label347 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label347 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label348 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label348 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label349 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label349 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J871 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J871 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J872 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J872 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J873 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J873 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label353 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label353 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label354 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label354 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label355 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label355 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label356 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label356 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J881 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J881 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J882 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J882 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J883 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J883 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label360 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label360 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label361 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label361 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J891MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J891MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J893MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J893MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label364 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label364 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label365 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label365 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label366 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label366 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label367 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label367 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J891 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J891 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J892 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J892 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J893 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J893 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label371 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label371 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label372 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label372 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label373 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label373 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label374 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label374 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label375 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label375 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label376 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label376 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label377 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label377 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label378 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label378 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J901 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J901 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J902 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J902 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J903 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J903 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J911MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J911MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J913MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J913MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label384 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label384 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label385 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label385 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label386 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label386 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label387 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label387 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J911 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J911 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J912 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J912 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J913 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J913 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label391 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label391 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label392 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label392 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label393 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label393 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label394 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label394 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label395 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label395 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label396 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label396 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label397 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label397 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label398 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label398 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label399 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label399 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label400 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label400 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label401 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將宣告從設計工具檔案移到程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label401 As Global.System.Web.UI.WebControls.Label

End Class
