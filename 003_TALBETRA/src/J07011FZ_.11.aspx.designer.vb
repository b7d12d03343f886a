Option Strict On
Option Explicit On


Partial Public Class J07011FZ画
    Inherits Global.System.Web.UI.Page

    '|-----------------------------------------------------------------------
    '| プロパティ  : J2130MK
    '| 説明        : 判定年月のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J2130MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2130MK As Global.System.Web.UI.WebControls.Label

    '|-----------------------------------------------------------------------
    '| プロパティ  : J2141MK
    '| 説明        : 判定年月度(自)のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J2141MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2141MK As Global.System.Web.UI.WebControls.Label

    '|-----------------------------------------------------------------------
    '| プロパティ  : Label903～913
    '| 説明        : 見出し(「人  」「月  」「(右   )」「件」「日」「回」「時間」)のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''Label903 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label903 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label904 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label904 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label905 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label905 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label906 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label906 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label907 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label907 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label908 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label908 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label909 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label909 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label910 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label910 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label911 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label911 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label912 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label912 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label913 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label913 As Global.System.Web.UI.WebControls.Label

    '|-----------------------------------------------------------------------
    '| プロパティ  : J000127
    '| 説明        : 総件数のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J000127 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000127 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001029
    '| 説明        : 出勤日数のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001029 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001029 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001129
    '| 説明        : 公休のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001129 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001129 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001229
    '| 説明        : 有給のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001229 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001229 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001329
    '| 説明        : 欠勤のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001329 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001329 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J016129
    '| 説明        : 訓練のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J016129 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016129 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001429
    '| 説明        : 特別休暇のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001429 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001429 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001529
    '| 説明        : 休日出勤のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001529 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001529 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001629
    '| 説明        : 遅刻のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001629 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001629 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001729
    '| 説明        : 早退のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001729 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001729 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001829
    '| 説明        : 外出のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001829 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001829 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001929
    '| 説明        : 病欠のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001929 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001929 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J2140MK
    '| 説明        : の集計のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J2140MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2140MK As Global.System.Web.UI.WebControls.Label

    '|-----------------------------------------------------------------------
    '| プロパティ  : J2151MK
    '| 説明        : までのプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J2151MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2151MK As Global.System.Web.UI.WebControls.Label

    '|-----------------------------------------------------------------------
    '| プロパティ  : Label929
    '| 説明        : (「合計」)のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''Label929 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label929 As Global.System.Web.UI.WebControls.Label

    '|-----------------------------------------------------------------------
    '| プロパティ  : Label930～939
    '| 説明        : (「日」「回」「時間」)のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''Label930 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label930 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label931 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label931 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label932 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label932 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label933 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label933 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label934 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label934 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label935 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label935 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label936 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label936 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label937 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label937 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label938 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label938 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label939 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label939 As Global.System.Web.UI.WebControls.Label

    '|-----------------------------------------------------------------------
    '| プロパティ  : J000128
    '| 説明        : 総件数のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J000128 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000128 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001030
    '| 説明        : 出勤日数のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001030 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001030 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001130
    '| 説明        : 公休のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001130 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001130 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001230
    '| 説明        : 有給のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001230 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001230 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001330
    '| 説明        : 欠勤のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001330 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001330 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J016130
    '| 説明        : 訓練のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J016130 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J016130 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001430
    '| 説明        : 特別休暇のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001430 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001430 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001530
    '| 説明        : 休日出勤のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001530 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001530 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001630
    '| 説明        : 遅刻のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001630 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001630 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001730
    '| 説明        : 早退のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001730 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001730 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001830
    '| 説明        : 外出のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001830 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001830 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J001930
    '| 説明        : 病欠のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J001930 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J001930 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : J2150MK
    '| 説明        : の集計のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J2150MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2150MK As Global.System.Web.UI.WebControls.Label

    '|-----------------------------------------------------------------------
    '| プロパティ  : Label959～969
    '| 説明        : (「日」「回」「時間」「人」「回」「日」「時間」「回」「時間」)のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''Label959 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label959 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label960 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label960 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label961 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label961 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label962 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label962 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label963 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label963 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label964 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label964 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label965 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label965 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label966 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label966 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label967 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label967 As Global.System.Web.UI.WebControls.Label

    '|-----------------------------------------------------------------------
    '| プロパティ  : J000129
    '| 説明        : 総件数のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J000129 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000129 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : Label969
    '| 説明        : (「回」)のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''Label969 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label969 As Global.System.Web.UI.WebControls.Label

    '|-----------------------------------------------------------------------
    '| プロパティ  : J2501～J2509,J2311
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J2501 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2501 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2502 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2502 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2503 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2503 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2311 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2311 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2504 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2504 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2505 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2505 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2506 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2506 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2508 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2508 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''J2509 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J2509 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : Label979
    '|-----------------------------------------------------------------------
    '''<summary>
    '''Label979 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label979 As Global.System.Web.UI.WebControls.Label

    '|-----------------------------------------------------------------------
    '| プロパティ  : J000130
    '|-----------------------------------------------------------------------
    '''<summary>
    '''J000130 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents J000130 As Global.System.Web.UI.WebControls.TextBox

    '|-----------------------------------------------------------------------
    '| プロパティ  : Label981～985
    '| 説明        : (「回」「日」「回」「時間」「回」)のプロパティ
    '|-----------------------------------------------------------------------
    '''<summary>
    '''Label981 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label981 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label982 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label982 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label983 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label983 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label984 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label984 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label985 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルからコード ファイルに移動します。
    '''</remarks>
    Protected WithEvents Label985 As Global.System.Web.UI.WebControls.Label

End Class
