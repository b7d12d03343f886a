Option Strict On
Option Explicit On

Partial Public Class J08021画
    Inherits Global.System.Web.UI.Page
    
    '''<summary>
    '''Label231 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label231 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label232 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label232 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label233 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label233 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label234 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label234 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label235 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label235 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label236 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label236 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label237 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label237 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label238 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label238 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label239 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label239 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label240 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label240 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label241 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label241 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label242 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label242 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0081 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0081 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0082 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0082 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0083 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0083 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0085 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0085 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0086 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0086 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0088 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0088 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0089 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0089 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0091MK の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0091MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0092MK の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0092MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0093MK の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0093MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label252 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label252 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label253 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label253 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label254 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label254 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label255 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label255 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label256 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label256 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label257 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label257 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label258 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label258 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label259 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label259 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label260 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label260 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label261 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label261 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label262 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label262 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label263 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label263 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label264 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label264 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label265 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label265 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label266 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label266 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0091 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0091 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0092 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0092 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0093 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0093 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0095 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0095 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0096 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0096 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0098 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0098 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0099 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0099 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0101MK の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0101MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0102MK の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0102MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0103MK の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0103MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0105MK の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0105MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0106MK の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0106MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0108MK の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0108MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0109MK の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0109MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label281 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label281 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label282 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label282 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label283 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label283 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label284 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label284 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label285 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label285 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label286 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label286 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label287 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label287 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label288 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label288 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label289 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label289 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label290 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label290 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label291 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label291 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label292 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label292 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label293 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label293 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label294 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label294 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label295 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label295 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0101 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0101 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0102 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0102 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0103 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0103 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0105 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0105 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0106 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0106 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0108 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0108 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0109 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0109 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0111MK の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0111MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0112MK の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0112MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0113MK の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0113MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label305 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label305 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label306 の表示コントロール
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド
    '''変更するには、フィールドの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label306 As Global.System.Web.UI.WebControls.Label
    
End Class
