Partial Public Class J07021画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 前回値格納用配列
    ''' </summary>
    ''' <remarks></remarks>
    Private gupdchk(8) As String

    ''' <summary>
    ''' 共通クラス
    ''' </summary>
    ''' <remarks></remarks>
    Private cm As New ClsCommon

    ''' <summary>
    ''' パラメータ構造体
    ''' </summary>
    ''' <remarks></remarks>
    Private pm As New ClsCommon.Param_Struct

    ''' <summary>
    ''' ASP.NET creates a fresh instance of this page for every request, including postbacks,
    ''' through this public parameterless constructor, so it must stay public and take no arguments.
    ''' In Visual Basic the field initializers above run as part of this constructor before its
    ''' body, so each request starts with a new ClsCommon in cm, a new Param_Struct in pm, and a new
    ''' gupdchk array. gupdchk(8) declares upper bound 8, which gives nine slots indexed 0 through
    ''' 8, all Nothing at first, not empty strings. A comparison that treats Nothing and an empty
    ''' string as different will report a change on the first check. These fields hold nothing over
    ''' from an earlier request, so any previous value meant to survive a postback has to be
    ''' restored into gupdchk from somewhere else before it is compared. Any new setup belongs after
    ''' the field initializers have run. Controls declared above are not yet created at this point,
    ''' so code here must not touch them; use the page lifecycle events instead.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
