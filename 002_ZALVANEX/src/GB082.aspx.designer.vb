Option Strict On
Option Explicit On


Partial Public Class GB0画82
    Inherits System.Web.UI.Page

    '''<summary>
    '''Label85コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label85 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label86コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label86 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label87コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label87 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label88コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label88 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label89コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label89 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B152MKコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B152MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label95コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label95 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label96コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label96 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label97コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label97 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label98コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label98 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label101コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label101 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label102コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label102 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label103コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label103 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label104コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label104 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label105コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label105 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label108コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label108 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label109コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label109 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label110コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label110 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label111コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label111 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label114コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label114 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label115コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label115 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label116コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label116 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label117コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label117 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label118コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label118 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label119コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label119 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label125コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label125 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label126コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label126 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label127コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label127 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label128コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label128 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label129コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label129 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label130コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label130 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B80MKコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B80MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label136コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label136 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label137コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label137 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label138コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label138 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label139コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label139 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label142コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label142 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label143コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label143 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label144コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label144 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label145コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label145 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label146コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label146 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B85MKコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B85MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label150コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label150 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label151コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label151 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label152コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label152 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label153コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label153 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label154コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label154 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label155コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label155 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B248MKコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B248MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B333MKコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B333MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label173コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label173 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label174コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label174 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label175コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label175 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label176コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label176 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label177コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label177 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label178コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label178 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label179コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label179 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label180コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label180 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B249MKコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B249MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B334MKコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B334MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label188コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label188 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label189コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label189 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label190コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label190 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label191コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label191 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label192コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label192 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label193コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label193 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label197コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label197 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B250MKコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B250MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B258MKコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B258MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label200コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label200 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label201コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label201 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label202コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label202 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label203コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label203 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label204コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label204 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B251MKコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B251MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B253MKコントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents B253MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label209コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label209 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label210コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label210 As Global.System.Web.UI.WebControls.Label

End Class
