Option Strict On
Option Explicit On


Partial Public Class HJERR様
    Inherits System.Web.UI.Page

    '''<summary>
    '''様式229 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式229 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式230 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式230 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式231 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式231 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式232 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式232 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式233 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式233 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式234 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式234 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式235 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式235 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式236 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式236 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式237 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式237 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式238 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式238 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式239 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式239 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式240 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式240 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式241 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式241 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式242 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式242 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式243 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式243 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式244 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式244 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式245 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式245 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式246 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式246 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式247 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式247 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式248 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式248 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式249 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式249 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式250 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式250 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式251 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式251 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式252 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式252 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式253 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式253 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式254 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式254 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式255 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式255 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式256 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式256 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式257 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式257 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式258 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式258 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式259 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式259 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式260 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式260 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式261 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式261 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式262 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式262 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式263 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式263 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式264 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式264 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式265 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式265 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式266 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式266 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式267 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式267 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式268 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式268 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式269 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式269 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式270 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式270 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式271 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式271 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''様式272 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様式272 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤001 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤001 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤002 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤002 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤003 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤003 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤004 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤004 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤005 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤005 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤006 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤006 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤007 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤007 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤008 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤008 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤009 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤009 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤010 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤010 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤011 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤011 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤012 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤012 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤013 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤013 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤014 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤014 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤015 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤015 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤016 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤016 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤017 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤017 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤018 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤018 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤019 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤019 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤020 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤020 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤021 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤021 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤022 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤022 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤023 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤023 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤024 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤024 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤025 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤025 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤026 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤026 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤027 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤027 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤028 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤028 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤029 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤029 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤030 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤030 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤031 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤031 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤032 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤032 As Global.System.Web.UI.WebControls.TextBox
End Class
