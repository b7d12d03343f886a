Option Strict On
Option Explicit On

Partial Public Class J07036画
    Inherits System.Web.UI.Page

    '''<summary>
    '''gupdchk  チェック
    '''</summary>
    '''<remarks></remarks>
    Dim gupdchk(8) As String

    ''' <summary>
    ''' A new ClsCommon is created with every instance of this page. ASP.NET Web Forms builds a
    ''' fresh page object for each request, postbacks included, so this object lasts for one request
    ''' only and keeps nothing between them. The same holds for gupdchk above: its nine slots,
    ''' indexes 0 through 8, start empty on every request. Any change-tracking that must survive a
    ''' postback has to be stored somewhere that outlives the page object, such as view state or
    ''' session.
    ''' </summary>
    Private cm As New ClsCommon

End Class
