Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms

Partial Public Class J07036F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds nine strings, because the 8 is the upper bound and not the count, so valid indexes run
    ''' from 0 to 8 and using index 9 throws an IndexOutOfRangeException. Each element starts as
    ''' Nothing rather than an empty string, so code that reads an element before it is set must
    ''' allow for Nothing. Like every field of this page, it lives only as long as one request. Web
    ''' Forms builds a new page object for each request and postback, so anything kept here is lost
    ''' on the next round trip unless it is saved somewhere else, such as ViewState or Session.
    ''' </summary>
    Dim gupdchk(8) As String
    ''' <summary>
    ''' A new ClsCommon is built along with every instance of this page, so each request gets its
    ''' own object and nothing in it is shared between requests or users. Dim at class level makes
    ''' the field Private, so only this class and its other partial parts can reach it.
    ''' </summary>
    Dim cm As New ClsCommon

    '''<summary>
    '''form1 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    '''<summary>
    '''ButtonDefault コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents ButtonDefault As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''DIV01 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV01 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV02 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV02 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV03 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV03 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV04 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV04 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV05 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV05 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV06 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV06 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV07 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV07 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV08 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV08 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV09 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV09 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label10 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label10 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''DIV10 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV10 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV11 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV11 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV12 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV12 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV13 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV13 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV14 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV14 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV15 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV15 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV16 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV16 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV17 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV17 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV18 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV18 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''見出し コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents 見出し As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''DIV19 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV19 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV20 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV20 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV21 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV21 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV22 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV22 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV23 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV23 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV24 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV24 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV25 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV25 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV26 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV26 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV27 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV27 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV28 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV28 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV29 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV29 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV30 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV30 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV31 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV31 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV32 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV32 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV33 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV33 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV34 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV34 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV35 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV35 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''DIV36 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents DIV36 As Global.System.Web.UI.WebControls.TextBox

    '''<summary>
    '''Label47 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label47 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label11 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label11 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label13 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label13 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label23 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label25 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label25 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label27 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label27 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label46 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label46 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label48 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label48 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label49 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label49 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label50 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label50 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label51 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label51 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label52 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label52 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label53 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label53 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label54 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label54 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label55 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label55 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label56 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label56 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label57 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label57 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label58 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label58 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label59 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label59 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label60 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label60 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label61 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label61 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label62 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label62 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label63 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label63 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label64 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label64 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label65 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label65 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label66 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label66 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label67 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label67 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label68 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label68 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label69 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label69 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''J1011MK コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents J1011MK As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label71 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label71 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label72 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label72 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label73 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label73 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label74 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label74 As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''Label75 コントロール。
    '''</summary>
    '''<returns>
    '''自動生成されたフィールド。
    '''変更するには、
    '''フィールドの宣言をデザイナー ファイルから
    '''コード ビハインド ファイルに移動します。
    '''</returns>
    Protected WithEvents Label75 As Global.System.Web.UI.WebControls.Label

End Class
