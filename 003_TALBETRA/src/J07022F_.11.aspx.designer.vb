Partial Public Class J07022F画
    Inherits Global.System.Web.UI.Page
    
    '''<summary>
    '''Label1072 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1072 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1073 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1073 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1074 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1074 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1075 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1075 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1076 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1076 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1077 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1077 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1078 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1078 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1079 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1079 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1080 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1080 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J001036 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001036 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001136 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001136 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001236 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001236 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001336 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001336 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001436 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001436 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001536 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001536 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001736 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001736 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001836 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001836 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J001936 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001936 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4090MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4090MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1095 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1095 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1096 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1096 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1097 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1097 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1098 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1098 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1099 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1099 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1100 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1100 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1101 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label1102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label1102 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J4501 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4501 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4502 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4502 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4503 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4503 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4504 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4504 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4505 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4505 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4508 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4508 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J4509 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J4509 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Text037 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Text037 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''登録ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 登録ボタン As Global.System.Web.UI.WebControls.Button
    
    '''<summary>
    '''ﾁｪｯｸボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents ﾁｪｯｸボタン As Global.System.Web.UI.WebControls.Button
    
    '''<summary>
    '''事業名転記 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 事業名転記 As Global.System.Web.UI.WebControls.Button
    
    '''<summary>
    '''仕様ボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 仕様ボタン As Global.System.Web.UI.WebControls.Button
    
    '''<summary>
    '''戻るボタン コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 戻るボタン As Global.System.Web.UI.WebControls.Button
    
    '''<summary>
    '''TCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''TNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents TNM As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''HCD コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents HCD As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''HNM コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents HNM As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label398 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label398 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label399 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されました。
    '''変更するには、フィールドの宣言をコントロール宣言からコード ファイルのデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label399 As Global.System.Web.UI.WebControls.Label
    
End Class
