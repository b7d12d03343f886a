Option Strict On
Option Explicit On


Partial Public Class GB0画92
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''B249 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B249 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B501 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B250 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B250 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B251 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B251 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B252 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B252 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B253 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B253 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B179 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B179 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B502 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B503 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B504 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B505 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B217 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B217 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B90 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B90 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B254 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B254 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B255 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B255 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B316 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B316 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B91 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B91 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B93 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B93 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B256 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B256 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B333 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B333 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B334 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B334 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B506 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B506 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B258 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B258 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B259 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B259 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B260 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B260 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B200 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B200 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B257 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B257 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B507 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B507 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B491 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B491 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B492 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B492 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B185 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B185 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B94 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B94 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B92 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B92 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B95 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B95 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B41 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B41 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B42 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B42 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B43 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B43 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B44 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B44 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B96 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B96 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B97 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B97 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B98 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B98 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B99 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B99 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B100 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B100 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B103 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B104 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B105 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B106 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B108 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B109 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B110 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B111 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B112 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B113 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B114 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B114 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B115 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B116 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B116 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B117 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B117 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B118 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B118 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B119 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B119 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B120 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B120 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B121 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B121 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B122 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B123 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B123 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B124 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B124 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B125 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B125 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B126 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B126 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B127 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B127 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B128 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B128 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B129 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B129 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B130 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B130 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B131 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B131 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B132 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B132 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B133 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B134 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B134 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B135 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B135 As Global.System.Web.UI.WebControls.TextBox

End Class
