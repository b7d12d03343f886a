Option Strict On
Option Explicit On


Partial Public Class HJERR様
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''様式152 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式152 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式153 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式153 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式154 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式154 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式155 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式155 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式156 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式156 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式157 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式157 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式158 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式158 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式159 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式159 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式160 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式160 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式161 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式161 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式162 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式162 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式163 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式163 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式164 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式164 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式165 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式165 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式166 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式166 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式167 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式167 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式168 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式168 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式169 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式169 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式170 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式170 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式171 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式171 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式172 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式172 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式173 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式173 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式174 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式174 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式175 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式175 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式176 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式176 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式177 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式177 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式178 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式178 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式179 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式179 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式180 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式180 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式181 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式181 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式182 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式182 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式183 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式183 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式184 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式184 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式185 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式185 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式186 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式186 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式187 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式187 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式188 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式188 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式189 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式189 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式190 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式190 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式191 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式191 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式192 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式192 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式193 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式193 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式194 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式194 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式195 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式195 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式196 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式196 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式197 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式197 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式198 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式198 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式199 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式199 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式200 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式200 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式201 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式201 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式202 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式202 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式203 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式203 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式204 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式204 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式205 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式205 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式206 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式206 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式207 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式207 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式208 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式208 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式209 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式209 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式210 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式211 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式212 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式212 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式213 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式213 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式214 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式214 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式215 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式215 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式216 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式216 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式217 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式217 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式218 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式218 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式219 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式219 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式220 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式220 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式221 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式221 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式222 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式222 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式223 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式223 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式224 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式224 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式225 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式225 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式226 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式226 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式227 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式227 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式228 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナファイルから分離コードファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式228 As Global.System.Web.UI.WebControls.TextBox

End Class
