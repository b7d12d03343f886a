Option Strict On
Option Explicit On


Partial Public Class JT022画62
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''J4087 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4087 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4088 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4088 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label79 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label79 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label80 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label80 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label81 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label81 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label82 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label82 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label83 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label83 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label84 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label84 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label85 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label85 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label86 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label86 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label87 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label87 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label88 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label88 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label89 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label89 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4091 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4091 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4092 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4092 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4093 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4093 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4094 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4094 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4095 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4095 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4096 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4096 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4097 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4097 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4098 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4098 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label98 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label98 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label99 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label99 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label100 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label100 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label101 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label101 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label102 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label102 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label103 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label103 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label104 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label104 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label105 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label105 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label106 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label106 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label107 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label107 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label108 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label108 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J674 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J674 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J675 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J675 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J676 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J676 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J677 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J677 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4101 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J678 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J678 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4102 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J679 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J679 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label117 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label117 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label118 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label118 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label119 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label119 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label120 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label120 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label121 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label121 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label122 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label122 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label123 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label123 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label124 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label124 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label125 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label125 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label126 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label126 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label127 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label127 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J694 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J694 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J695 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J695 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J696 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J696 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J697 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J697 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4111 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J698 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J698 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4112 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J699 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J699 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label136 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label136 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label137 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label137 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label138 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label138 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label139 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label139 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label140 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label140 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label141 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label141 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label142 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label142 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label143 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label143 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label144 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label144 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label145 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label145 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label146 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents Label146 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J704 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J704 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J705 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J705 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J706 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J706 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J707 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J707 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4121 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J708 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J708 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4122 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J4122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J709 控制項。
    '''</summary>
    '''<remarks>
    '''自動產生的欄位。
    '''若要進行修改，請將欄位宣告從設計師檔案移至程式碼後置檔案。
    '''</remarks>
    Protected WithEvents J709 As Global.System.Web.UI.WebControls.TextBox

End Class
