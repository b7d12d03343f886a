Partial Public Class J090111画
    Inherits System.Web.UI.Page
    
    '''<summary>
    '''J0411MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0411MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0412MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0412MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0413MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0413MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0414MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0414MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0415MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0415MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0416MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0416MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label412 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label412 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label413 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label413 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label414 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label414 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label415 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label415 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label416 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label416 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label99 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label99 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label417 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label417 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0411 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0411 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0412 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0412 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0413 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0413 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0414 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0414 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0415 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0415 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0416 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0416 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label423 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label423 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label424 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label424 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label425 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label425 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label426 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label426 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label427 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label427 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label152 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label152 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label428 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label428 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label429 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label429 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label430 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label430 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label431 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label431 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label432 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label432 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label507 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label507 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0421MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0421MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0422MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0422MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0423MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0423MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0424MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0424MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0425MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0425MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0426MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0426MK As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label438 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label438 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label439 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label439 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label440 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label440 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label441 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label441 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label442 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label442 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label100 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label100 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label443 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label443 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0421 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0421 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0422 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0422 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0423 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0423 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0424 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0424 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0425 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0425 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0426 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0426 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label449 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label449 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label450 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label450 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label451 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label451 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label452 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label452 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label453 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label453 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label153 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label153 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label454 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label454 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label455 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label455 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label456 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label456 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label457 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label457 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label458 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label458 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label459 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label459 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label40 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label40 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label460 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label460 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label461 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label461 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label462 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label462 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label463 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label463 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label464 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label464 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label101 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label465 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label465 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''J0431 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0431 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0432 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0432 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0433 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0433 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0434 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0434 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0435 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0435 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''J0436 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents J0436 As Global.System.Web.UI.WebControls.TextBox
    
    '''<summary>
    '''Label471 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label471 As Global.System.Web.UI.WebControls.Label
    
    '''<summary>
    '''Label472 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコードビハインド ファイルからデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label472 As Global.System.Web.UI.WebControls.Label
    
End Class
