' Declares private page fields that every part of this partial class shares.
Partial Public Class J07024画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds nine strings, indices 0 through 8, because VB array bounds are inclusive.
    ''' </summary>
    Dim gupdchk(8) As String        '更新チェック
    Dim cm As New ClsCommon         'ｸﾗｽ

End Class
