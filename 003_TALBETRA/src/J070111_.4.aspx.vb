' A partial ASP.NET page class that runs a check pass over the current record and builds the query
' that reads it. Data_Check opens a ClsCheck and copies the page's key fields onto it. It clears
' every marker label and runs the checker's delete, check and create calls. It then asks, one
' error code at a time, whether HJERR holds a matching row, marking labels "CHK" for '△' rows and
' "ERR" for '×' rows. Finally it focuses the first flagged input, stores pm in session and opens
' the error print page. Sql_Select_Set uses the same key fields to build the SELECT for table
' JISY08K7 restricted to KBN '7111'.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class J070111画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when every step below finishes without an exception; the marks it sets are
    ''' left on the page labels for the user to see.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' Set first so that the Catch path, which leaves with Exit Function, returns False without
        ' assigning anything.
        Data_Check = False
        ' One checker instance serves the whole method; Open is paired with the Close in the
        ' Finally block, so the checker is closed whether the checks succeed or throw.
        Dim Mycheck As New ClsCheck
        Mycheck.Open()
        ' The page's key values are copied onto the checker before any of its check calls run;
        ' Sql_Select_Set filters on the same gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values.
        Mycheck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Mycheck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Mycheck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        Mycheck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        Mycheck.gdiv = gdiv

        ' Holds the first input box whose warning is found; the "If Focused Is Nothing" guards
        ' below let only the earliest match win.
        Dim Focused As TextBox = Nothing

        Try
            ' Every marker is blanked before the checks, because each label is only ever written
            ' when its code is found; without this, a mark from an earlier run would survive after
            ' the problem was corrected.
            J0001MK.Text = ""
            J0011MK.Text = ""
            J0013MK.Text = ""

            J0021MK.Text = ""
            J0022MK.Text = ""
            J0023MK.Text = ""
            J0024MK.Text = ""

            J0025MK.Text = ""
            J0026MK.Text = ""
            J0027MK.Text = ""
            J0028MK.Text = ""
            J0029MK.Text = ""

            J0031MK.Text = ""
            J0033MK.Text = ""

            J0041MK.Text = ""
            J0042MK.Text = ""
            J0043MK.Text = ""
            J0044MK.Text = ""

            J0045MK.Text = ""
            J0046MK.Text = ""
            J0047MK.Text = ""
            J0048MK.Text = ""
            J0049MK.Text = ""

            J0051MK.Text = ""
            J0053MK.Text = ""

            J0071MK.Text = ""
            J0073MK.Text = ""

            J0081MK.Text = ""
            J0082MK.Text = ""
            J0083MK.Text = ""

            J0085MK.Text = ""
            J0086MK.Text = ""

            J0088MK.Text = ""
            J0089MK.Text = ""

            J0091MK.Text = ""
            J0093MK.Text = ""

            J0101MK.Text = ""
            J0102MK.Text = ""
            J0103MK.Text = ""

            J0105MK.Text = ""
            J0106MK.Text = ""

            J0108MK.Text = ""
            J0109MK.Text = ""

            J0111MK.Text = ""
            J0113MK.Text = ""

            J0131MK.Text = ""
            J0133MK.Text = ""

            J0141MK.Text = ""
            J0143MK.Text = ""

            J0161MK.Text = ""
            J0163MK.Text = ""

            J0171MK.Text = ""
            J0173MK.Text = ""

            J0191MK.Text = ""
            J0192MK.Text = ""


            ' Cleared again just before the checks, so focus can only come from a warning found in
            ' this run.
            Focused = Nothing

            '70111画面 正誤チェック
            Mycheck.HJERR削()
            ' These calls run before J070111CHK and HJERR作, and every Exist lookup below runs only
            ' after all four have returned, so the lookups see HJERR as these calls leave it.
            Mycheck.HJERRW削()

            ' The "7111" passed here is the same value Sql_Select_Set uses for the KBN filter.
            Mycheck.J070111CHK(0, "7111")
            Mycheck.HJERR作(58)


            ' Each lookup asks whether HJERR has an ERRCD row for the given code that also meets
            ' the extra condition on 正誤; True sets the marker. Only the codes in this first run of
            ' ten can move focus. The order of these blocks decides which box gets it: if both
            ' EJ71A27 and EJ71A29 are found, focus goes to J0031 because its check comes first.
            If Mycheck.Exist(1, "EJ71A25", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0011MK.Text = "CHK"
                If Focused Is Nothing Then Focused = J0011
            End If
            If Mycheck.Exist(1, "EJ71A27", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                If Focused Is Nothing Then Focused = J0031
            End If
            If Mycheck.Exist(1, "EJ71A29", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If Focused Is Nothing Then Focused = J0051
            End If
            If Mycheck.Exist(1, "EJ71A44", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK"
                If Focused Is Nothing Then Focused = J0071
            End If
            If Mycheck.Exist(1, "EJ71A46", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK"
                If Focused Is Nothing Then Focused = J0091
            End If
            If Mycheck.Exist(1, "EJ71A48", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK"
                If Focused Is Nothing Then Focused = J0111
            End If
            If Mycheck.Exist(1, "EJ71A55", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If Focused Is Nothing Then Focused = J0131
            End If
            If Mycheck.Exist(1, "EJ71A56", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If Focused Is Nothing Then Focused = J0141
            End If
            If Mycheck.Exist(1, "EJ71A57", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If Focused Is Nothing Then Focused = J0161
            End If
            If Mycheck.Exist(1, "EJ71A58", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If Focused Is Nothing Then Focused = J0171
            End If

            ' Codes in this second '△' group mark their labels "CHK" but never move focus, even
            ' when none of the earlier codes was found.
            If Mycheck.Exist(1, "EJ71A20", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0013MK.Text = "CHK"
            End If
            If Mycheck.Exist(1, "EJ71A21", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0023MK.Text = "CHK"
            End If
            If Mycheck.Exist(1, "EJ71A22", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If
            If Mycheck.Exist(1, "EJ71A23", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If
            If Mycheck.Exist(1, "EJ71A24", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If
            If Mycheck.Exist(1, "EJ71A26", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' J0021MK, J0023MK, J0041MK, J0043MK, J0081MK and J0101MK can each be marked by
                ' both a '△' code here and a '×' code further down.
                J0021MK.Text = "CHK"
            End If
            If Mycheck.Exist(1, "EJ71A28", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
            End If
            If Mycheck.Exist(1, "EJ71A51", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0133MK.Text = "CHK"
            End If
            If Mycheck.Exist(1, "EJ71A52", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If
            If Mycheck.Exist(1, "EJ71A53", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If
            If Mycheck.Exist(1, "EJ71A54", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If
            If Mycheck.Exist(1, "EJ71A45", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0081MK.Text = "CHK"
            End If
            If Mycheck.Exist(1, "EJ71A47", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0101MK.Text = "CHK"
            End If

            ' The '×' checks run after all the '△' checks, so on a shared label "ERR" overwrites
            ' "CHK". For example, with both EJ71A26 '△' and EJ71A02 '×' present, J0021MK ends as
            ' "ERR". Like the second '△' group, none of these checks sets Focused.
            If Mycheck.Exist(1, "EJ71A01", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0001MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A02", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0021MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A03", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0022MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A04", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0023MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A05", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0024MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A06", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0025MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A07", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A08", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0027MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A09", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A10", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A11", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0041MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A12", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0042MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A13", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0043MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A14", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0044MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A15", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A16", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A17", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A18", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A19", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If

            ' Codes EJ71A30 to EJ71A36 map in order onto the J008x markers, skipping J0084MK and
            ' J0087MK, which this page never sets.
            If Mycheck.Exist(1, "EJ71A30", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0081MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A31", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0082MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A32", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A33", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A34", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A35", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A36", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If

            ' Codes EJ71A37 to EJ71A43 follow the same pattern for the J010x markers, and EJ71A49
            ' and EJ71A50 mark the last two J019x labels.
            If Mycheck.Exist(1, "EJ71A37", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0101MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A38", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A39", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A40", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A41", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A42", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A43", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A49", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0191MK.Text = "ERR"
            End If
            If Mycheck.Exist(1, "EJ71A50", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If

            ' Focus moves only when one of the first ten '△' codes was found; if only '×' codes or
            ' later '△' codes were found, focus stays where it was.
            If Focused IsNot Nothing Then Focused.Focus()

            ' gikbn1 is set on pm before pm is stored, so the opened print page reads this value
            ' under the "Param" session key.
            pm.gikbn1 = 2

            Session("Param") = pm
            ' The error print window is opened on every successful pass, whether or not any marker
            ' was set.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' Reached only after the print window call returns; any exception before this leaves
            ' the earlier False in place.
            Data_Check = True
        Catch ex As Exception
            ' The message is shown with the method name as its first argument, and Exit Function
            ' returns False; the Finally block still runs.
            JMsgBox("Data_Check", ex.Message)
            Exit Function
        Finally
            ' Runs on both the success and the exception path, so the checker opened at the top is
            ' always closed before the method returns.
            Mycheck.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns a single SQL statement as text. Every column is aliased with a "tb1_" prefix, so a
    ''' reader must use names like "tb1_J0011", not the bare column name. Columns are not in numeric
    ''' order: J0014 comes after J0017, and J0001 comes after the J017x group. Code reading by name
    ''' is unaffected, but code reading by position depends on this exact order.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        ' This empty value is overwritten on the next line; the result is built by appending to
        ' the function's own return variable.
        Sql_Select_Set = ""
        'sql文生成（SELECT）
        Sql_Select_Set = "select "

        '[ 2020/03/31 EBデータ追加に伴う変更 START ]
        Sql_Select_Set &= " tb1.NENDO as tb1_NENDO"
        ' The key columns come first, just after the first entry, which is the only one without a
        ' leading comma. Every later append starts with a comma, so a new column added anywhere
        ' after it needs its own leading comma to keep the list valid.
        Sql_Select_Set &= ",tb1.TCD as tb1_TCD"
        Sql_Select_Set &= ",tb1.HCD as tb1_HCD"
        Sql_Select_Set &= ",tb1.KBN as tb1_KBN"

        ' Within most groups, columns ending in 1, 2, 5, 6 and 7 are listed before the one ending
        ' in 4; the same ordering repeats for J003x and J005x.
        Sql_Select_Set &= ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set &= ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set &= ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set &= ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set &= ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set &= ",tb1.J0014 as tb1_J0014"

        Sql_Select_Set &= ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set &= ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set &= ",tb1.J0035 as tb1_J0035"
        Sql_Select_Set &= ",tb1.J0036 as tb1_J0036"
        Sql_Select_Set &= ",tb1.J0037 as tb1_J0037"
        Sql_Select_Set &= ",tb1.J0034 as tb1_J0034"

        Sql_Select_Set &= ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set &= ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set &= ",tb1.J0055 as tb1_J0055"
        Sql_Select_Set &= ",tb1.J0056 as tb1_J0056"
        Sql_Select_Set &= ",tb1.J0057 as tb1_J0057"
        Sql_Select_Set &= ",tb1.J0054 as tb1_J0054"

        Sql_Select_Set &= ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set &= ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set &= ",tb1.J0075 as tb1_J0075"
        Sql_Select_Set &= ",tb1.J0076 as tb1_J0076"

        Sql_Select_Set &= ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set &= ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set &= ",tb1.J0095 as tb1_J0095"
        Sql_Select_Set &= ",tb1.J0096 as tb1_J0096"

        Sql_Select_Set &= ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set &= ",tb1.J0112 as tb1_J0112"
        Sql_Select_Set &= ",tb1.J0115 as tb1_J0115"
        Sql_Select_Set &= ",tb1.J0116 as tb1_J0116"

        Sql_Select_Set &= ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set &= ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set &= ",tb1.J0134 as tb1_J0134"
        Sql_Select_Set &= ",tb1.J0135 as tb1_J0135"
        Sql_Select_Set &= ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set &= ",tb1.J0137 as tb1_J0137"

        Sql_Select_Set &= ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set &= ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set &= ",tb1.J0144 as tb1_J0144"
        Sql_Select_Set &= ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set &= ",tb1.J0146 as tb1_J0146"
        Sql_Select_Set &= ",tb1.J0147 as tb1_J0147"

        Sql_Select_Set &= ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set &= ",tb1.J0162 as tb1_J0162"
        Sql_Select_Set &= ",tb1.J0165 as tb1_J0165"
        Sql_Select_Set &= ",tb1.J0166 as tb1_J0166"
        Sql_Select_Set &= ",tb1.J0167 as tb1_J0167"

        Sql_Select_Set &= ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set &= ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set &= ",tb1.J0175 as tb1_J0175"
        Sql_Select_Set &= ",tb1.J0176 as tb1_J0176"
        Sql_Select_Set &= ",tb1.J0177 as tb1_J0177"

        ' From here the list switches to another run of columns, including J0001 and J0013.
        ' Several of these share numbers with the marker labels that Data_Check sets, such as
        ' J0001MK and J0013MK.
        Sql_Select_Set &= ",tb1.J0001 as tb1_J0001"
        Sql_Select_Set &= ",tb1.J0013 as tb1_J0013"

        Sql_Select_Set &= ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set &= ",tb1.J0019 as tb1_J0019"

        Sql_Select_Set &= ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set &= ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set &= ",tb1.J0023 as tb1_J0023"
        Sql_Select_Set &= ",tb1.J0024 as tb1_J0024"
        Sql_Select_Set &= ",tb1.J0025 as tb1_J0025"
        Sql_Select_Set &= ",tb1.J0026 as tb1_J0026"
        Sql_Select_Set &= ",tb1.J0027 as tb1_J0027"
        Sql_Select_Set &= ",tb1.J0028 as tb1_J0028"
        Sql_Select_Set &= ",tb1.J0029 as tb1_J0029"
        Sql_Select_Set &= ",tb1.J0033 as tb1_J0033"

        Sql_Select_Set &= ",tb1.J0038 as tb1_J0038"
        Sql_Select_Set &= ",tb1.J0039 as tb1_J0039"

        Sql_Select_Set &= ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set &= ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set &= ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set &= ",tb1.J0044 as tb1_J0044"
        Sql_Select_Set &= ",tb1.J0045 as tb1_J0045"
        Sql_Select_Set &= ",tb1.J0046 as tb1_J0046"
        Sql_Select_Set &= ",tb1.J0047 as tb1_J0047"
        Sql_Select_Set &= ",tb1.J0048 as tb1_J0048"
        Sql_Select_Set &= ",tb1.J0049 as tb1_J0049"
        Sql_Select_Set &= ",tb1.J0053 as tb1_J0053"

        Sql_Select_Set &= ",tb1.J0058 as tb1_J0058"
        Sql_Select_Set &= ",tb1.J0059 as tb1_J0059"

        Sql_Select_Set &= ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set &= ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set &= ",tb1.J0063 as tb1_J0063"
        Sql_Select_Set &= ",tb1.J0073 as tb1_J0073"

        Sql_Select_Set &= ",tb1.J0078 as tb1_J0078"
        Sql_Select_Set &= ",tb1.J0079 as tb1_J0079"

        Sql_Select_Set &= ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set &= ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set &= ",tb1.J0083 as tb1_J0083"

        Sql_Select_Set &= ",tb1.J0085 as tb1_J0085"
        Sql_Select_Set &= ",tb1.J0086 as tb1_J0086"

        Sql_Select_Set &= ",tb1.J0088 as tb1_J0088"
        Sql_Select_Set &= ",tb1.J0089 as tb1_J0089"
        Sql_Select_Set &= ",tb1.J0093 as tb1_J0093"

        Sql_Select_Set &= ",tb1.J0098 as tb1_J0098"
        Sql_Select_Set &= ",tb1.J0099 as tb1_J0099"

        Sql_Select_Set &= ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set &= ",tb1.J0102 as tb1_J0102"
        Sql_Select_Set &= ",tb1.J0103 as tb1_J0103"
        Sql_Select_Set &= ",tb1.J0105 as tb1_J0105"
        Sql_Select_Set &= ",tb1.J0106 as tb1_J0106"
        Sql_Select_Set &= ",tb1.J0108 as tb1_J0108"
        Sql_Select_Set &= ",tb1.J0109 as tb1_J0109"
        Sql_Select_Set &= ",tb1.J0113 as tb1_J0113"

        Sql_Select_Set &= ",tb1.J0118 as tb1_J0118"
        Sql_Select_Set &= ",tb1.J0119 as tb1_J0119"

        Sql_Select_Set &= ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set &= ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set &= ",tb1.J0123 as tb1_J0123"
        Sql_Select_Set &= ",tb1.J0133 as tb1_J0133"

        Sql_Select_Set &= ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set &= ",tb1.J0139 as tb1_J0139"

        Sql_Select_Set &= ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set &= ",tb1.J0148 as tb1_J0148"
        Sql_Select_Set &= ",tb1.J0149 as tb1_J0149"
        Sql_Select_Set &= ",tb1.J0151 as tb1_J0151"
        Sql_Select_Set &= ",tb1.J0152 as tb1_J0152"
        Sql_Select_Set &= ",tb1.J0163 as tb1_J0163"

        Sql_Select_Set &= ",tb1.J0168 as tb1_J0168"
        Sql_Select_Set &= ",tb1.J0169 as tb1_J0169"

        Sql_Select_Set &= ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set &= ",tb1.J0178 as tb1_J0178"
        Sql_Select_Set &= ",tb1.J0179 as tb1_J0179"
        Sql_Select_Set &= ",tb1.J0181 as tb1_J0181"

        Sql_Select_Set &= ",tb1.J0182 as tb1_J0182"

        Sql_Select_Set &= ",tb1.J0191 as tb1_J0191"
        Sql_Select_Set &= ",tb1.J0192 as tb1_J0192"
        Sql_Select_Set &= ",tb1.J0193 as tb1_J0193"
        ' Ten 入力フラグ columns, 01 through 10, are selected in order along with the data columns.
        Sql_Select_Set &= ",tb1.入力フラグ01 as tb1_入力フラグ01"
        Sql_Select_Set &= ",tb1.入力フラグ02 as tb1_入力フラグ02"
        Sql_Select_Set &= ",tb1.入力フラグ03 as tb1_入力フラグ03"
        Sql_Select_Set &= ",tb1.入力フラグ04 as tb1_入力フラグ04"
        Sql_Select_Set &= ",tb1.入力フラグ05 as tb1_入力フラグ05"
        Sql_Select_Set &= ",tb1.入力フラグ06 as tb1_入力フラグ06"
        Sql_Select_Set &= ",tb1.入力フラグ07 as tb1_入力フラグ07"
        Sql_Select_Set &= ",tb1.入力フラグ08 as tb1_入力フラグ08"
        Sql_Select_Set &= ",tb1.入力フラグ09 as tb1_入力フラグ09"
        Sql_Select_Set &= ",tb1.入力フラグ10 as tb1_入力フラグ10"
        ' UPDCHK is the last column in the list and has no trailing comma, so the FROM clause
        ' appended next follows it directly.
        Sql_Select_Set &= ",tb1.UPDCHK as tb1_UPDCHK"
        '[ 2020/03/31 EBデータ追加に伴う変更 E N D ]

        Sql_Select_Set += " from JISY08K7 as tb1"
        '抽出条件
        Sql_Select_Set += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                          " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                          " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                          " and  tb1.HCD between 300 and 887 " & _
                          " and  tb1.KBN = '7111'"


        ' The semicolon ends a statement whose WHERE clause quotes NENDO as text but writes TCD
        ' and HCD as bare numbers. With gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301, the filter
        ' reads "tb1.TCD = 13 and tb1.HCD = 301 and tb1.HCD between 300 and 887 and tb1.KBN =
        ' '7111'". BETWEEN includes both ends, so HCD 300 and 887 match, while HCD 299 returns no
        ' row even though the equality test alone would pass.
        Sql_Select_Set += ";"

    End Function

End Class
