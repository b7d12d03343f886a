' Declares part of the JFDMENU1 page class: an upper bound of 10 held in LHA_MAX, a block of
' private Long result codes for an archive tool, and a per-instance parameter field pm. Because
' the class is Partial, its other parts share these members, and only code inside JFDMENU1 can
' reach the private constants. Each constant is fixed at compile time and copied into the code
' that uses it, so changing a value means rebuilding the class.
Imports System.Data.OleDb
Imports System.Data.Common
Imports System.Math
Imports System.IO.Compression
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebControl

Partial Public Class JFDMENU1
    Inherits System.Web.UI.Page

    'FormMDIより
    Public Const LHA_MAX As Integer = 10 '国保連FDは1~10

    '変数--------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Archive-tool result codes. Results are matched by number, so these values must stay as they
    ''' are. From 32773 to 32845 they run without gaps, apart from the small codes 1 to 5 listed
    ''' further down. All are Long, though every value would fit in an Integer.
    ''' </summary>
    Private Const ERROR_DISK_SPACE As Long = 32773
    ''' <summary>
    ''' The first code, 32773, is already above 32767, the largest Short, so none of these codes
    ''' fits a 16-bit type; any variable that receives a result must be Integer or Long.
    ''' </summary>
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
    ''' The &amp; suffix makes these small literals Long, so they have the same type as the codes
    ''' around them.
    ''' </summary>
    Private Const ERROR_FILE_NOTFOUND As Long = 1&
    ''' <summary>
    ''' The codes 1 to 5 lie far below the 32773 to 32845 block, so a range test over that block
    ''' does not match them; they need separate comparisons.
    ''' </summary>
    Private Const ERROR_NOT_INSTALL As Long = 2&
    Private Const ERROR_PROSESS_DOING As Long = 3&
    Private Const ERROR_NOT_ARC As Long = 4&
    Private Const ERROR_NOT_CMD As Long = 5&
    ''' <summary>
    ''' Declaration order does not change the values: the numbering picks up at 32786, one past
    ''' ERROR_TOO_MANY_FILES at 32785, as if the five small codes were not declared between them.
    ''' </summary>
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
    ''' <summary>
    ''' 32845 is the highest code here, so a result above it, or anywhere from 6 to 32772, equals
    ''' none of these constants.
    ''' </summary>
    Private Const ERROR_HDR_EXPLOIT As Long = 32845

    ''' <summary>
    ''' Holds parameters for this page instance only. ASP.NET creates a new page object for each
    ''' request, so anything placed in pm is lost on the next postback unless it is saved elsewhere,
    ''' such as in view state or session.
    ''' </summary>
    Private pm As ClsCommon.Param_Struct

End Class
