' Validates the data entered for screen J0804 and marks the page's fields. Data_Check clears the
' marker labels and runs the ClsCheck checks for the page's gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ,
' gﾈﾝﾄﾞ and gdiv values. It then looks up each EJ84 error code among the HJERR rows and writes
' "CHK" for rows whose 正誤 is '△' or "ERR" for rows whose 正誤 is '×'. After that it moves focus to
' the first flagged input box, stores the parameter object in the session and opens the error
' print page. One ClsCheck object is opened at the start of Data_Check and closed in its Finally
' block, so every lookup in between goes through that same object. Sql_Select_Set separately
' builds the text of a SELECT that reads JISY0914 rows for the same year, TCD and HCD values.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.SqlClient
Imports TALBETRA.ClsCbl
Imports TALBETRA.ClsJnl

Partial Public Class J0804画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True once the checks, the marking, the session update and the print-window call have
    ''' all finished, whether or not any error code was found; it returns False only when an
    ''' exception is caught. Which marker wins comes from the order of the blocks: warning blocks
    ''' run first, later '×' blocks overwrite with "ERR", and focus goes to the earliest block in
    ''' source order that sets it.
    ''' </summary>
    Private Function Data_Check() As Boolean


        ' Stays False unless the Try block runs to its last statement, so a failure in any lookup
        ' or in the print call leaves this default as the result.
        Dim err As Boolean = False

        '共通クラス
        Dim ns As New ClsCheck

        ' Opened before the key values are copied and before any check runs; the Finally block
        ' below closes it on the normal path and on the exception path.
        ns.Open()

        ' The page's selection values are copied onto the checker before any checker call, so
        ' every later deletion, check and Exist call sees the values of the current page.
        ns.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ns.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ns.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ns.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ns.gdiv = gdiv

        ' Holds the first input box to be flagged; each block assigns it only while it is still
        ' Nothing, so the earliest matching block in source order decides where focus lands, not
        ' the most severe error.
        Dim strFocusTextBox As TextBox = Nothing

        Try

            ' Clears the marker labels first, so a "CHK" or "ERR" shown after an earlier postback
            ' doesn't remain once its code no longer appears.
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

            ' Set to Nothing again just before the checks, so every focus test below starts from
            ' an empty choice.
            strFocusTextBox = Nothing

            ' The two 削 calls run before J0804CHK and HJERR作, and the lookups come only after
            ' those calls; keeping this order means the Exist calls below read what this run
            ' produced.
            ns.HJERR削()
            ns.HJERRW削()

            ' 入力エラーチェック
            ns.J0804CHK(0)

            ' HJERR出力
            ns.HJERR作(65)
            ' Warning group: each Exist call passes an EJ84 code with the table name HJERR, the
            ' column ERRCD and the condition 正誤 = '△'. A true result writes "CHK" to the marker
            ' label and, in this first run of blocks, also offers focus to the input box next to
            ' it. Example: if EJ84025 and EJ84029 both match, J0011MK and J0051MK both read "CHK",
            ' and focus goes to J0011 because its block runs first.
            If ns.Exist(1, "EJ84025", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0011MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0011
            End If

            If ns.Exist(1, "EJ84027", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0031
            End If

            If ns.Exist(1, "EJ84029", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0051
            End If

            If ns.Exist(1, "EJ84044", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0071MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0071
            End If

            If ns.Exist(1, "EJ84046", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0091MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0091
            End If

            If ns.Exist(1, "EJ84048", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0111MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0111
            End If

            If ns.Exist(1, "EJ84055", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0131
            End If

            If ns.Exist(1, "EJ84056", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0141
            End If

            If ns.Exist(1, "EJ84057", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0161
            End If

            If ns.Exist(1, "EJ84058", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0171
            End If

            ' From here down to EJ84047, warning matches mark a label but never set focus. A page
            ' whose only matches are these codes therefore ends with no focused box. Several of
            ' these labels are overwritten further down by '×' blocks; for example, J0023MK
            ' becomes "ERR" when EJ84004 also matches.
            If ns.Exist(1, "EJ84020", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0013MK.Text = "CHK"
            End If

            If ns.Exist(1, "EJ84021", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0023MK.Text = "CHK"
            End If

            If ns.Exist(1, "EJ84022", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0033MK.Text = "CHK"
            End If

            If ns.Exist(1, "EJ84023", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0043MK.Text = "CHK"
            End If

            If ns.Exist(1, "EJ84024", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0053MK.Text = "CHK"
            End If

            If ns.Exist(1, "EJ84026", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
            End If

            If ns.Exist(1, "EJ84028", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
            End If

            If ns.Exist(1, "EJ84051", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0133MK.Text = "CHK"
            End If

            If ns.Exist(1, "EJ84052", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0143MK.Text = "CHK"
            End If

            If ns.Exist(1, "EJ84053", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0163MK.Text = "CHK"
            End If

            If ns.Exist(1, "EJ84054", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0173MK.Text = "CHK"
            End If

            If ns.Exist(1, "EJ84045", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0081MK.Text = "CHK"
            End If

            If ns.Exist(1, "EJ84047", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0101MK.Text = "CHK"
            End If

            ' A warning block leaves a mark that is already "ERR". For example, EJ84059 sets J0012MK
            ' to "ERR", and a later EJ84063 match keeps it.
            If ns.Exist(1, "EJ84001", "HJERR", "ERRCD", "正誤 = '×' ") Then
                ' EJ84001 marks only J0001MK and offers no focus.
                J0001MK.Text = "ERR"
            End If

            ' Each of these four '×' blocks marks a whole group of labels at once and offers focus
            ' to the group's first input. They run after the warning group, so a focus already
            ' taken there wins: if EJ84025 and EJ84059 both match, focus goes to J0011 even though
            ' J0012 holds an error.
            If ns.Exist(1, "EJ84059", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0012MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0172MK.Text = "ERR"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0012
            End If

            ' EJ84060 marks the labels ending in 7 across the rows and offers focus to J0017 only
            ' when no earlier block has taken it.
            If ns.Exist(1, "EJ84060", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0017MK.Text = "ERR"
                J0027MK.Text = "ERR"
                J0037MK.Text = "ERR"
                J0047MK.Text = "ERR"
                J0057MK.Text = "ERR"
                J0137MK.Text = "ERR"
                J0147MK.Text = "ERR"
                J0167MK.Text = "ERR"
                J0177MK.Text = "ERR"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0017
            End If

            ' EJ84061 marks J0072MK through J0112MK in steps of ten, and its focus candidate is
            ' J0072.
            If ns.Exist(1, "EJ84061", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0072MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0092MK.Text = "ERR"
                J0102MK.Text = "ERR"
                J0112MK.Text = "ERR"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0072
            End If

            ' EJ84062 marks the J0132 and J0142 labels; a later EJ84068 or EJ84069 warning cannot
            ' turn these two labels back to "CHK", because those blocks check that the label is
            ' empty first.
            If ns.Exist(1, "EJ84062", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0132MK.Text = "ERR"
                J0142MK.Text = "ERR"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0132
            End If

            ' These blocks write "CHK" to the first label with no test, and to the second label
            ' only when it is still empty. Example: if only EJ84064 matches, J0021MK and J0022MK
            ' both read "CHK"; if EJ84002 also matches, its block runs later and turns J0021MK
            ' into "ERR".
            If ns.Exist(1, "EJ84063", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0011MK.Text = "CHK"
                If J0012MK.Text = "" Then J0012MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0012
            End If

            ' Unlike their neighbours, EJ84064 and EJ84066 set no focus, so a match on either of
            ' them alone leaves the focus choice unchanged.
            If ns.Exist(1, "EJ84064", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
                If J0022MK.Text = "" Then J0022MK.Text = "CHK"
            End If

            If ns.Exist(1, "EJ84065", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                If J0032MK.Text = "" Then J0032MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0032
            End If

            If ns.Exist(1, "EJ84066", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
                If J0042MK.Text = "" Then J0042MK.Text = "CHK"
            End If

            If ns.Exist(1, "EJ84067", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                If J0052MK.Text = "" Then J0052MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0052
            End If

            If ns.Exist(1, "EJ84068", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                If J0132MK.Text = "" Then J0132MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0132
            End If

            If ns.Exist(1, "EJ84069", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                If J0142MK.Text = "" Then J0142MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0142
            End If

            If ns.Exist(1, "EJ84070", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                If J0162MK.Text = "" Then J0162MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0162
            End If

            If ns.Exist(1, "EJ84071", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                If J0172MK.Text = "" Then J0172MK.Text = "CHK"
                If strFocusTextBox Is Nothing Then strFocusTextBox = J0172
            End If

            ' Single-label '×' blocks run last and set no focus. They overwrite whatever the
            ' earlier blocks wrote, and nothing after them writes these labels, so "ERR" is the
            ' final value. Example: EJ84028 gives J0041MK "CHK", EJ84066 leaves it as "CHK", and
            ' then EJ84011 turns it into "ERR".
            If ns.Exist(1, "EJ84002", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0021MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84003", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0022MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84004", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0023MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84006", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0025MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84007", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0026MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84008", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0027MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84009", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0028MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84010", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0029MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84011", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0041MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84012", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0042MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84013", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0043MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84015", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0045MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84016", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0046MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84017", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0047MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84018", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0048MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84019", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0049MK.Text = "ERR"
            End If

            ' EJ84030 to EJ84043 handle the labels from J0081MK to J0109MK. Of these, J0081MK and
            ' J0101MK may already hold "CHK" from EJ84045 or EJ84047 and are overwritten here.
            If ns.Exist(1, "EJ84030", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0081MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84031", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0082MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84032", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0083MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84033", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0085MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84034", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0086MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84035", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0088MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84036", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0089MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84037", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0101MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84038", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0102MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84039", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0103MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84040", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0105MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84041", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0106MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84042", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0108MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84043", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0109MK.Text = "ERR"
            End If

            ' EJ84049 and EJ84050 are the only blocks that write J0191MK and J0192MK.
            If ns.Exist(1, "EJ84049", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0191MK.Text = "ERR"
            End If

            If ns.Exist(1, "EJ84050", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0192MK.Text = "ERR"
            End If

            ' Focus is applied once, after all blocks, to the box chosen first; when no focusing
            ' block matched, the page's focus is left unchanged.
            If strFocusTextBox IsNot Nothing Then
                strFocusTextBox.Focus()
            End If

            '返却Paramに値をセットする
            pm.gikbn1 = 2
            ' pm has gikbn1 set to 2 just before it is stored, so the next reader of
            ' Session("Param") sees that value.
            Session("Param") = pm

            '印刷処理
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' Reached only after Window_Open has returned for the ERR1 print page, and reached
            ' even when no marker was set; an exception before this line leaves the result False.
            err = True

        Catch oExcept As Exception
            ' Shows only the exception message, tagged with the method name; the method then goes
            ' through Finally and returns False.
            JMsgBox("Data_Check", oExcept.Message)

        Finally
            ' Runs on both paths, so the checker is closed even when a lookup or the print call
            ' throws.
            ns.Close()
        End Try


        Return err
    End Function

    ''' <summary>
    ''' Builds the text of one SELECT over JISY0914 under the alias tb1 and returns it without
    ''' running it. Every column comes back under a name with the tb1_ prefix, such as tb1_J0011 for
    ''' tb1.J0011, so code that reads the results must use those names. The column list is not in
    ''' numeric order (J0001 comes after J0177), which makes no difference when fields are read by
    ''' name.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        ' Starts empty and grows by one concatenated column per statement; each column after the
        ' first starts with its own comma, so adding or removing a line keeps the list valid.
        Dim WRITE As String = ""

        WRITE = "select "
        WRITE = WRITE & " tb1.NENDO as tb1_NENDO"
        WRITE = WRITE & ",tb1.TCD as tb1_TCD"
        WRITE = WRITE & ",tb1.HCD as tb1_HCD"
        WRITE = WRITE & ",tb1.J0011 as tb1_J0011"
        WRITE = WRITE & ",tb1.J0012 as tb1_J0012"
        WRITE = WRITE & ",tb1.J0015 as tb1_J0015"
        WRITE = WRITE & ",tb1.J0016 as tb1_J0016"
        WRITE = WRITE & ",tb1.J0017 as tb1_J0017"
        WRITE = WRITE & ",tb1.J0031 as tb1_J0031"
        WRITE = WRITE & ",tb1.J0032 as tb1_J0032"
        WRITE = WRITE & ",tb1.J0035 as tb1_J0035"
        WRITE = WRITE & ",tb1.J0036 as tb1_J0036"
        WRITE = WRITE & ",tb1.J0037 as tb1_J0037"
        WRITE = WRITE & ",tb1.J0051 as tb1_J0051"
        WRITE = WRITE & ",tb1.J0052 as tb1_J0052"
        WRITE = WRITE & ",tb1.J0055 as tb1_J0055"
        WRITE = WRITE & ",tb1.J0056 as tb1_J0056"
        WRITE = WRITE & ",tb1.J0057 as tb1_J0057"
        WRITE = WRITE & ",tb1.J0071 as tb1_J0071"
        WRITE = WRITE & ",tb1.J0072 as tb1_J0072"
        WRITE = WRITE & ",tb1.J0075 as tb1_J0075"
        WRITE = WRITE & ",tb1.J0076 as tb1_J0076"
        WRITE = WRITE & ",tb1.J0091 as tb1_J0091"
        WRITE = WRITE & ",tb1.J0092 as tb1_J0092"
        WRITE = WRITE & ",tb1.J0095 as tb1_J0095"
        WRITE = WRITE & ",tb1.J0096 as tb1_J0096"
        WRITE = WRITE & ",tb1.J0111 as tb1_J0111"
        WRITE = WRITE & ",tb1.J0112 as tb1_J0112"
        WRITE = WRITE & ",tb1.J0115 as tb1_J0115"
        WRITE = WRITE & ",tb1.J0116 as tb1_J0116"
        WRITE = WRITE & ",tb1.J0131 as tb1_J0131"
        WRITE = WRITE & ",tb1.J0132 as tb1_J0132"
        WRITE = WRITE & ",tb1.J0135 as tb1_J0135"
        WRITE = WRITE & ",tb1.J0136 as tb1_J0136"
        WRITE = WRITE & ",tb1.J0137 as tb1_J0137"
        WRITE = WRITE & ",tb1.J0141 as tb1_J0141"
        WRITE = WRITE & ",tb1.J0142 as tb1_J0142"
        WRITE = WRITE & ",tb1.J0145 as tb1_J0145"
        WRITE = WRITE & ",tb1.J0146 as tb1_J0146"
        WRITE = WRITE & ",tb1.J0147 as tb1_J0147"
        WRITE = WRITE & ",tb1.J0161 as tb1_J0161"
        WRITE = WRITE & ",tb1.J0162 as tb1_J0162"
        WRITE = WRITE & ",tb1.J0165 as tb1_J0165"
        WRITE = WRITE & ",tb1.J0166 as tb1_J0166"
        WRITE = WRITE & ",tb1.J0167 as tb1_J0167"
        WRITE = WRITE & ",tb1.J0171 as tb1_J0171"
        WRITE = WRITE & ",tb1.J0172 as tb1_J0172"
        WRITE = WRITE & ",tb1.J0175 as tb1_J0175"
        WRITE = WRITE & ",tb1.J0176 as tb1_J0176"
        WRITE = WRITE & ",tb1.J0177 as tb1_J0177"
        WRITE = WRITE & ",tb1.J0001 as tb1_J0001"
        WRITE = WRITE & ",tb1.J0013 as tb1_J0013"
        WRITE = WRITE & ",tb1.J0018 as tb1_J0018"
        WRITE = WRITE & ",tb1.J0019 as tb1_J0019"
        WRITE = WRITE & ",tb1.J0021 as tb1_J0021"
        WRITE = WRITE & ",tb1.J0022 as tb1_J0022"
        WRITE = WRITE & ",tb1.J0023 as tb1_J0023"
        WRITE = WRITE & ",tb1.J0025 as tb1_J0025"
        WRITE = WRITE & ",tb1.J0026 as tb1_J0026"
        WRITE = WRITE & ",tb1.J0027 as tb1_J0027"
        WRITE = WRITE & ",tb1.J0028 as tb1_J0028"
        WRITE = WRITE & ",tb1.J0029 as tb1_J0029"
        WRITE = WRITE & ",tb1.J0033 as tb1_J0033"
        WRITE = WRITE & ",tb1.J0038 as tb1_J0038"
        WRITE = WRITE & ",tb1.J0039 as tb1_J0039"
        WRITE = WRITE & ",tb1.J0041 as tb1_J0041"
        WRITE = WRITE & ",tb1.J0042 as tb1_J0042"
        WRITE = WRITE & ",tb1.J0043 as tb1_J0043"
        WRITE = WRITE & ",tb1.J0045 as tb1_J0045"
        WRITE = WRITE & ",tb1.J0046 as tb1_J0046"
        WRITE = WRITE & ",tb1.J0047 as tb1_J0047"
        WRITE = WRITE & ",tb1.J0048 as tb1_J0048"
        WRITE = WRITE & ",tb1.J0049 as tb1_J0049"
        WRITE = WRITE & ",tb1.J0053 as tb1_J0053"
        WRITE = WRITE & ",tb1.J0058 as tb1_J0058"
        WRITE = WRITE & ",tb1.J0059 as tb1_J0059"
        WRITE = WRITE & ",tb1.J0061 as tb1_J0061"
        WRITE = WRITE & ",tb1.J0062 as tb1_J0062"
        WRITE = WRITE & ",tb1.J0073 as tb1_J0073"
        WRITE = WRITE & ",tb1.J0078 as tb1_J0078"
        WRITE = WRITE & ",tb1.J0079 as tb1_J0079"
        WRITE = WRITE & ",tb1.J0081 as tb1_J0081"
        WRITE = WRITE & ",tb1.J0082 as tb1_J0082"
        WRITE = WRITE & ",tb1.J0083 as tb1_J0083"
        WRITE = WRITE & ",tb1.J0085 as tb1_J0085"
        WRITE = WRITE & ",tb1.J0086 as tb1_J0086"
        WRITE = WRITE & ",tb1.J0088 as tb1_J0088"
        WRITE = WRITE & ",tb1.J0089 as tb1_J0089"
        WRITE = WRITE & ",tb1.J0093 as tb1_J0093"
        WRITE = WRITE & ",tb1.J0098 as tb1_J0098"
        WRITE = WRITE & ",tb1.J0099 as tb1_J0099"
        WRITE = WRITE & ",tb1.J0101 as tb1_J0101"
        WRITE = WRITE & ",tb1.J0102 as tb1_J0102"
        WRITE = WRITE & ",tb1.J0103 as tb1_J0103"
        WRITE = WRITE & ",tb1.J0105 as tb1_J0105"
        WRITE = WRITE & ",tb1.J0106 as tb1_J0106"
        WRITE = WRITE & ",tb1.J0108 as tb1_J0108"
        WRITE = WRITE & ",tb1.J0109 as tb1_J0109"
        WRITE = WRITE & ",tb1.J0113 as tb1_J0113"
        WRITE = WRITE & ",tb1.J0118 as tb1_J0118"
        WRITE = WRITE & ",tb1.J0119 as tb1_J0119"
        WRITE = WRITE & ",tb1.J0121 as tb1_J0121"
        WRITE = WRITE & ",tb1.J0122 as tb1_J0122"
        WRITE = WRITE & ",tb1.J0133 as tb1_J0133"
        WRITE = WRITE & ",tb1.J0138 as tb1_J0138"
        WRITE = WRITE & ",tb1.J0139 as tb1_J0139"
        WRITE = WRITE & ",tb1.J0143 as tb1_J0143"
        WRITE = WRITE & ",tb1.J0148 as tb1_J0148"
        WRITE = WRITE & ",tb1.J0149 as tb1_J0149"
        WRITE = WRITE & ",tb1.J0151 as tb1_J0151"
        WRITE = WRITE & ",tb1.J0152 as tb1_J0152"
        WRITE = WRITE & ",tb1.J0163 as tb1_J0163"
        WRITE = WRITE & ",tb1.J0168 as tb1_J0168"
        WRITE = WRITE & ",tb1.J0169 as tb1_J0169"
        WRITE = WRITE & ",tb1.J0173 as tb1_J0173"
        WRITE = WRITE & ",tb1.J0178 as tb1_J0178"
        WRITE = WRITE & ",tb1.J0179 as tb1_J0179"
        WRITE = WRITE & ",tb1.J0181 as tb1_J0181"
        WRITE = WRITE & ",tb1.J0182 as tb1_J0182"
        WRITE = WRITE & ",tb1.J0191 as tb1_J0191"
        WRITE = WRITE & ",tb1.J0192 as tb1_J0192"
        WRITE = WRITE & ",tb1.J0193 as tb1_J0193"
        ' UPDCHK is read together with the data columns, under the alias tb1_UPDCHK.
        WRITE = WRITE & ",tb1.UPDCHK as tb1_UPDCHK"
        WRITE = WRITE & " from JISY0914 as tb1"
        ' gﾈﾝﾄﾞ is wrapped in single quotes as a string literal, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are inserted as bare numbers through ToString. HCD must also lie between
        ' 300 and 887, both ends included. Example: with HCD 250 the text demands HCD = 250 and
        ' HCD between 300 and 887, so no row can match; with HCD 300 or 887, rows with the given
        ' NENDO and TCD can match.
        WRITE = WRITE & "  where " & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" & " and  tb1.HCD between 300 and 887"
        ' Ends the text with a semicolon, so callers get a single complete statement.
        WRITE = WRITE & ";"

        Return WRITE

    End Function
End Class
