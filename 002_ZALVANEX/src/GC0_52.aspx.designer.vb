Partial Public Class GC0画52
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''C566 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C566 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C567 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C567 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C568 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C568 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C569 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C569 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C570 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C570 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C571 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C571 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C572 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C572 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label84 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label84 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label85 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label85 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label86 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label86 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label87 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label87 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label88 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label88 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label89 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label89 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label90 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label90 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label91 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label91 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label92 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label92 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label93 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label93 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''C580MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C580MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label95 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label95 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label96 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label96 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''C573 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C573 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C574 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C574 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C575 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C575 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C576 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C576 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C577 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C577 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C578 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C578 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C579 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C579 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C580 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C580 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label105 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label105 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label106 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label106 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label107 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label108 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label109 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label109 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label110 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label110 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label111 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label111 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label112 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label112 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label113 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label113 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''C379MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C379MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label115 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label115 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label116 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label116 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''C375 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C375 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C376 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C376 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C581 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C581 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C377 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C377 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C582 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C582 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C378 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C378 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C583 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C583 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C379 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C379 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label125 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label125 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label126 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label126 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label127 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label127 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label128 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label128 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label129 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label129 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label130 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label130 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label131 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label131 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label132 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label132 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label133 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label133 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label134 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label134 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''C395MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C395MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label136 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label136 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label137 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label137 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''C391 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C391 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C392 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C392 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C584 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C584 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C393 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C393 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C585 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C585 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C394 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C394 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C586 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C586 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''C395 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C395 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label146 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label146 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label147 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label147 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label148 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label148 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label149 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label149 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label150 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label150 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label151 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label151 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label152 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label152 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label153 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label153 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label154 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label154 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''C403MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、ユーザ定義フィールドが存在するデザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents C403MK As Global.System.Web.UI.WebControls.Label

End Class
