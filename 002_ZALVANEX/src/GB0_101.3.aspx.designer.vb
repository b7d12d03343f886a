Option Strict On
Option Explicit On


Partial Public Class GB0画101
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''B80 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B80 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B305 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B305 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B306 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B306 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B81 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B81 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B82 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B82 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B247 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B247 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B156 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B156 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B83 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B83 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B84 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B84 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B85 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B85 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B307 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B307 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B308 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B308 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B309 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B309 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B310 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B310 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B311 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B311 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B312 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B312 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B313 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B313 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B314 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B314 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B315 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B315 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B90 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B90 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B254 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B254 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B255 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B255 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B316 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B316 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B317 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B317 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B91 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B91 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B93 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B93 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B256 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B256 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B185 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B185 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B94 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B94 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B92 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B92 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B325 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B325 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B95 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B95 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B41 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B41 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B42 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B42 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B43 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B43 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B44 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B44 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B318 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B318 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B319 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B319 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B320 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B320 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B321 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B321 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B259 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B259 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B260 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B260 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B322 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B322 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B323 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B323 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B257 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B257 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B96 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B96 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B97 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B97 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B98 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B98 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B99 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B99 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B100 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B100 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B103 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B104 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B105 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B106 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B114 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B116 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B116 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B117 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B117 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B118 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B119 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B120 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B120 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B121 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B123 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B124 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B124 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B125 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B125 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B126 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B126 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B127 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B127 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B128 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B128 As Global.System.Web.UI.WebControls.TextBox

End Class
