Option Strict On
Option Explicit On


Partial Public Class JMENU2_K721
    Inherits System.Web.UI.Page

    '''<summary>
    '''様070217FZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様070217FZ As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様070217 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様070217 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様070218F コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様070218F As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様070218FZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様070218FZ As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様070218 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様070218 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様070219F コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様070219F As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様070219FZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様070219FZ As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様070219 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様070219 As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様07021AF コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様07021AF As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様07021AFZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様07021AFZ As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''様07021A コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 様07021A As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''有無Y070211F コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070211F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070211FZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070211FZ As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070211 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070211 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070212F コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070212F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070212FZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070212FZ As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070212 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070212 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070213F コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070213F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070213FZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070213FZ As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070213 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070213 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070214F コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070214F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070214FZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070214FZ As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070214 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070214 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070215F コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070215F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070215FZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070215FZ As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070215 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070215 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070216F コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070216F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070216FZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070216FZ As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070216 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070216 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070217F コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070217F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070217FZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070217FZ As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070217 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070217 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070218F コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070218F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070218FZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070218FZ As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070218 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070218 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070219F コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070219F As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070219FZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070219FZ As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y070219 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y070219 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y07021AF コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y07021AF As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y07021AFZ コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y07021AFZ As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''有無Y07021A コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents 有無Y07021A As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''SEL_038 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_038 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_039 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_039 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_040 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_040 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_041 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_041 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_042 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_042 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_043 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_043 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_044 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_044 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_045 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_045 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_046 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_046 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_047 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_047 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_048 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_048 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_049 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_049 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_050 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_050 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_051 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_051 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''SEL_052 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから
    '''デザイナー ファイルに移動します。
    '''</remarks>
    Protected WithEvents SEL_052 As Global.System.Web.UI.WebControls.CheckBox

End Class
