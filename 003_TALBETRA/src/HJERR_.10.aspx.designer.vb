Partial Public Class HJERR様
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''正誤033 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤033 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤034 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤034 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤035 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤035 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤036 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤036 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤037 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤037 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤038 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤038 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤039 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤039 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤040 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤040 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤041 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤041 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤042 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤042 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤043 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤043 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤044 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤044 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤045 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤045 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤046 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤046 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤047 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤047 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤048 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤048 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤049 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤049 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤050 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤050 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤051 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤051 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤052 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤052 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤053 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤053 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤054 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤054 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤055 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤055 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤056 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤056 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤057 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤057 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤058 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤058 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤059 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤059 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤060 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤060 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤061 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤061 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤062 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤062 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤063 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤063 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤064 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤064 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤065 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤065 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤066 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤066 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤067 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤067 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤068 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤068 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤069 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤069 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤070 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤070 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤071 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤071 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤072 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤072 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤073 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤073 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤074 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤074 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤075 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤075 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤076 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤076 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤077 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤077 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤078 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤078 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤079 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤079 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤080 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤080 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤081 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤081 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤082 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤082 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤083 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤083 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤084 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤084 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤085 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤085 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤086 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤086 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤087 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤087 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤088 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤088 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤089 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤089 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤090 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤090 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤091 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤091 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤092 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤092 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤093 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤093 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤094 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤094 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤095 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤095 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤096 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤096 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤097 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤097 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤098 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤098 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤099 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤099 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤100 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤100 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤101 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤101 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤102 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤102 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤103 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤103 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤104 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤104 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤105 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤105 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤106 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤106 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤107 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤107 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''正誤108 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナーファイルから分離クラス ファイルに移動します。
    '''</remarks>
    Protected WithEvents 正誤108 As Global.System.Web.UI.WebControls.TextBox

End Class
