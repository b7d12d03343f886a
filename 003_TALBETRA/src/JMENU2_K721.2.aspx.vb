' Declares the per-request state of an ASP.NET page as a partial class: string, integer and array
' fields plus helper instances, all reset whenever a new page object is created.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class JMENU2_K721
    Inherits System.Web.UI.Page
    Dim gklpara As String = ""
    Dim gken As String = ""
    Dim ggap As String = ""
    Dim gopt1 As String = ""
    Dim gopt3 As String = ""
    Dim gLock As Integer = 0
    ''' <summary>
    ''' The bound is the top index, giving nine entries, 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String
    ''' <summary>
    ''' All three arrays are Integer, with 100 entries each.
    ''' </summary>
    Dim g有無f1(99), g有無f2(99), g有無f3(99) As Integer
    Dim g状況f(10) As Integer


    Dim cm As New ClsCommon
    Dim pm As New ClsCommon.Param_Struct
    Dim mae As New ClsMaej
    Dim jan As New ClsJan
    Dim chk As New ClsCheck
    Dim kou As New ClsKousin
    Dim ten As New ClsTenki
    Dim Mn As New ClsCommon.MenuF
    Dim pt As New ClsPrtput
    Dim gJizen As Integer = 0

    '印刷選択構造体
    Dim Psel As New ClsCommon.PriSel_Struct

End Class
