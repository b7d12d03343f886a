' Holds two private work-data structures and a helper that parses a date string, shifts it by a
' count of years, months or days, and returns the shifted date as text.
Partial Public Class JFDMENU2
    Inherits System.Web.UI.Page

    Private Structure tag_FD
        Public gFold As String
        Public gPath As String
        Public JISCNT As Integer
        Public OUTCNT As Integer

        Public JBNWK(,) As String
        Public JISK04BW1(,) As String
        Public JISK04W1(,) As String
        Public JISK042BW1(,) As String
        Public JISK042W1(,) As String
        Public JISY01W1(,) As String
        Public JISY05W1(,) As String
        Public JISY05W2(,) As String
        Public JISY05W3(,) As String
        Public JISY05W4(,) As String
        Public FILENAME(,) As String
        Public JISYFDW(,) As String
        Public JISYFDW2(,) As String
        Public JISKEY(,) As String
        Public 保険者マスタ(,) As String
    End Structure

    Private Structure Param_Struct
        Public p提出1 As Boolean
        Public p提出2 As Boolean
    End Structure

    Function HIdukeWA(pDate As String, KAZU As String, pYM As String) As String
        Dim w日付 As String = pDate

        Try
            If pDate = "" Then Return w日付

            ' An 8-digit value such as 20240131 is rewritten as 2024/01/31 so DateTime.Parse can
            ' read it; other lengths are parsed as given.
            If Len(pDate) = 8 Then
                pDate = Mid(pDate, 1, 4) & "/" & Mid(pDate, 5, 2) & "/" & Mid(pDate, 7, 2)
            End If

            Dim d1 As DateTime = DateTime.Parse(pDate)

            ' Only the unit named by pYM applies; with pYM "M" and KAZU "1", 2024/01/31 becomes
            ' 2024/02/29 because AddMonths clamps to the last day of the month.
            If pYM = "Y" Then d1 = d1.AddYears(KAZU)
            If pYM = "M" Then d1 = d1.AddMonths(KAZU)
            If pYM = "D" Then d1 = d1.AddDays(CInt(KAZU))

            w日付 = d1.ToString()

            Return w日付

        Catch ex As Exception
            Throw New Exception("HizukeWa " & ex.Message, ex)

        End Try

    End Function

End Class
