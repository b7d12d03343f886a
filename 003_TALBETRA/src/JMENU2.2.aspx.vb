' Holds per-instance page state, including string fields, integer status arrays and helper
' objects, all created by field initializers when the page is constructed.
Option Strict On
Option Explicit On
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU2
    Inherits System.Web.UI.Page

    Dim gklpara As String = ""
    Dim gken As String = ""
    Dim ggap As String = ""
    Dim gopt1 As String = ""
    Dim gopt3 As String = ""
    Dim gLock As Integer = 0
    ''' <summary>
    ''' VB array bounds are inclusive, so (8) gives nine slots, indexed 0 to 8.
    ''' </summary>
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Each of these three arrays has 100 slots, indexed 0 to 99.
    ''' </summary>
    Dim g有無f1(99) As Integer  '0値入力済、11:簡易転記済、12:本格転記済、13:更新値転記済、2:項目チェック済、3:転記チェック済、4:更新チェック済
    Dim g有無f2(99) As Integer  '慣:慣行転記
    Dim g有無f3(99) As Integer  '0値入力不可（0は入力されない）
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
    Dim Psel As New ClsCommon.PriSel_Struct

    Public Sub New()
    End Sub

End Class
