Option Strict On
Option Explicit On


Partial Public Class GB0画101
    Inherits Global.System.Web.UI.Page

    '''<summary>
    '''B129 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B129 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B130 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B130 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B131 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B131 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B132 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B132 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B133 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B133 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B134 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B134 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B135 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B135 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B136 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B136 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B137 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B137 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B138 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B138 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B278 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B278 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B279 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B279 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B280 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B280 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B281 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B281 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B282 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B282 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B159 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B159 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B160 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B160 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B161 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B161 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B162 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B162 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B163 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B163 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B139 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B139 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B140 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B140 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B141 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B141 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B142 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B142 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B143 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B143 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B率1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B率1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B率2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B率2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''B率3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B率3 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB7_1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB7_1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB7_2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB7_2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB8_1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB8_1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB8_2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB8_2 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''YB9_1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents YB9_1 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''備考01 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 備考01 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''備考02 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 備考02 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''備考03 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 備考03 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''エラー表示 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents エラー表示 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''エラー数 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents エラー数 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''番1 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 番1 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''番2 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 番2 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''番3 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 番3 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''番4 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 番4 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''番5 コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents 番5 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B220MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B220MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B175MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B175MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B21MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B21MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B176MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B176MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B221MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B221MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B177MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B177MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B22MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B22MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B231MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B231MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B233MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B233MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B186MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B186MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B187MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B187MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B188MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B188MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B189MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B189MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B190MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B190MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B72MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B72MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B73MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B73MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B74MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B74MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B75MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B75MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B152MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B152MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B80MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B80MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B305MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B305MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B306MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B306MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B81MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B81MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B82MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B82MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B247MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B247MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B156MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B156MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B83MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B83MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B85MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B85MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B229MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B229MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B95MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B95MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B41MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B41MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B42MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B42MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B43MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B43MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B96MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B96MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''B102MK コントロール。
    '''</summary>
    '''<remarks>
    '''自動生成されたフィールド。
    '''変更するには、フィールドの宣言をデザイナー ファイルから コード ファイルに移動します。
    '''</remarks>
    Protected WithEvents B102MK As Global.System.Web.UI.WebControls.Label
End Class
