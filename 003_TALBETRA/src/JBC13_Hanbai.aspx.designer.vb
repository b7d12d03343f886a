Option Strict On
Option Explicit On


Partial Public Class JBC13画
    Inherits Global.System.Web.UI.Page
    
    '''<summary>
    '''JB3031 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3031 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB3032 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3032 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB3033 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3033 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label328 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label328 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label329 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label329 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label330 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label330 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label331 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label331 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''JB3041 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3041 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB3042 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3042 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB3043 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3043 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label335 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label335 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label336 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label336 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label337 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label337 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label338 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label338 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''JB3051 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3051 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB3052 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3052 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB3053 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3053 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label342 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label342 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label343 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label343 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label344 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label344 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label345 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label345 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label346 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label346 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label347 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label347 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''JB3061 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3061 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB3062 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3062 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB3063 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3063 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label351 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label351 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label352 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label352 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label353 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label353 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label354 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label354 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label355 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label355 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label356 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label356 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label357 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label357 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label358 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label358 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''JB3071 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3071 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB3072 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3072 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB3073 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3073 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label362 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label362 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label363 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label363 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label364 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label364 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label365 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label365 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''JB3081 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3081 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB3082 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3082 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB3083 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB3083 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label370 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label370 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label371 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label371 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label372 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label372 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label373 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label373 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label374 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label374 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label375 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label375 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label376 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label376 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label377 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label377 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label378 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label378 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label379 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label379 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label380 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label380 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''JB5011 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB5011 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB5012 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB5012 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB5013 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB5013 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label384 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label384 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label385 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label385 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label386 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label386 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label387 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label387 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label388 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label388 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''JB5021 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB5021 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB5022 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB5022 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB5023 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB5023 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label392 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label392 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label393 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label393 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label394 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label394 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label395 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label395 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''JB5031 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB5031 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB5032 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB5032 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''JB5033 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB5033 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label399 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label399 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label400 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label400 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label401 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label401 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label402 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label402 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''JB5041 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたプロパティ。
    '''変更するには、プロパティの宣言をデザイナー ファイルから code-behind ファイルに移動します。
    '''</remarks>
    Protected WithEvents JB5041 As Global.System.Web.UI.WebControls.TextBox
    
End Class
