Option Strict On
Option Explicit On


Partial Public Class J070211F画
    Inherits System.Web.UI.Page

    '''<summary>
    '''Label866 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label866 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label867 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label867 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label868 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label868 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label869 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label869 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label870 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label870 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000147 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000147 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001647 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001647 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''割合区分29 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分29 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001029 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001029 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001129 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001129 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001229 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001229 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001329 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001329 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001429 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001429 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001529 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001529 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001629 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001629 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001729 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001729 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001829 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001829 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001929 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001929 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001639 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001639 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000139 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000139 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2140MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2140MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2151MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2151MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label888 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label888 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label889 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label889 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label890 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label890 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label891 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label891 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label892 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label892 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label893 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label893 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label894 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label894 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label895 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label895 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label896 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label896 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label897 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label897 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000148 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000148 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001648 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001648 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''割合区分30 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents 割合区分30 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001030 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001030 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001130 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001130 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001230 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001230 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001330 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001330 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001430 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001430 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001530 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001530 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001630 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001630 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001730 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001730 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001830 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001830 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001930 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001930 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001640 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001640 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000140 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000140 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2150MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2150MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label914 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label914 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label915 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label915 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label916 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label916 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label917 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label917 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label918 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label918 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label919 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label919 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label920 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label920 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label921 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label921 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000149 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000149 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001649 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001649 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label924 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label924 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001641 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001641 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000141 コントールル。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルへ移動してください。
    '''</remarks>
    Protected WithEvents J000141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2501 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2502 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2503 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2504 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2505 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2506 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2506 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2508 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2509 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2509 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000150 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000150 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001650 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001650 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label937 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label937 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001642 コントールル。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルへ移動してください。
    '''</remarks>
    Protected WithEvents J001642 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J000142 コントールル。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールドです。
    '''変更するには、フィールドの宣言をコード ファイルからデザイナー ファイルへ移動してください。
    '''</remarks>
    Protected WithEvents J000142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label940 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label940 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000151 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000151 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label942 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label942 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001651 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をコード ファイルから、Designer ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001651 As Global.System.Web.UI.WebControls.TextBox

End Class
