' Runs a server-side validation of the current record through ClsCheck and shows the result on the
' page by setting marker labels next to input fields, then opens an error print window. Data_Check
' clears every marker and runs the checker calls in a fixed order. It then asks the checker, code
' by code, whether HJERR holds a matching ERRCD, writing "CHK" for rows with 正誤 '△' and "ERR" for
' rows with 正誤 '×', and focuses the first flagged text box. Sql_Select_Set builds a SELECT over
' JISY08B. The same g-prefixed page fields that key the checker filter that query, so both work on
' the same record.
Imports System.Data.SqlClient
Partial Public Class J08032画
    Inherits System.Web.UI.Page

    Private Function Data_Check() As Boolean
        ' False is the default result. The only assignment of True is the last step of the Try
        ' block, so any exception raised inside Try leaves the function returning False after the
        ' message is shown.
        Data_Check = False

        ' Open is called before the Try, so if it throws, the Finally never runs and the exception
        ' goes to the caller instead of JMsgBox.
        Dim db As New ClsCheck()
        db.Open()
        ' The checker gets the same key values that Sql_Select_Set uses as filters
        ' (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ), plus gﾈﾝｹﾞﾂ and gdiv. They must be set before
        ' J08032CHK runs.
        db.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        db.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        db.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        db.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        db.gdiv = gdiv
        ' ERRX holds the text box to focus at the end. Every assignment below is guarded by "Is
        ' Nothing", so the first matching code in source order wins. For example, if both EJ83227
        ' and EJ83259 match, focus goes to J0031 because EJ83227 is tested first.
        Dim ERRX As TextBox = Nothing

        Try

            ' Every marker label is blanked before any lookup. Without this, marks from an earlier
            ' postback would stay on fields that now pass. The later "If ...MK.Text = """ tests
            ' also depend on this reset.
            J0001MK.Text = ""
            J0011MK.Text = ""
            J0012MK.Text = ""
            J0013MK.Text = ""
            J0017MK.Text = ""
            J0021MK.Text = ""
            J0022MK.Text = ""
            J0023MK.Text = ""
            J0025MK.Text = ""
            J0026MK.Text = ""
            J0027MK.Text = ""
            J0028MK.Text = ""
            J0029MK.Text = ""
            J0031MK.Text = ""
            J0032MK.Text = ""
            J0033MK.Text = ""
            J0037MK.Text = ""
            J0041MK.Text = ""
            J0042MK.Text = ""
            J0043MK.Text = ""
            J0045MK.Text = ""
            J0046MK.Text = ""
            J0047MK.Text = ""
            J0048MK.Text = ""
            J0049MK.Text = ""
            J0051MK.Text = ""
            J0052MK.Text = ""
            J0053MK.Text = ""
            J0057MK.Text = ""
            J0071MK.Text = ""
            J0072MK.Text = ""
            J0073MK.Text = ""
            J0081MK.Text = ""
            J0082MK.Text = ""
            J0083MK.Text = ""
            J0085MK.Text = ""
            J0086MK.Text = ""
            J0088MK.Text = ""
            J0089MK.Text = ""
            J0091MK.Text = ""
            J0092MK.Text = ""
            J0093MK.Text = ""
            J0101MK.Text = ""
            J0102MK.Text = ""
            J0103MK.Text = ""
            J0105MK.Text = ""
            J0106MK.Text = ""
            J0108MK.Text = ""
            J0109MK.Text = ""
            J0111MK.Text = ""
            J0112MK.Text = ""
            J0113MK.Text = ""
            J0131MK.Text = ""
            J0132MK.Text = ""
            J0133MK.Text = ""
            J0137MK.Text = ""
            J0141MK.Text = ""
            J0142MK.Text = ""
            J0143MK.Text = ""
            J0147MK.Text = ""
            J0161MK.Text = ""
            J0162MK.Text = ""
            J0163MK.Text = ""
            J0167MK.Text = ""
            J0171MK.Text = ""
            J0172MK.Text = ""
            J0173MK.Text = ""
            J0177MK.Text = ""
            J0191MK.Text = ""
            J0192MK.Text = ""

            ERRX = Nothing

            ' The checker calls run in a fixed order: the two 削 calls, then J08032CHK(0), then
            ' HJERR作(65), and only after that the Exist lookups against HJERR.
            db.HJERR削()
            db.HJERRW削()

            'チェック②
            db.J08032CHK(0)

            db.HJERR作(65)

            ' Each Exist call passes the code, the table HJERR, the column ERRCD and a 正誤 filter.
            ' This first group of ten warning codes marks the first field of a row with "CHK" and
            ' also nominates that field for focus.
            If db.Exist(1, "EJ83225", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0011MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0011
            End If
            If db.Exist(1, "EJ83227", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0031
            End If
            If db.Exist(1, "EJ83229", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0051
            End If
            If db.Exist(1, "EJ83244", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0071MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0071
            End If
            If db.Exist(1, "EJ83246", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0091MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0091
            End If
            If db.Exist(1, "EJ83248", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0111MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0111
            End If
            If db.Exist(1, "EJ83255", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0131
            End If
            If db.Exist(1, "EJ83256", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0141
            End If
            If db.Exist(1, "EJ83257", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0161
            End If
            If db.Exist(1, "EJ83258", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0171
            End If

            ' These warning codes mark a field with "CHK" but never touch ERRX. A record whose
            ' only findings are here is marked but does not move focus.
            If db.Exist(1, "EJ83220", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0013MK.Text = "CHK"
            End If

            If db.Exist(1, "EJ83221", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0023MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ83222", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0033MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ83223", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0043MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ83224", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0053MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ83226", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ83228", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ83251", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0133MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ83252", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0143MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ83253", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0163MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ83254", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0173MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ83245", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0081MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ83247", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0101MK.Text = "CHK"
            End If
            ' From here, 正誤 '×' rows give "ERR". EJ83201 marks J0001 alone and does not set a
            ' focus target.
            If db.Exist(1, "EJ83201", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0001MK.Text = "ERR"
            End If
            ' One code can mark a whole column of fields across several rows. EJ83259 sets seven
            ' labels, and focus goes to the first of them, J0012, if nothing earlier claimed it.
            If db.Exist(1, "EJ83259", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0012MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0172MK.Text = "ERR"
                If ERRX Is Nothing Then ERRX = J0012
            End If
            ' EJ83260 marks nine labels, the most of any single code here. Its focus candidate is
            ' J0017.
            If db.Exist(1, "EJ83260", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0017MK.Text = "ERR"
                J0027MK.Text = "ERR"
                J0037MK.Text = "ERR"
                J0047MK.Text = "ERR"
                J0057MK.Text = "ERR"
                J0137MK.Text = "ERR"
                J0147MK.Text = "ERR"
                J0167MK.Text = "ERR"
                J0177MK.Text = "ERR"
                If ERRX Is Nothing Then ERRX = J0017
            End If
            ' EJ83261 marks five labels in the J007x to J011x rows and nominates J0072 for focus.
            If db.Exist(1, "EJ83261", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0072MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0092MK.Text = "ERR"
                J0102MK.Text = "ERR"
                J0112MK.Text = "ERR"
                If ERRX Is Nothing Then ERRX = J0072
            End If
            ' EJ83262 marks only the J013x and J014x pair and nominates J0132.
            If db.Exist(1, "EJ83262", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0132MK.Text = "ERR"
                J0142MK.Text = "ERR"
                If ERRX Is Nothing Then ERRX = J0132
            End If
            ' From here on, each warning code marks a pair of fields. A label already set to "ERR"
            ' keeps it: J0022MK set to "ERR" by EJ83259 stays "ERR" when EJ83264 also matches.
            If db.Exist(1, "EJ83263", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0011MK.Text = "CHK"
                If J0012MK.Text = "" Then J0012MK.Text = "CHK"
                ' This can only take effect if none of the earlier codes set ERRX. If EJ83259
                ' already matched, ERRX is J0012 anyway.
                If ERRX Is Nothing Then ERRX = J0012
            End If
            ' Unlike its neighbours, EJ83264 and EJ83266 mark their pair without offering a focus
            ' target.
            If db.Exist(1, "EJ83264", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
                If J0022MK.Text = "" Then J0022MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ83265", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                If J0032MK.Text = "" Then J0032MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0032
            End If
            If db.Exist(1, "EJ83266", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
                If J0042MK.Text = "" Then J0042MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ83267", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                If J0052MK.Text = "" Then J0052MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0052
            End If
            If db.Exist(1, "EJ83268", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                If J0132MK.Text = "" Then J0132MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0132
            End If
            If db.Exist(1, "EJ83269", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                If J0142MK.Text = "" Then J0142MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0142
            End If
            If db.Exist(1, "EJ83270", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                If J0162MK.Text = "" Then J0162MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0162
            End If
            If db.Exist(1, "EJ83271", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                If J0172MK.Text = "" Then J0172MK.Text = "CHK"
                If ERRX Is Nothing Then ERRX = J0172
            End If
            ' The error codes from here assign "ERR" unconditionally, so they overwrite any "CHK"
            ' set above. For example, J0021MK becomes "CHK" through EJ83226 and then "ERR" if
            ' EJ83202 also matches. None of these codes sets ERRX, so a field flagged only here is
            ' not focused.
            If db.Exist(1, "EJ83202", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0021MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83203", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0022MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83204", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0023MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83206", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0025MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83207", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0026MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83208", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0027MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83209", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0028MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83210", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0029MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83211", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0041MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83212", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0042MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83213", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0043MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83215", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0045MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83216", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0046MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83217", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0047MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83218", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0048MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83219", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0049MK.Text = "ERR"
            End If
            ' Same pattern for the J008x to J010x fields. Each code maps to exactly one label.
            If db.Exist(1, "EJ83230", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0081MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83231", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0082MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83232", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0083MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83233", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0085MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83234", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0086MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83235", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0088MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83236", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0089MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83237", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0101MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83238", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0102MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83239", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0103MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83240", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0105MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83241", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0106MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83242", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0108MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83243", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0109MK.Text = "ERR"
            End If
            ' The J019x labels are marked only by these two error codes. No warning code above
            ' touches them.
            If db.Exist(1, "EJ83249", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0191MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ83250", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0192MK.Text = "ERR"
            End If

            ' Focus stays unchanged when no focus-nominating code matched, including when only the
            ' non-focusing codes above found something.
            If ERRX IsNot Nothing Then
                ERRX.Focus()
            End If

            ' The parameter object is updated and stored in Session before the print window is
            ' opened, so the page opened by Window_Open can read it with gikbn1 already set to 2.
            pm.gikbn1 = 2
            Session("Param") = pm
            ' The print window opens on every run that reaches this line, whether or not any
            ' marker was set. The query string P=ERR1 selects what that page shows.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' True means the check ran without an exception. It does not mean the data passed; the
            ' caller must look at the marker labels or the printed list for findings.
            Data_Check = True

        Catch ex As Exception
            ' The method name is passed with the exception text, and the result stays False.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs after both success and a caught exception, releasing what Open acquired.
            db.Close()

        End Try
    End Function

    ''' <summary>
    ''' Returns SELECT text built by string concatenation. Each column is aliased with a "tb1_"
    ''' prefix, so readers of the result must use names such as tb1_J0011 rather than J0011.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""

        Sql_Select_Set = "select "

        ' The leading space after "select" separates the keyword from the first column. Every
        ' later column starts with a comma instead.
        Sql_Select_Set = Sql_Select_Set & " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        ' Columns come in row groups sharing the same tens digit. Most groups read 1, 2, 5, 6 and
        ' 7 (for example J0011, J0012, J0015, J0016, J0017), while the J007x, J009x and J011x
        ' groups stop at 6.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0017 as tb1_J0017"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0035 as tb1_J0035"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0036 as tb1_J0036"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0037 as tb1_J0037"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0055 as tb1_J0055"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0056 as tb1_J0056"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0057 as tb1_J0057"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0075 as tb1_J0075"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0076 as tb1_J0076"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0095 as tb1_J0095"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0096 as tb1_J0096"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0112 as tb1_J0112"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0115 as tb1_J0115"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0116 as tb1_J0116"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0135 as tb1_J0135"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0137 as tb1_J0137"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0146 as tb1_J0146"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0147 as tb1_J0147"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0162 as tb1_J0162"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0165 as tb1_J0165"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0166 as tb1_J0166"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0167 as tb1_J0167"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0175 as tb1_J0175"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0176 as tb1_J0176"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0177 as tb1_J0177"

        ' A second pass lists other columns, including the 3, 8 and 9 members of the row groups
        ' and the J002x, J004x, J008x and J010x runs that the marker labels also use.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0001 as tb1_J0001"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0019 as tb1_J0019"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0023 as tb1_J0023"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0025 as tb1_J0025"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0026 as tb1_J0026"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0027 as tb1_J0027"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0028 as tb1_J0028"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0029 as tb1_J0029"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0033 as tb1_J0033"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0038 as tb1_J0038"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0039 as tb1_J0039"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0045 as tb1_J0045"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0046 as tb1_J0046"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0047 as tb1_J0047"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0048 as tb1_J0048"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0049 as tb1_J0049"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0058 as tb1_J0058"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0059 as tb1_J0059"

        ' J0061 and J0062 have no marker label in Data_Check, yet they are still read here.
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0062 as tb1_J0062"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0078 as tb1_J0078"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0079 as tb1_J0079"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0085 as tb1_J0085"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0086 as tb1_J0086"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0088 as tb1_J0088"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0089 as tb1_J0089"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0098 as tb1_J0098"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0099 as tb1_J0099"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0102 as tb1_J0102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0103 as tb1_J0103"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0105 as tb1_J0105"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0106 as tb1_J0106"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0108 as tb1_J0108"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0109 as tb1_J0109"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0113 as tb1_J0113"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0118 as tb1_J0118"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0119 as tb1_J0119"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0122 as tb1_J0122"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0139 as tb1_J0139"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0148 as tb1_J0148"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0149 as tb1_J0149"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0151 as tb1_J0151"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0152 as tb1_J0152"

        Sql_Select_Set = Sql_Select_Set & ",tb1.J0163 as tb1_J0163"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0168 as tb1_J0168"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0169 as tb1_J0169"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0178 as tb1_J0178"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0179 as tb1_J0179"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0181 as tb1_J0181"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0182 as tb1_J0182"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0191 as tb1_J0191"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0192 as tb1_J0192"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0193 as tb1_J0193"
        ' UPDCHK is read together with the data.
        Sql_Select_Set = Sql_Select_Set & ",tb1.UPDCHK as tb1_UPDCHK"

        ' The alias tb1 must match the prefix used in every column expression above. Renaming one
        ' without the other breaks the query.
        Sql_Select_Set = Sql_Select_Set & " from JISY08B as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD are inserted unquoted through
        ' ToString and compared as numbers. With gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 350, the
        ' tail reads "and tb1.TCD = 13 and tb1.HCD = 350 and tb1.HCD between 300 and 887". With
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 250, the range test fails and no row comes back, even if one exists.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
            " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
            " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" &
            " and  tb1.HCD between 300 and 887"

        ' The statement ends with a semicolon. Any text appended by a caller would therefore
        ' follow the terminator.
        Sql_Select_Set = Sql_Select_Set + ";"
    End Function

End Class
