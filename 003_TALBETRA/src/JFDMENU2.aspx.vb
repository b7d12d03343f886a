' Code-behind for a web form page: it declares the page's server controls as fields, a set of
' private working values, and a table of named error codes. ASP.NET binds each control field to
' the markup control with the same ID and creates a new page object for every request. Values that
' must survive from one postback to the next travel in the hidden fields, while the private fields
' restart at their initial values each time. The error constants group archive-style failure codes
' in one consecutive hexadecimal range and a few small process codes below it.
Imports System
Imports System.Web.UI.WebControls

Partial Public Class JFDMENU2
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each WithEvents field is filled by ASP.NET with the markup control whose ID matches the
    ''' field name exactly, Japanese names included, so renaming a field or an ID on only one side
    ''' leaves the field Nothing and breaks any Handles clause attached to it.
    ''' </summary>
    Protected WithEvents bodyid As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm
    Protected WithEvents Label1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label5 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 年度 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label6 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TCD As Global.System.Web.UI.WebControls.Label
    Protected WithEvents TNAME As Global.System.Web.UI.WebControls.TextBox
    ''' <summary>
    ''' A ScriptManager must be on the page for the UpdatePanels and the AjaxControlToolkit
    ''' extenders below to run their client script and partial postbacks.
    ''' </summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    ''' <summary>
    ''' Controls inside an UpdatePanel are refreshed by partial postback, so server changes to
    ''' controls outside it do not reach the browser during such a request.
    ''' </summary>
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents Label12 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 圧縮ファイル As Global.System.Web.UI.WebControls.CheckBox
    Protected WithEvents Label4 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 処理1 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label26 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 提出1 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 提出2 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents Label29 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 入出1 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 入出2 As Global.System.Web.UI.WebControls.RadioButton
    Protected WithEvents 実行ボタン As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 終了 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents UpdatePanel2 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents DummyButton As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' ModalPopupExtender shows its popup panel as a modal dialog on the client; the two extenders
    ''' here are separate, so each one's target and popup panel are set independently in the markup.
    ''' </summary>
    Protected WithEvents 高額JFD2 As Global.AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents 実行中 As Global.AjaxControlToolkit.ModalPopupExtender
    Protected WithEvents pnlJFD2 As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents pnl2 As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Panel7 As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Label15 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Panel9 As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Label16 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 給付率21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 給付率22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label18 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 提出MES21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 提出MES22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Panel10 As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Label22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents btnOk2 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnCancel2 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Label23 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 注意21 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 注意22 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 実行中Dialog As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents panel99 As Global.System.Web.UI.WebControls.Panel
    Protected WithEvents Image2 As Global.System.Web.UI.WebControls.Image
    Protected WithEvents Label2 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Label8 As Global.System.Web.UI.WebControls.Label
    Protected WithEvents 実行MES As Global.System.Web.UI.WebControls.Label
    Protected WithEvents Button3 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents Button4 As Global.System.Web.UI.WebControls.Button
    Protected WithEvents 処理実行 As Global.System.Web.UI.WebControls.Button
    ''' <summary>
    ''' Hidden field values are posted back with the form, so they keep data between requests that
    ''' the private fields below cannot, because those are recreated with the page. The browser can
    ''' also change them before posting.
    ''' </summary>
    Protected WithEvents userid As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents menu As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents 年度_SV As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents TCD_SV As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents TNM_SV As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents 運用 As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents 高率01 As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents 高率02 As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents MSG_STR As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents MSG_KBN As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents 提出1_SV As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents 提出2_SV As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents 圧縮_SV As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents 継続番号 As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents 処理 As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents YES処理 As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents DWNAME As Global.System.Web.UI.WebControls.HiddenField
    Protected WithEvents DWPATH As Global.System.Web.UI.WebControls.HiddenField

    ''' <summary>
    ''' These private fields live only for one request, because a fresh page object is built each
    ''' time, and their initializers set them again on every request.
    ''' </summary>
    Private SKIP_FLG As Boolean = False
    Private guserid As String = ""
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer = 0
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer = 0
    ''' <summary>
    ''' New Date equals Date.MinValue, so a date field that still holds that value has not been
    ''' assigned during the current request.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As Date = New Date
    Private gﾈﾝﾄﾞ As Date = New Date

    ''' <summary>
    ''' Numeric working values start at zero on every request and are not carried across postbacks.
    ''' </summary>
    Private gｽｳﾁ1 As Integer = 0
    Private gｽｳﾁ16 As Integer = 0
    Private gｽｳﾁ18 As Integer = 0

    Private gdiv As Integer = 0

    Private gmenu As String = ""

    Private gikbn1 As Integer = 0
    Private gikbn2 As Integer = 0
    Private gikbn3 As Integer = 0

    Private gskbn1 As String = ""
    Private gskbn2 As String = ""
    Private gskbn3 As String = ""

    Private gchkkey As String = ""
    ''' <summary>
    ''' In VB the declared number is the upper bound, so gupdchk holds nine strings at indices 0
    ''' through 8, and each element starts as Nothing, not an empty string.
    ''' </summary>
    Private gupdchk(8) As String

    ''' <summary>
    ''' Field initializers run inside the constructor before its body, so each page object gets its
    ''' own ClsCommon and Param_Struct instance. Nothing here is shared between requests or users.
    ''' </summary>
    Private cm As New ClsCommon
    Private pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    ''' <summary>
    ''' VB hex literals without a suffix are 32-bit Integer, so &amp;H8005 is the positive value
    ''' 32773 and widens to Long unchanged. Every code in this block stays positive for the same
    ''' reason.
    ''' </summary>
    Const ERROR_DISK_SPACE As Long = &H8005
    Const ERROR_READ_ONLY As Long = &H8006
    Const ERROR_USER_SKIP As Long = &H8007
    Const ERROR_UNKNOWN_TYPE As Long = &H8008
    Const ERROR_METHOD As Long = &H8009
    Const ERROR_PASSWORD_FILE As Long = &H800A
    Const ERROR_VERSION As Long = &H800B
    Const ERROR_FILE_CRC As Long = &H800C
    Const ERROR_FILE_OPEN As Long = &H800D
    Const ERROR_MORE_FRESH As Long = &H800E
    Const ERROR_NOT_EXIST As Long = &H800F
    Const ERROR_ALREADY_EXIST As Long = &H8010
    Const ERROR_TOO_MANY_FILES As Long = &H8011

    ''' <summary>
    ''' These small codes, 1 through 5, lie far below the &amp;H8005 range, so a value can be
    ''' matched against either group without the two overlapping.
    ''' </summary>
    Const ERROR_FILE_NOTFOUND As Long = 1
    Const ERROR_NOT_INSTALL As Long = 2
    Const ERROR_PROSESS_DOING As Long = 3
    Const ERROR_NOT_ARC As Long = 4
    Const ERROR_NOT_CMD As Long = 5

    ''' <summary>
    ''' This block picks up at &amp;H8012, right after &amp;H8011 above, and runs without gaps to
    ''' &amp;H804D. Together with the first block that makes 73 consecutive codes from &amp;H8005 to
    ''' &amp;H804D, so a range test on that span covers exactly these names.
    ''' </summary>
    Const ERROR_MAKEDIRECTORY As Long = &H8012
    Const ERROR_CANNOT_WRITE As Long = &H8013
    Const ERROR_HUFFMAN_CODE As Long = &H8014
    Const ERROR_COMMENT_HEADER As Long = &H8015
    Const ERROR_HEADER_CRC As Long = &H8016
    Const ERROR_HEADER_BROKEN As Long = &H8017
    Const ERROR_ARC_FILE_OPEN As Long = &H8018
    Const ERROR_NOT_ARC_FILE As Long = &H8019
    Const ERROR_CANNOT_READ As Long = &H801A
    Const ERROR_FILE_STYLE As Long = &H801B
    Const ERROR_COMMAND_NAME As Long = &H801C
    Const ERROR_MORE_HEAP_MEMORY As Long = &H801D
    Const ERROR_ENOUGH_MEMORY As Long = &H801E
    Const ERROR_ALREADY_RUNNING As Long = &H801F
    Const ERROR_USER_CANCEL As Long = &H8020
    Const ERROR_HARC_ISNOT_OPENED As Long = &H8021
    Const ERROR_NOT_SEARCH_MODE As Long = &H8022
    Const ERROR_NOT_SUPPORT As Long = &H8023
    Const ERROR_TIME_STAMP As Long = &H8024
    Const ERROR_TMP_OPEN As Long = &H8025
    Const ERROR_LONG_FILE_NAME As Long = &H8026
    Const ERROR_ARC_READ_ONLY As Long = &H8027
    Const ERROR_SAME_NAME_FILE As Long = &H8028
    Const ERROR_NOT_FIND_ARC_FILE As Long = &H8029
    Const ERROR_RESPONSE_READ As Long = &H802A
    Const ERROR_NOT_FILENAME As Long = &H802B
    Const ERROR_TMP_COPY As Long = &H802C
    Const ERROR_EOF As Long = &H802D
    Const ERROR_ADD_TO_LARC As Long = &H802E
    Const ERROR_TMP_BACK_SPACE As Long = &H802F
    Const ERROR_SHARING As Long = &H8030
    Const ERROR_NOT_FIND_FILE As Long = &H8031
    Const ERROR_LOG_FILE As Long = &H8032
    Const ERROR_NO_DEVICE As Long = &H8033
    Const ERROR_GET_ATTRIBUTES As Long = &H8034
    Const ERROR_SET_ATTRIBUTES As Long = &H8035
    Const ERROR_GET_INFORMATION As Long = &H8036
    Const ERROR_GET_POINT As Long = &H8037
    Const ERROR_SET_POINT As Long = &H8038
    Const ERROR_CONVERT_TIME As Long = &H8039
    Const ERROR_GET_TIME As Long = &H803A
    Const ERROR_SET_TIME As Long = &H803B
    Const ERROR_CLOSE_FILE As Long = &H803C
    Const ERROR_HEAP_MEMORY As Long = &H803D
    Const ERROR_HANDLE As Long = &H803E
    Const ERROR_TIME_STAMP_RANGE As Long = &H803F
    Const ERROR_MAKE_ARCHIVE As Long = &H8040
    Const ERROR_NOT_CONFIRM_NAME As Long = &H8041
    Const ERROR_UNEXPECTED_EOF As Long = &H8042
    Const ERROR_INVALID_END_MARK As Long = &H8043
    Const ERROR_INVOLVED_LZH As Long = &H8044
    Const ERROR_NO_END_MARK As Long = &H8045
    Const ERROR_HDR_INVALID_SIZE As Long = &H8046
    Const ERROR_UNKNOWN_LEVEL As Long = &H8047
    Const ERROR_BROKEN_DATA As Long = &H8048
    Const ERROR_INVALID_PATH As Long = &H8049
    Const ERROR_TOO_BIG As Long = &H804A
    Const ERROR_EXECUTABLE_FILE As Long = &H804B
    Const ERROR_INVALID_VALUE As Long = &H804C
    ''' <summary>
    ''' &amp;H804D is 32845, the highest code declared here. A new code added after it should take
    ''' the next free value so the range stays continuous.
    ''' </summary>
    Const ERROR_HDR_EXPLOIT As Long = &H804D

    ''' <summary>
    ''' ASP.NET needs a public parameterless constructor to create the page. Its empty body still
    ''' runs the field initializers above first.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
