Option Strict On
Option Explicit On


Partial Public Class J07023F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''J001430 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001430 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000130 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J000130 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001530 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001530 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001730 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001730 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001830 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001830 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001930 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001930 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4030MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J4030MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4041MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J4041MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label953 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label953 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label954 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label954 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label955 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label955 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label956 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label956 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label957 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label957 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label958 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label958 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label959 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label959 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label960 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label960 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label961 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label961 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分31 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents 割合区分31 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001031 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001031 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001131 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001131 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001231 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001231 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001331 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001331 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001431 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001431 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000131 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J000131 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001531 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001531 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001731 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001731 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001831 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001831 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001931 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001931 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4040MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J4040MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4051MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J4051MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label975 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label975 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label976 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label976 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label977 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label977 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label978 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label978 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label979 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label979 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label980 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label980 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label981 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label981 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label982 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label982 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label983 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label983 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分32 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents 割合区分32 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001032 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001032 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001132 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001132 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001232 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001232 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001332 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001332 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001432 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001432 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000132 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J000132 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001532 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001532 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001732 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001732 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001832 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001832 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001932 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001932 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4050MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J4050MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4061MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J4061MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label997 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label997 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label998 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label998 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label999 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label999 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1000 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label1000 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1001 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label1001 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1002 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label1002 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1003 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label1003 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1004 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label1004 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1005 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label1005 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''割合区分33 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents 割合区分33 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001033 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001033 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001133 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001233 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001233 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001333 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001333 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001433 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001433 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000133 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J000133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001533 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001533 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001733 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001733 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001833 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001833 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001933 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J001933 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J4060MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J4060MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J4071MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents J4071MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1019 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label1019 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1020 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label1020 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1021 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label1021 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label1022 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    ''' ディザイナー ファイル内のデリゲートの宣言に移動します。
    '''</remarks>
    Protected WithEvents Label1022 As Global.System.Web.UI.WebControls.Label


End Class
