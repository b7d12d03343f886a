' Holds the per-request state and fixed constants of an ASP.NET page class. ASP.NET builds a new
' page object for every request, so each field here goes back to its initializer on every request
' and postback, and nothing carries over between requests through these fields alone. The fields
' hold flags and identifiers, numeric and date values, paired integer and string slots, a
' nine-slot string array, a helper object with a parameter value, and an array of tag_FILE
' records. A block of Long error codes follows as fixed values.
Imports System.Web.UI.WebControls
Imports ZALVANEX.ClsCommon
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO.Path
Imports System.DateTime
Imports ZALVANEX.GFDMODULE1

Partial Public Class GFDMENU1
    Inherits System.Web.UI.Page

    Private SKIP_FLG As Boolean = False
    Private guserid As String = ""
    ''' <summary>
    ''' Each numeric field starts at zero, so zero is what any code reads before the field is
    ''' assigned during the request.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer = 0
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer = 0
    ''' <summary>
    ''' New Date(0) builds a Date from zero ticks, which equals Date.MinValue, the same value a Date
    ''' field would hold with no initializer at all.
    ''' </summary>
    Private gﾈﾝｹﾞﾂ As New Date(0)
    Private gﾈﾝﾄﾞ As New Date(0)
    Private gｽｳﾁ1 As Integer = 0
    Private gｽｳﾁ16 As Integer = 0
    Private gｽｳﾁ21 As Integer = 0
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
    ''' An upper bound of 8 gives nine elements, indices 0 through 8, each Nothing until assigned;
    ''' using index 9 throws IndexOutOfRangeException.
    ''' </summary>
    Private gupdchk(8) As String
    ''' <summary>
    ''' A new ClsCommon is constructed along with every page object, so any state it keeps lasts for
    ''' one request only.
    ''' </summary>
    Private cm As New ClsCommon
    ''' <summary>
    ''' pm has no initializer and so starts with the default value of its type.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct
    Private gopt1 As String = ""
    Private gopt2 As String = ""
    Private gopt3 As String = ""

    ''' <summary>
    ''' With no bounds given, UPFILE is Nothing until an array is assigned or ReDim sizes it, so
    ''' reading UPFILE.Length before then throws NullReferenceException.
    ''' </summary>
    Private UPFILE() As tag_FILE
    ''' <summary>
    ''' Apart from the codes 1 to 5, these constants rise by one from 32773 to 32845 with no gaps or
    ''' repeats, so each has its own value; all are typed Long although every value fits in an
    ''' Integer.
    ''' </summary>
    Private Const ERROR_DISK_SPACE As Long = 32773
    Private Const ERROR_READ_ONLY As Long = 32774
    Private Const ERROR_USER_SKIP As Long = 32775
    Private Const ERROR_UNKNOWN_TYPE As Long = 32776
    Private Const ERROR_METHOD As Long = 32777
    Private Const ERROR_PASSWORD_FILE As Long = 32778
    Private Const ERROR_VERSION As Long = 32779
    Private Const ERROR_FILE_CRC As Long = 32780
    Private Const ERROR_FILE_OPEN As Long = 32781
    Private Const ERROR_MORE_FRESH As Long = 32782
    Private Const ERROR_NOT_EXIST As Long = 32783
    Private Const ERROR_ALREADY_EXIST As Long = 32784
    Private Const ERROR_TOO_MANY_FILES As Long = 32785
    ''' <summary>
    ''' These five codes take the small values 1 to 5 and sit apart from the 32773-based run, which
    ''' picks up again at 32786 just after them.
    ''' </summary>
    Private Const ERROR_FILE_NOTFOUND As Long = 1
    Private Const ERROR_NOT_INSTALL As Long = 2
    Private Const ERROR_PROSESS_DOING As Long = 3
    Private Const ERROR_NOT_ARC As Long = 4
    Private Const ERROR_NOT_CMD As Long = 5
    Private Const ERROR_MAKEDIRECTORY As Long = 32786
    Private Const ERROR_CANNOT_WRITE As Long = 32787
    Private Const ERROR_HUFFMAN_CODE As Long = 32788
    Private Const ERROR_COMMENT_HEADER As Long = 32789
    Private Const ERROR_HEADER_CRC As Long = 32790
    Private Const ERROR_HEADER_BROKEN As Long = 32791
    Private Const ERROR_ARC_FILE_OPEN As Long = 32792
    Private Const ERROR_NOT_ARC_FILE As Long = 32793
    Private Const ERROR_CANNOT_READ As Long = 32794
    Private Const ERROR_FILE_STYLE As Long = 32795
    Private Const ERROR_COMMAND_NAME As Long = 32796
    Private Const ERROR_MORE_HEAP_MEMORY As Long = 32797
    Private Const ERROR_ENOUGH_MEMORY As Long = 32798
    Private Const ERROR_ALREADY_RUNNING As Long = 32799
    Private Const ERROR_USER_CANCEL As Long = 32800
    Private Const ERROR_HARC_ISNOT_OPENED As Long = 32801
    Private Const ERROR_NOT_SEARCH_MODE As Long = 32802
    Private Const ERROR_NOT_SUPPORT As Long = 32803
    Private Const ERROR_TIME_STAMP As Long = 32804
    Private Const ERROR_TMP_OPEN As Long = 32805
    Private Const ERROR_LONG_FILE_NAME As Long = 32806
    Private Const ERROR_ARC_READ_ONLY As Long = 32807
    Private Const ERROR_SAME_NAME_FILE As Long = 32808
    Private Const ERROR_NOT_FIND_ARC_FILE As Long = 32809
    Private Const ERROR_RESPONSE_READ As Long = 32810
    Private Const ERROR_NOT_FILENAME As Long = 32811
    Private Const ERROR_TMP_COPY As Long = 32812
    Private Const ERROR_EOF As Long = 32813
    Private Const ERROR_ADD_TO_LARC As Long = 32814
    Private Const ERROR_TMP_BACK_SPACE As Long = 32815
    Private Const ERROR_SHARING As Long = 32816
    Private Const ERROR_NOT_FIND_FILE As Long = 32817
    Private Const ERROR_LOG_FILE As Long = 32818
    Private Const ERROR_NO_DEVICE As Long = 32819
    Private Const ERROR_GET_ATTRIBUTES As Long = 32820
    Private Const ERROR_SET_ATTRIBUTES As Long = 32821
    Private Const ERROR_GET_INFORMATION As Long = 32822
    Private Const ERROR_GET_POINT As Long = 32823
    Private Const ERROR_SET_POINT As Long = 32824
    Private Const ERROR_CONVERT_TIME As Long = 32825
    Private Const ERROR_GET_TIME As Long = 32826
    Private Const ERROR_SET_TIME As Long = 32827
    Private Const ERROR_CLOSE_FILE As Long = 32828
    Private Const ERROR_HEAP_MEMORY As Long = 32829
    Private Const ERROR_HANDLE As Long = 32830
    Private Const ERROR_TIME_STAMP_RANGE As Long = 32831
    Private Const ERROR_MAKE_ARCHIVE As Long = 32832
    Private Const ERROR_NOT_CONFIRM_NAME As Long = 32833
    Private Const ERROR_UNEXPECTED_EOF As Long = 32834
    Private Const ERROR_INVALID_END_MARK As Long = 32835
    Private Const ERROR_INVOLVED_LZH As Long = 32836
    Private Const ERROR_NO_END_MARK As Long = 32837
    Private Const ERROR_HDR_INVALID_SIZE As Long = 32838
    Private Const ERROR_UNKNOWN_LEVEL As Long = 32839
    Private Const ERROR_BROKEN_DATA As Long = 32840
    Private Const ERROR_INVALID_PATH As Long = 32841
    Private Const ERROR_TOO_BIG As Long = 32842
    Private Const ERROR_EXECUTABLE_FILE As Long = 32843
    Private Const ERROR_INVALID_VALUE As Long = 32844
    Private Const ERROR_HDR_EXPLOIT As Long = 32845

End Class
