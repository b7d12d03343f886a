Option Strict On
Option Explicit On


Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    '''<summary>
    '''有無Y090122 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y090122 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y090210 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y090210 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y090220 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y090220 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y10 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y10 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y1101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y1101 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y1102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y1102 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y21 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y21 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y0100 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y0100 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y0102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y0102 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無K0404 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無K0404 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無K0404B コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無K0404B As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無K0405 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無K0405 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無K0405B コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無K0405B As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''SEL_001 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_001 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_002 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_002 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_003 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_003 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_004 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_004 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_005 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_005 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_006 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_006 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_007 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_007 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_008 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_008 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_009 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_009 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_010 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_010 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_011 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_011 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_012 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_012 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_013 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_013 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_014 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_014 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_015 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_015 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_192 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_192 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_016 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_016 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_029 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_029 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_030 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_030 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_031 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_031 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_032 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_032 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_033 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_033 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_034 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_034 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_035 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_035 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_036 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_036 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_037 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_037 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_056 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_056 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_057 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_057 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_070 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_070 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_071 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_071 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_072 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_072 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_073 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_073 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_074 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_074 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_075 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_075 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_076 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_076 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_077 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_077 As Global.System.Web.UI.WebControls.CheckBox

End Class
