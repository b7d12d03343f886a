' Runs server-side error checks for the current key values and marks each input field's MK label
' with ERR or CHK; it also builds the select for one JISY091 row. Data_Check copies the page's key
' fields onto a ClsCheck and blanks every mark. It then calls HJERR削, HJERRW削, J0801CHK and HJERR作
' on the checker and asks HJERR once per error code: a '△' row gives CHK and a '×' row gives ERR.
' The first flagged field in block order takes focus, pm is stored in the session and a report
' window is opened. Sql_Select_Set reads the same gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ fields
' and returns the query text without running it.
Option Strict Off
Option Explicit On

Partial Public Class J0801画
    Inherits System.Web.UI.Page

    '-----------------------
    '   データ存在チェック 
    '-----------------------
    Private Function Data_Check() As Boolean

        ' The result starts as False and becomes True only on the last line of the Try, so any
        ' exception inside the Try leaves it False.
        Dim retnum As Boolean = False
        ' A new checker is made on every call and is closed in the Finally below, so no connection
        ' state carries over from one check run to the next.
        Dim CheckDb As New ClsCheck

        ' Open and the key assignments sit outside the Try. A failure here reaches the caller
        ' directly: JMsgBox is not shown and Close is not called.
        CheckDb.Open()
        ' The five key values are copied from the page's own fields onto the checker before any of
        ' its other calls, so every call below works with the keys this page currently holds.
        CheckDb.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        CheckDb.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        CheckDb.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        CheckDb.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        CheckDb.gdiv = gdiv
        ' errObj holds the one TextBox that will get focus; it stays Nothing until a block below
        ' flags a field that is allowed to take focus.
        Dim errObj As TextBox = Nothing
        Try
            ' Marks are blanked first so that a mark from an earlier run can't remain when its
            ' code is no longer reported. After this, a field shows ERR or CHK only if a lookup
            ' below sets it.
            J0001MK.Text = ""
            J0011MK.Text = ""
            J0012MK.Text = ""
            J0013MK.Text = ""
            J0017MK.Text = ""

            ' Every MK label that a block below writes also appears in this clearing list, so
            ' after a rerun none of them can show a stale ERR or CHK.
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

            errObj = Nothing

            ' Every Exist lookup below reads HJERR, so these four calls must run before the first
            ' lookup, in this order.
            CheckDb.HJERR削()

            CheckDb.HJERRW削()

            CheckDb.J0801CHK(0)

            CheckDb.HJERR作(65)

            ' Each field takes focus only if no block above has set errObj, so block order is
            ' focus priority. A warning on J0011 (EJ81025) keeps focus even when EJ81059 also
            ' flags J0012 as an error further down.
            If CheckDb.Exist(1, "EJ81025", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' The arguments name the HJERR table, the ERRCD column, the error code and an
                ' extra condition on 正誤; in this group a '△' row marks the field's label CHK.
                J0011MK.Text = "CHK"
                If errObj Is Nothing Then
                    ' Focus goes to the input TextBox itself, not to its MK label, so the cursor
                    ' lands where the value is typed.
                    errObj = J0011
                End If
            End If

            If CheckDb.Exist(1, "EJ81027", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                If errObj Is Nothing Then
                    errObj = J0031
                End If
            End If

            If CheckDb.Exist(1, "EJ81029", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If errObj Is Nothing Then
                    errObj = J0051
                End If
            End If

            If CheckDb.Exist(1, "EJ81044", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK"
                If errObj Is Nothing Then
                    errObj = J0071
                End If
            End If

            If CheckDb.Exist(1, "EJ81046", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK"
                If errObj Is Nothing Then
                    errObj = J0091
                End If
            End If

            If CheckDb.Exist(1, "EJ81048", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK"
                If errObj Is Nothing Then
                    errObj = J0111
                End If
            End If

            ' EJ81055 to EJ81058 follow the same pattern for the J0131, J0141, J0161 and J0171
            ' rows; any of them can take focus only if no code above it already did.
            If CheckDb.Exist(1, "EJ81055", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If errObj Is Nothing Then
                    errObj = J0131
                End If
            End If

            If CheckDb.Exist(1, "EJ81056", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If errObj Is Nothing Then
                    errObj = J0141
                End If
            End If

            If CheckDb.Exist(1, "EJ81057", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If errObj Is Nothing Then
                    errObj = J0161
                End If
            End If

            If CheckDb.Exist(1, "EJ81058", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If errObj Is Nothing Then
                    errObj = J0171
                End If
            End If

            ' The warnings from here to EJ81047 mark a field but never set errObj, so they can't
            ' take focus.
            If CheckDb.Exist(1, "EJ81020", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0013MK.Text = "CHK"
            End If

            If CheckDb.Exist(1, "EJ81021", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0023MK.Text = "CHK"
            End If

            If CheckDb.Exist(1, "EJ81022", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If

            If CheckDb.Exist(1, "EJ81023", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If

            If CheckDb.Exist(1, "EJ81024", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If

            If CheckDb.Exist(1, "EJ81026", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
            End If

            If CheckDb.Exist(1, "EJ81028", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' J0041MK set to CHK here can be set to CHK again by EJ81066 and is turned into
                ' ERR by EJ81011 further down, so its final text depends on all three codes.
                J0041MK.Text = "CHK"
            End If

            If CheckDb.Exist(1, "EJ81051", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0133MK.Text = "CHK"
            End If

            If CheckDb.Exist(1, "EJ81052", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If

            If CheckDb.Exist(1, "EJ81053", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If

            If CheckDb.Exist(1, "EJ81054", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If

            If CheckDb.Exist(1, "EJ81045", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' J0081MK ends as ERR, not CHK, when EJ81030 is also present, because that block
                ' runs later.
                J0081MK.Text = "CHK"
            End If

            If CheckDb.Exist(1, "EJ81047", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' In the same way, EJ81037 further down overrides this CHK on J0101MK with ERR.
                J0101MK.Text = "CHK"
            End If

            ' No later block writes J0001MK, so this ERR always stands, but it never moves focus.
            If CheckDb.Exist(1, "EJ81001", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0001MK.Text = "ERR"
            End If

            ' One error code marks a whole group of fields, and focus goes to the first field of
            ' that group.
            If CheckDb.Exist(1, "EJ81059", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0012MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0172MK.Text = "ERR"
                If errObj Is Nothing Then
                    errObj = J0012
                End If
            End If

            If CheckDb.Exist(1, "EJ81060", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0017MK.Text = "ERR"
                J0027MK.Text = "ERR"
                J0037MK.Text = "ERR"
                J0047MK.Text = "ERR"
                J0057MK.Text = "ERR"
                J0137MK.Text = "ERR"
                J0147MK.Text = "ERR"
                J0167MK.Text = "ERR"
                J0177MK.Text = "ERR"
                If errObj Is Nothing Then
                    errObj = J0017
                End If
            End If

            ' EJ81061 marks the five fields of the J0072 to J0112 group; focus lands on J0072 only
            ' when no earlier code has claimed it.
            If CheckDb.Exist(1, "EJ81061", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0072MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0092MK.Text = "ERR"
                J0102MK.Text = "ERR"
                J0112MK.Text = "ERR"
                If errObj Is Nothing Then
                    errObj = J0072
                End If
            End If

            ' EJ81062 covers just the J0132 and J0142 pair. Because it runs before EJ81068 and
            ' EJ81069, their guards keep these ERR marks from being replaced by CHK.
            If CheckDb.Exist(1, "EJ81062", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0132MK.Text = "ERR"
                J0142MK.Text = "ERR"
                If errObj Is Nothing Then
                    errObj = J0132
                End If
            End If
            ' This block marks J0011MK and J0012MK with CHK, but a mark that EJ81059 already set
            ' to ERR keeps ERR.
            If CheckDb.Exist(1, "EJ81063", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' J0011MK is written without a guard because no block in this method ever sets it
                ' to ERR.
                J0011MK.Text = "CHK"
                If J0012MK.Text = "" Then J0012MK.Text = "CHK"
                If errObj Is Nothing Then
                    ' Focus goes to J0012, not J0011, even though both labels were just marked;
                    ' J0011 only keeps focus if EJ81025 set it earlier.
                    errObj = J0012
                End If
            End If

            If CheckDb.Exist(1, "EJ81064", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' Unlike its neighbours, EJ81064 marks J0021 and J0022 but never sets errObj, so
                ' it can't move focus.
                J0021MK.Text = "CHK"
                If J0022MK.Text = "" Then J0022MK.Text = "CHK"
            End If

            If CheckDb.Exist(1, "EJ81065", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' Here focus goes to J0032, the second field of the pair. With EJ81065 present and
                ' EJ81059 absent, J0031MK and J0032MK both read CHK and, if nothing earlier set
                ' errObj, J0032 gets focus.
                J0031MK.Text = "CHK"
                If J0032MK.Text = "" Then J0032MK.Text = "CHK"
                If errObj Is Nothing Then
                    errObj = J0032
                End If
            End If

            If CheckDb.Exist(1, "EJ81066", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
                ' Example: with both EJ81059 and EJ81066 present, J0041MK becomes CHK while
                ' J0042MK keeps the ERR set by EJ81059. EJ81066 sets no focus.
                If J0042MK.Text = "" Then J0042MK.Text = "CHK"
            End If

            If CheckDb.Exist(1, "EJ81067", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If J0052MK.Text = "" Then J0052MK.Text = "CHK"
                If errObj Is Nothing Then
                    errObj = J0052
                End If
            End If

            If CheckDb.Exist(1, "EJ81068", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                ' The guard keeps an ERR written by EJ81062 on J0132MK; the same holds for J0142MK
                ' in the next block.
                If J0132MK.Text = "" Then J0132MK.Text = "CHK"
                If errObj Is Nothing Then
                    errObj = J0132
                End If
            End If

            If CheckDb.Exist(1, "EJ81069", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If J0142MK.Text = "" Then J0142MK.Text = "CHK"
                If errObj Is Nothing Then
                    errObj = J0142
                End If
            End If

            If CheckDb.Exist(1, "EJ81070", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                ' J0162MK and, in the next block, J0172MK may already hold ERR from EJ81059, and
                ' these guards keep it.
                If J0162MK.Text = "" Then J0162MK.Text = "CHK"
                If errObj Is Nothing Then
                    errObj = J0162
                End If
            End If

            If CheckDb.Exist(1, "EJ81071", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If J0172MK.Text = "" Then J0172MK.Text = "CHK"
                If errObj Is Nothing Then
                    errObj = J0172
                End If
            End If

            ' These single-field errors run after the warnings, so ERR replaces any CHK already
            ' set. For example, J0021MK set to CHK by EJ81026 or EJ81064 ends as ERR if EJ81002 is
            ' also present. None of these blocks moves focus.
            If CheckDb.Exist(1, "EJ81002", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0021MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81003", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0022MK may already be ERR from EJ81059, so writing it again changes nothing; a
                ' CHK left by EJ81064 is turned into ERR here.
                J0022MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81004", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0023MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81006", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0025MK, J0026MK, J0028MK and J0029MK are written only by these single-code
                ' blocks, so they end either blank or ERR, never CHK.
                J0025MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81007", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81008", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0027MK can also be set by the EJ81060 group above; either code alone is enough
                ' to show ERR.
                J0027MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81009", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81010", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81011", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0041MK and J0042MK may hold CHK from EJ81028, EJ81066 or both; these two blocks
                ' turn that CHK into ERR.
                J0041MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81012", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0042MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81013", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0043MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81015", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81016", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81017", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81018", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81019", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81030", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0081MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81031", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0082MK may already be ERR from EJ81061, so this block only matters when EJ81031
                ' appears without EJ81061.
                J0082MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81032", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81033", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81034", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81035", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81036", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81037", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0101MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81038", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81039", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81040", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81041", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81042", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81043", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81049", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0191MK and J0192MK are written only by EJ81049 and EJ81050, and neither of them
                ' moves focus.
                J0191MK.Text = "ERR"
            End If

            If CheckDb.Exist(1, "EJ81050", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If

            ' If no block set errObj, focus is left unchanged.
            If errObj IsNot Nothing Then
                ' Focus is requested on the server and takes effect in the browser when this
                ' response is rendered.
                errObj.Focus()
            End If

            ' gikbn1 is set on pm before pm is stored, so the session copy carries this value when
            ' the report window is requested.
            pm.gikbn1 = 2

            ' The session key "Param" is shared with other pages, so this overwrites any pm stored
            ' there earlier in the same session.
            Session("Param") = pm
            ' The report window opens whether or not any field was marked.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' True means the checks ran without an exception, not that no field was flagged.
            retnum = True
        Catch ex As Exception
            ' The exception's message is shown in place of the report. Marks set before the
            ' failure stay on the page, and no report window is opened.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs whether the Try finished or failed. It is reached only when Open
            ' succeeded, because Open sits before the Try.
            Call CheckDb.Close()
        End Try
        ' This stays False if the Try was left by an exception.
        Data_Check = retnum
    End Function

    '-----------------------
    '   SQL文設定処理 
    '-----------------------
    Private Function Sql_Select_Set() As String
        ' Builds the select for one ledger row of JISY091.
        Dim sql As String = ""

        ' Every column is aliased with a tb1_ prefix, so code that reads the result must use the
        ' aliased names.
        sql = "select "
        ' NENDO, TCD and HCD come first, then J0011 to J0177 and afterwards J0001 and the other J
        ' columns. Column order is not numeric, so any reader that works by position must follow
        ' this order rather than the numbers in the names.
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.J0011 as tb1_J0011"
        sql += ",tb1.J0012 as tb1_J0012"
        sql += ",tb1.J0015 as tb1_J0015"
        sql += ",tb1.J0016 as tb1_J0016"
        sql += ",tb1.J0017 as tb1_J0017"
        sql += ",tb1.J0031 as tb1_J0031"
        sql += ",tb1.J0032 as tb1_J0032"
        sql += ",tb1.J0035 as tb1_J0035"
        sql += ",tb1.J0036 as tb1_J0036"
        sql += ",tb1.J0037 as tb1_J0037"
        sql += ",tb1.J0051 as tb1_J0051"
        sql += ",tb1.J0052 as tb1_J0052"
        sql += ",tb1.J0055 as tb1_J0055"
        sql += ",tb1.J0056 as tb1_J0056"
        sql += ",tb1.J0057 as tb1_J0057"
        sql += ",tb1.J0071 as tb1_J0071"
        sql += ",tb1.J0072 as tb1_J0072"
        sql += ",tb1.J0075 as tb1_J0075"
        sql += ",tb1.J0076 as tb1_J0076"
        sql += ",tb1.J0091 as tb1_J0091"
        sql += ",tb1.J0092 as tb1_J0092"
        sql += ",tb1.J0095 as tb1_J0095"
        sql += ",tb1.J0096 as tb1_J0096"
        sql += ",tb1.J0111 as tb1_J0111"
        sql += ",tb1.J0112 as tb1_J0112"
        sql += ",tb1.J0115 as tb1_J0115"
        sql += ",tb1.J0116 as tb1_J0116"
        sql += ",tb1.J0131 as tb1_J0131"
        sql += ",tb1.J0132 as tb1_J0132"
        sql += ",tb1.J0135 as tb1_J0135"
        sql += ",tb1.J0136 as tb1_J0136"
        sql += ",tb1.J0137 as tb1_J0137"
        sql += ",tb1.J0141 as tb1_J0141"
        sql += ",tb1.J0142 as tb1_J0142"
        sql += ",tb1.J0145 as tb1_J0145"
        sql += ",tb1.J0146 as tb1_J0146"
        sql += ",tb1.J0147 as tb1_J0147"
        sql += ",tb1.J0161 as tb1_J0161"
        sql += ",tb1.J0162 as tb1_J0162"
        sql += ",tb1.J0165 as tb1_J0165"
        sql += ",tb1.J0166 as tb1_J0166"
        sql += ",tb1.J0167 as tb1_J0167"
        sql += ",tb1.J0171 as tb1_J0171"
        sql += ",tb1.J0172 as tb1_J0172"
        sql += ",tb1.J0175 as tb1_J0175"
        sql += ",tb1.J0176 as tb1_J0176"
        sql += ",tb1.J0177 as tb1_J0177"
        ' J0001 and the J columns after it are a second run that fills in codes the first run left
        ' out, such as J0013, J0021 and J0181.
        sql += ",tb1.J0001 as tb1_J0001"
        sql += ",tb1.J0013 as tb1_J0013"
        sql += ",tb1.J0018 as tb1_J0018"
        sql += ",tb1.J0019 as tb1_J0019"
        sql += ",tb1.J0021 as tb1_J0021"
        sql += ",tb1.J0022 as tb1_J0022"
        sql += ",tb1.J0023 as tb1_J0023"
        sql += ",tb1.J0025 as tb1_J0025"
        sql += ",tb1.J0026 as tb1_J0026"
        sql += ",tb1.J0027 as tb1_J0027"
        sql += ",tb1.J0028 as tb1_J0028"
        sql += ",tb1.J0029 as tb1_J0029"
        sql += ",tb1.J0033 as tb1_J0033"
        sql += ",tb1.J0038 as tb1_J0038"
        sql += ",tb1.J0039 as tb1_J0039"
        sql += ",tb1.J0041 as tb1_J0041"
        sql += ",tb1.J0042 as tb1_J0042"
        sql += ",tb1.J0043 as tb1_J0043"
        sql += ",tb1.J0045 as tb1_J0045"
        sql += ",tb1.J0046 as tb1_J0046"
        sql += ",tb1.J0047 as tb1_J0047"
        sql += ",tb1.J0048 as tb1_J0048"
        sql += ",tb1.J0049 as tb1_J0049"
        sql += ",tb1.J0053 as tb1_J0053"
        sql += ",tb1.J0058 as tb1_J0058"
        sql += ",tb1.J0059 as tb1_J0059"
        sql += ",tb1.J0061 as tb1_J0061"
        sql += ",tb1.J0062 as tb1_J0062"
        sql += ",tb1.J0073 as tb1_J0073"
        sql += ",tb1.J0078 as tb1_J0078"
        sql += ",tb1.J0079 as tb1_J0079"
        sql += ",tb1.J0081 as tb1_J0081"
        sql += ",tb1.J0082 as tb1_J0082"
        sql += ",tb1.J0083 as tb1_J0083"
        sql += ",tb1.J0085 as tb1_J0085"
        sql += ",tb1.J0086 as tb1_J0086"
        sql += ",tb1.J0088 as tb1_J0088"
        sql += ",tb1.J0089 as tb1_J0089"
        sql += ",tb1.J0093 as tb1_J0093"
        sql += ",tb1.J0098 as tb1_J0098"
        sql += ",tb1.J0099 as tb1_J0099"
        sql += ",tb1.J0101 as tb1_J0101"
        sql += ",tb1.J0102 as tb1_J0102"
        sql += ",tb1.J0103 as tb1_J0103"
        sql += ",tb1.J0105 as tb1_J0105"
        sql += ",tb1.J0106 as tb1_J0106"
        sql += ",tb1.J0108 as tb1_J0108"
        sql += ",tb1.J0109 as tb1_J0109"
        sql += ",tb1.J0113 as tb1_J0113"
        sql += ",tb1.J0118 as tb1_J0118"
        sql += ",tb1.J0119 as tb1_J0119"
        sql += ",tb1.J0121 as tb1_J0121"
        sql += ",tb1.J0122 as tb1_J0122"
        sql += ",tb1.J0133 as tb1_J0133"
        sql += ",tb1.J0138 as tb1_J0138"
        sql += ",tb1.J0139 as tb1_J0139"
        sql += ",tb1.J0143 as tb1_J0143"
        sql += ",tb1.J0148 as tb1_J0148"
        sql += ",tb1.J0149 as tb1_J0149"
        sql += ",tb1.J0151 as tb1_J0151"
        sql += ",tb1.J0152 as tb1_J0152"
        sql += ",tb1.J0163 as tb1_J0163"
        sql += ",tb1.J0168 as tb1_J0168"
        sql += ",tb1.J0169 as tb1_J0169"
        sql += ",tb1.J0173 as tb1_J0173"
        sql += ",tb1.J0178 as tb1_J0178"
        sql += ",tb1.J0179 as tb1_J0179"
        sql += ",tb1.J0181 as tb1_J0181"
        sql += ",tb1.J0182 as tb1_J0182"
        sql += ",tb1.J0191 as tb1_J0191"
        sql += ",tb1.J0192 as tb1_J0192"
        sql += ",tb1.J0193 as tb1_J0193"
        ' The ten 入力フラグ columns and UPDCHK close the list and get the same tb1_ prefix as every
        ' other column.
        sql += ",tb1.入力フラグ01 as tb1_入力フラグ01"
        sql += ",tb1.入力フラグ02 as tb1_入力フラグ02"
        sql += ",tb1.入力フラグ03 as tb1_入力フラグ03"
        sql += ",tb1.入力フラグ04 as tb1_入力フラグ04"
        sql += ",tb1.入力フラグ05 as tb1_入力フラグ05"
        sql += ",tb1.入力フラグ06 as tb1_入力フラグ06"
        sql += ",tb1.入力フラグ07 as tb1_入力フラグ07"
        sql += ",tb1.入力フラグ08 as tb1_入力フラグ08"
        sql += ",tb1.入力フラグ09 as tb1_入力フラグ09"
        sql += ",tb1.入力フラグ10 as tb1_入力フラグ10"
        sql += ",tb1.UPDCHK as tb1_UPDCHK"

        ' JISY091 is the only table, aliased tb1, so every column in the list comes from that one
        ' row set.
        sql += " from JISY091 as tb1"

        ' NENDO is compared as a quoted string, while TCD and HCD are inserted as bare numbers.
        ' With TCD 13 and HCD 301 the clause reads "tb1.TCD = 13 and tb1.HCD = 301".
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
               & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
               & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "" _
               & " and  tb1.HCD between 300 and 887"

        ' HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and also lie between 300 and 887 inclusive, so an insurer
        ' number of 301 can match while 299 or 888 gives an empty result.
        sql += ";"


        ' Only the text is returned; the caller must run it, and an empty result has to be handled
        ' there.
        Sql_Select_Set = sql
    End Function

End Class
