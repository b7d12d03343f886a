Partial Public Class J07034画

    '''<summary>
    '''form1 控件。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ButtonDefault 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''Label1 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''NENDO 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents NENDO As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''見出し 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label18 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0001MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0001MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label3 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label5 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0001 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label7 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label8 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label10 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label11 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label12 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label13 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label14 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label15 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label16 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label17 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label19 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label19 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label20 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label20 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label21 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label21 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label22 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0011MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0012MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0012MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0013MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0013MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label25 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label26 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label27 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label28 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label29 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label30 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label30 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label31 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label31 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label32 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label32 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label33 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label33 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label34 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label34 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label35 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label35 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label36 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label36 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label37 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label37 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label38 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label39 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label40 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label41 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label41 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0011 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0011 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0012 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0012 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0013 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0013 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0015 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0015 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0016 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0016 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0017 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0017 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0018 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0018 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0019 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0019 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0021MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0021MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0022MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0022MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0023MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0023MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0025MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0025MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0026MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0026MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0027MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0027MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0028MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0028MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0029MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0029MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label58 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label59 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label60 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label61 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label62 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label63 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label64 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label65 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label66 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label67 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label68 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label69 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label70 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label71 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label72 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label73 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label74 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0021 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0021 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0022 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0022 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0023 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0023 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0025 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0025 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0026 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0026 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0027 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0027 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0028 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0028 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0029 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0029 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0031MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0031MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0032MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0032MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0033MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0033MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label85 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label85 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label86 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label86 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label87 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label87 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label88 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label88 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label89 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label89 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label90 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label90 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label91 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label91 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label92 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label92 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label93 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label93 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label94 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label94 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label95 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label95 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label96 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label96 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label97 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label97 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label98 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label98 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label99 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label99 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label100 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label100 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label101 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label101 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0031 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0031 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0032 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0032 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0033 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0033 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0035 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0035 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0036 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0036 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0037 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0037 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0038 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0038 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0039 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0039 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0041MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0041MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0042MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0042MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0043MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0043MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0045MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0045MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0046MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0046MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0047MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0047MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0048MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0048MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0049MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0049MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label118 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label118 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label119 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label119 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label120 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label120 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label121 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label121 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label122 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label122 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label123 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label123 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label124 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label124 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label125 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label125 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label126 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label126 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label127 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label127 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label128 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label128 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label129 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label129 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label130 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label130 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label131 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label131 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label132 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label132 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label133 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label133 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label134 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label134 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0041 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0041 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0042 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0042 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0043 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0043 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0045 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0045 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0046 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0046 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0047 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0047 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0048 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0048 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0049 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0049 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0051MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0051MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0052MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0052MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0053MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0053MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label145 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label145 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label146 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label146 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label147 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label147 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label148 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label148 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label149 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label149 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label150 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label150 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label151 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label151 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label152 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label152 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label153 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label153 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label154 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label154 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label155 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label155 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label156 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label156 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label157 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label157 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label158 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label158 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label159 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label159 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label160 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label160 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label161 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label161 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0051 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0051 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0052 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0052 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0053 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0053 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0055 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0055 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0056 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0056 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0057 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0057 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0058 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0058 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0059 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0059 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label170 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label170 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label171 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label171 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label172 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label172 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label173 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label173 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label174 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label174 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label175 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label175 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0061 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0061 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0062 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0062 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label178 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label178 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label179 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label179 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label180 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label180 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label181 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label181 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label182 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label182 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label183 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label183 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label184 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label184 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label185 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label185 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label186 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label186 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label187 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label187 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label188 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label188 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label189 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label189 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label190 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label190 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0071MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0071MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0072MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0072MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0073MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0073MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label193 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label193 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label194 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label194 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label195 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label195 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label196 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label196 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label197 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label197 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label198 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label198 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label199 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label199 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label200 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label200 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label201 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label201 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label202 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label202 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label203 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label203 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label204 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label204 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label205 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label205 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label206 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label206 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label207 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label207 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0071 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0071 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0072 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0072 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0073 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0073 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0075 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0075 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0076 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0076 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0078 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0078 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0079 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0079 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0081MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0081MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0082MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0082MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0083MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0083MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0085MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0085MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0086MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0086MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0088MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0088MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0089MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0089MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label222 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label222 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label223 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label223 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label224 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label224 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label225 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label225 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label226 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label226 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label227 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label227 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label228 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label228 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label229 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label229 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label230 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label230 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label231 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label231 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label232 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label232 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label233 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label233 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label234 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label234 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label235 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label235 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label236 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label236 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0081 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0081 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0082 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0082 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0083 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0083 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0085 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0085 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0086 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0086 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0088 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0088 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0089 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0089 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0091MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0091MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0092MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0092MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0093MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0093MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label246 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label246 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label247 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label247 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label248 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label248 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label249 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label249 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label250 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label250 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label251 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label251 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label252 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label252 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label253 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label253 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label254 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label254 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label255 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label255 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label256 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label256 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label257 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label257 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label258 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label258 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label259 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label259 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label260 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label260 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0091 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0091 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0092 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0092 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0093 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0093 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0095 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0095 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0096 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0096 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0098 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0098 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0099 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0099 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0101MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0101MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0102MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0102MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0103MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0103MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0105MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0105MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0106MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0106MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0108MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0108MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0109MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0109MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label275 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label275 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label276 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label276 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label277 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label277 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label278 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label278 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label279 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label279 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label280 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label280 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label281 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label281 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label282 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label282 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label283 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label283 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label284 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label284 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label285 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label285 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label286 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label286 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label287 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label287 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label288 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label288 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label289 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label289 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0101 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0102 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0103 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0105 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0106 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0108 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0109 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J0111MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0111MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0112MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0112MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J0113MK 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J0113MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label299 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label299 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label300 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label300 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label301 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label301 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label302 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label302 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label303 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''修改為將欄位宣告從設計工具檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label303 As Global.System.Web.UI.WebControls.Label

End Class
