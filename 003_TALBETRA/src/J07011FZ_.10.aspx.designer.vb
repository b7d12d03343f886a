Partial Public Class J07011FZ画
    Inherits System.Web.UI.Page

    '''<summary>
    '''J001725 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001725 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001825 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001825 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001925 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001925 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2100MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2100MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000124 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000124 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2111MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2111MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label826 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label826 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label827 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label827 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label828 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label828 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label829 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label829 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label830 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label830 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label831 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label831 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label832 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label832 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label833 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label833 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label834 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label834 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label835 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label835 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label836 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label836 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001026 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001026 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001126 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001126 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001226 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001226 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001326 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001326 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016126 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016126 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001426 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001426 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001526 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001526 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001626 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001626 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001726 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001726 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001826 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001826 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001926 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001926 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2110MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2110MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000125 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000125 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2121MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2121MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label852 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label852 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label853 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label853 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label854 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label854 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label855 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label855 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label856 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label856 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label857 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label857 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label858 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label858 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label859 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label859 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label860 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label860 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label861 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label861 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label862 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label862 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J001027 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001027 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001127 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001127 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001227 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001227 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001327 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001327 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016127 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016127 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001427 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001427 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001527 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001527 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001627 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001627 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001727 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001727 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001827 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001827 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001927 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001927 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2120MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2120MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2131MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2131MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label877 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label877 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label878 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label878 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label879 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label879 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label880 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label880 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label881 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label881 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label882 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label882 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label883 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label883 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label884 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label884 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label885 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label885 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label886 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label886 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label887 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label887 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000126 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000126 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001028 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001028 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001128 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001128 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001228 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001228 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001328 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001328 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016128 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016128 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001428 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001428 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001528 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001528 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001628 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001628 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001728 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001728 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001828 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001828 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001928 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001928 As Global.System.Web.UI.WebControls.TextBox

End Class
