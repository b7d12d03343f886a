Option Strict On
Option Explicit On


Partial Public Class J07016F画
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''J016128 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016128 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001428 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001428 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001528 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001528 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001628 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001628 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001728 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001728 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力28 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 入力28 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J001828 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001828 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001928 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001928 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2130MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2130MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2141MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2141MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2149MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2149MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label865 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label865 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label866 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label866 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label867 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label867 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label868 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label868 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label869 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label869 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label870 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label870 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label871 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label871 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label872 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label872 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label873 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label873 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label874 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label874 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label875 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label875 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000127 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000127 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001029 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001029 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001129 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001129 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001229 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001229 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001329 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001329 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016129 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016129 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001429 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001429 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001529 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001529 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001629 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001629 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001729 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001729 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力29 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 入力29 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J001829 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001829 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001929 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001929 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2140MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2140MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2151MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2151MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2159MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2159MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label890 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label890 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label891 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label891 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label892 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label892 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label893 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label893 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label894 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label894 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label895 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label895 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label896 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label896 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label897 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label897 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label898 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label898 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label899 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label899 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label900 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label900 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000128 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000128 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001030 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001030 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001130 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001130 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001230 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001230 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001330 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001330 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J016130 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016130 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001430 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001430 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001530 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001530 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001630 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001630 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001730 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001730 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''入力30 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents 入力30 As Global.System.Web.UI.WebControls.CheckBox

    '''<summary>
    '''J001830 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001830 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J001930 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001930 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2150MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2150MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label914 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label914 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label915 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label915 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label916 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label916 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label917 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label917 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label918 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label918 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label919 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label919 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label920 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label920 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label921 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label921 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label922 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label922 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J000129 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000129 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label924 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label924 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J2501 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2502 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されます。
    '''変更するには、宣言を designer.vb ファイルから
    ''' コードビハインド ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2502 As Global.System.Web.UI.WebControls.TextBox
End Class
