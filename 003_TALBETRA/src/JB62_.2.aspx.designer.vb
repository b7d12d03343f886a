Partial Public Class JB62画
	
	'''<summary>
	'''Label1 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label2 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''HCD 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''NENDO 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents NENDO As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''見出し 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label3 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label3 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label6 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label7 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label7 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label8 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label9 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label9 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label11 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label12 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label13 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label14 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label14 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label15 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label16 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label17 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label17 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label18 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''JB0014 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0014 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0015 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0015 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0016 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0016 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0017 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0017 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0018 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0018 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''Label24 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label24 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label25 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label26 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label27 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label28 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label28 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label29 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Text001 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Text001 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0021 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0021 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0022 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0022 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0024 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0024 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0025 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0025 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0026 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0026 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0027 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0027 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0028 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0028 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''Label38 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label38 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label39 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label39 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label40 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''JB0031 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0031 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0032 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0032 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0034 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0034 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0035 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0035 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0036 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0036 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0037 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0037 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0038 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0038 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''Label48 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Text002 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Text002 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''Label50 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label51 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label52 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label53 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''JB0041 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0041 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''Label55 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label56 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''JB0051 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0051 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''Label58 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''JB0061 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0061 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''Label60 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label61 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label62 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label63 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label64 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label65 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label66 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label67 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label68 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label69 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label70 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label70 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label71 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label72 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label73 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label74 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label75 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''JB0073 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0073 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0074 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0074 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0075 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0075 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0076 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0076 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0077 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0077 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0078 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0078 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''Label82 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label82 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label83 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label83 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label84 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label84 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label85 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label85 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label86 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label86 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label87 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label87 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label88 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label88 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Text003 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Text003 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0081 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0081 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0083 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0083 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0084 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0084 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0085 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0085 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0086 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0086 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0087 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0087 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0088 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0088 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''Label97 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label97 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label98 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label98 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''JB0091 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0091 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0093 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0093 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0094 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0094 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0095 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0095 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0096 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0096 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0097 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0097 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''JB0098 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents JB0098 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''Label106 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label106 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Text004 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Text004 As Global.System.Web.UI.WebControls.TextBox
	
	'''<summary>
	'''登録ボタン 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button
	
	'''<summary>
	'''仕様ボタン 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button
	
	'''<summary>
	'''戻るボタン 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button
	
	'''<summary>
	'''TCD 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''TNM 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label115 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label115 As Global.System.Web.UI.WebControls.Label
	
	'''<summary>
	'''Label116 控制項。
	'''</summary>
	'''<remarks>
	'''自動產生的欄位。
	'''修改: 將欄位宣告從 Designer 檔案移至程式碼後置檔案。
	'''</remarks>
	Protected WithEvents Label116 As Global.System.Web.UI.WebControls.Label
	
End Class
