' Validates the record shown on this page and builds the query that loads it. Data_Check hands the
' page's key fields to a ClsCheck instance, runs its J07022CHK check and HJERR build, then looks
' up error codes in HJERR to put "CHK" or "ERR" into the matching ...MK marker boxes. It also
' moves focus to the first flagged input, stores pm in session, and opens the JPRINT error page.
' Sql_Select_Set reads the same key fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so both methods
' act on one key. Option Strict Off allows the implicit conversions and late binding used with
' these fields.
Option Strict Off

Partial Public Class J07022画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True once the whole check has run, whatever markers were set; a page with ten
    ''' flagged fields still returns True. It returns False only when an exception is caught, so the
    ''' result tells whether the check ran, not whether the data passed.
    ''' </summary>
    Private Function Data_Check() As Boolean
        ' Default result, kept when the Catch path is taken.
        Data_Check = False

        ' One ClsCheck instance serves the whole check: the deletes, J07022CHK, HJERR作 and every
        ' Exist lookup below all run on it between Open and Close.
        Dim clsCHK As New ClsCheck

        ' Open sits outside the Try, so an exception here goes straight to the caller: JMsgBox is
        ' not shown and the Finally Close does not run.
        clsCHK.Open()
        ' These key fields must be copied before J07022CHK runs, so the check works on the same
        ' record that Sql_Select_Set selects. gdiv is passed along unchanged.
        clsCHK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clsCHK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clsCHK.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        clsCHK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        clsCHK.gdiv = gdiv

        ' Holds the text box that gets focus. Each assignment below is guarded by "Is Nothing", so
        ' the first check that matches wins, and the order of the If blocks sets the focus
        ' priority.
        Dim ctlCHK As System.Web.UI.WebControls.TextBox = Nothing
        Try
            ' Clears every marker before the check runs, so a marker from an earlier run does not
            ' stay after the user corrects the field. Each block below only ever sets markers and
            ' never clears them.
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

            ' Focus selection starts empty before the HJERR rows are read.
            ctlCHK = Nothing

            '***HJERR作成前に削除
            Call clsCHK.HJERR削()

            '***HJERRW作成前に削除
            Call clsCHK.HJERRW削()

            '***画面チェック実行
            Call clsCHK.J07022CHK(0)

            '***HJERRを作成
            Call clsCHK.HJERR作(80)

            ' After HJERR作(80), each Exist call asks whether error code ERRCD is present in HJERR
            ' under the given 正誤 condition. This first group looks for '△' rows. A match writes
            ' "CHK" to the marker for the first field of a row and can claim focus. Example: if
            ' both EJ72225 and EJ72227 are present, J0011MK and J0031MK both show "CHK", and focus
            ' goes to J0011 because its block runs first.
            If clsCHK.Exist(1, "EJ72225", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0011MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0011
            End If

            If clsCHK.Exist(1, "EJ72227", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0031
            End If

            If clsCHK.Exist(1, "EJ72229", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0051
            End If

            If clsCHK.Exist(1, "EJ72244", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0071
            End If

            If clsCHK.Exist(1, "EJ72246", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0091
            End If

            If clsCHK.Exist(1, "EJ72248", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0111
            End If

            If clsCHK.Exist(1, "EJ72255", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0131
            End If

            If clsCHK.Exist(1, "EJ72256", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0141
            End If

            If clsCHK.Exist(1, "EJ72257", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0161
            End If

            If clsCHK.Exist(1, "EJ72258", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0171
            End If

            ' This group of '△' codes only writes a marker and never claims focus. A record
            ' flagged only by these codes shows markers, but no box gets focus.
            If clsCHK.Exist(1, "EJ72220", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0013MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ72221", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0023MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ72222", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ72223", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ72224", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ72226", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ72228", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ72251", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0133MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ72252", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ72253", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ72254", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ72245", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0081MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ72247", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0101MK.Text = "CHK"
            End If

            ' These codes flag two markers on one row. J0011MK may already hold "CHK" from
            ' EJ72225, and writing it again changes nothing. Focus goes to the second field only
            ' when no earlier block has claimed it: with EJ72225 and EJ72267 both present, ctlCHK
            ' stays J0011.
            If clsCHK.Exist(1, "EJ72267", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0012
            End If

            ' EJ72268 and EJ72270 mark two boxes but leave focus alone.
            If clsCHK.Exist(1, "EJ72268", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ72269", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0032
            End If

            If clsCHK.Exist(1, "EJ72270", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ72271", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0052
            End If

            If clsCHK.Exist(1, "EJ72277", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0132
            End If

            If clsCHK.Exist(1, "EJ72278", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0142
            End If

            If clsCHK.Exist(1, "EJ72279", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0162
            End If

            If clsCHK.Exist(1, "EJ72280", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If ctlCHK Is Nothing Then ctlCHK = J0172
            End If

            ' The '×' checks run after every '△' check, so "ERR" overwrites "CHK" on a shared
            ' marker. Example: EJ72267 sets J0012MK to "CHK", and a later EJ72259 match turns it
            ' into "ERR". Focus is not taken back, though: a field already claimed by a '△' match
            ' keeps focus even when an '×' code matches elsewhere.
            If clsCHK.Exist(1, "EJ72201", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0001MK.Text = "ERR"
            End If

            ' One code marks the ...2 box on seven rows at once. EJ72259 and EJ72260 write the
            ' same set of markers, so either one alone gives the same screen result.
            If clsCHK.Exist(1, "EJ72259", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0012MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0172MK.Text = "ERR"
                If ctlCHK Is Nothing Then ctlCHK = J0012
            End If

            If clsCHK.Exist(1, "EJ72260", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0012MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0172MK.Text = "ERR"
                If ctlCHK Is Nothing Then ctlCHK = J0012
            End If

            ' EJ72261 and EJ72262 mark the ...7 column on nine rows and send focus to J0017 if it
            ' is still free.
            If clsCHK.Exist(1, "EJ72261", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0017MK.Text = "ERR"
                J0027MK.Text = "ERR"
                J0037MK.Text = "ERR"
                J0047MK.Text = "ERR"
                J0057MK.Text = "ERR"
                J0137MK.Text = "ERR"
                J0147MK.Text = "ERR"
                J0167MK.Text = "ERR"
                J0177MK.Text = "ERR"
                If ctlCHK Is Nothing Then ctlCHK = J0017
            End If

            If clsCHK.Exist(1, "EJ72262", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0017MK.Text = "ERR"
                J0027MK.Text = "ERR"
                J0037MK.Text = "ERR"
                J0047MK.Text = "ERR"
                J0057MK.Text = "ERR"
                J0137MK.Text = "ERR"
                J0147MK.Text = "ERR"
                J0167MK.Text = "ERR"
                J0177MK.Text = "ERR"
                If ctlCHK Is Nothing Then ctlCHK = J0017
            End If

            ' EJ72263 and EJ72264 mark the ...2 boxes of rows 07 to 11. Focus goes to J0072 if
            ' nothing claimed it earlier.
            If clsCHK.Exist(1, "EJ72263", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0072MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0092MK.Text = "ERR"
                J0102MK.Text = "ERR"
                J0112MK.Text = "ERR"
                If ctlCHK Is Nothing Then ctlCHK = J0072
            End If

            If clsCHK.Exist(1, "EJ72264", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0072MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0092MK.Text = "ERR"
                J0102MK.Text = "ERR"
                J0112MK.Text = "ERR"
                If ctlCHK Is Nothing Then ctlCHK = J0072
            End If

            ' EJ72265 and EJ72266 cover only rows 13 and 14 of the ...2 column.
            If clsCHK.Exist(1, "EJ72265", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0132MK.Text = "ERR"
                J0142MK.Text = "ERR"
                If ctlCHK Is Nothing Then ctlCHK = J0132
            End If

            If clsCHK.Exist(1, "EJ72266", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0132MK.Text = "ERR"
                J0142MK.Text = "ERR"
                If ctlCHK Is Nothing Then ctlCHK = J0132
            End If

            ' From here to the end, each '×' code maps to exactly one marker and does not touch
            ' focus.
            If clsCHK.Exist(1, "EJ72202", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0021MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72203", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0022MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72204", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0023MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72206", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0025MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72207", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72208", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0027MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72209", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72210", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72211", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0041MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72212", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0042MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72213", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0043MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72215", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72216", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72217", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72218", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72219", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If

            ' Rows 08 and 10 use the same one-code-per-marker pattern for their ...1 to ...9
            ' boxes.
            If clsCHK.Exist(1, "EJ72230", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0081MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72231", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0082MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72232", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72233", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72234", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72235", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72236", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72237", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0101MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72238", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72239", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72240", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72241", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72242", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72243", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If

            ' The last two codes mark row 19. They are the only checks that touch J0191MK and
            ' J0192MK.
            If clsCHK.Exist(1, "EJ72249", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0191MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ72250", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If

            ' If only non-focus codes matched, ctlCHK is still Nothing and focus is not changed.
            ' Control.Focus only records the request; it takes effect when the page is rendered.
            If ctlCHK IsNot Nothing Then ctlCHK.Focus()
            ' gikbn1 is set to 2 before pm is stored in session under "Param", so anything that
            ' reads "Param" later in the session sees that value.
            pm.gikbn1 = 2
            Session.Item("Param") = pm
            ' The error print window opens on every completed check, even when no marker was set.
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' Exit Function inside Try still runs the Finally block, so Close is called on this
            ' path too.
            Data_Check = True
            Exit Function

        Catch ex As Exception
            ' Reports the exception message under the method name. Markers set before the failure
            ' stay on screen, and the result stays False.
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            ' Runs on both the success path and the exception path, pairing with the Open call
            ' made before the Try.
            Call clsCHK.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds and returns the SELECT text for one record of JISY0812A. Nothing is executed here.
    ''' Every column is aliased with a "tb1_" prefix, so a reader of the result must use names such
    ''' as tb1_J0011 rather than J0011.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""
        ' The key columns come first, then the J columns, with UPDCHK last. Adding a column means
        ' adding a line with the same leading comma and alias pattern.
        Sql_Select_Set = "select "
        Sql_Select_Set += " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        Sql_Select_Set += ",tb1.J0011 as tb1_J0011"
        Sql_Select_Set += ",tb1.J0012 as tb1_J0012"
        Sql_Select_Set += ",tb1.J0015 as tb1_J0015"
        Sql_Select_Set += ",tb1.J0016 as tb1_J0016"
        Sql_Select_Set += ",tb1.J0017 as tb1_J0017"
        Sql_Select_Set += ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set += ",tb1.J0032 as tb1_J0032"
        Sql_Select_Set += ",tb1.J0035 as tb1_J0035"
        Sql_Select_Set += ",tb1.J0036 as tb1_J0036"
        Sql_Select_Set += ",tb1.J0037 as tb1_J0037"
        Sql_Select_Set += ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set += ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set += ",tb1.J0055 as tb1_J0055"
        Sql_Select_Set += ",tb1.J0056 as tb1_J0056"
        Sql_Select_Set += ",tb1.J0057 as tb1_J0057"
        Sql_Select_Set += ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set += ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set += ",tb1.J0075 as tb1_J0075"
        Sql_Select_Set += ",tb1.J0076 as tb1_J0076"
        Sql_Select_Set += ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set += ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set += ",tb1.J0095 as tb1_J0095"
        Sql_Select_Set += ",tb1.J0096 as tb1_J0096"
        Sql_Select_Set += ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set += ",tb1.J0112 as tb1_J0112"
        Sql_Select_Set += ",tb1.J0115 as tb1_J0115"
        Sql_Select_Set += ",tb1.J0116 as tb1_J0116"
        Sql_Select_Set += ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set += ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set += ",tb1.J0135 as tb1_J0135"
        Sql_Select_Set += ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set += ",tb1.J0137 as tb1_J0137"
        Sql_Select_Set += ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set += ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set += ",tb1.J0145 as tb1_J0145"
        Sql_Select_Set += ",tb1.J0146 as tb1_J0146"
        Sql_Select_Set += ",tb1.J0147 as tb1_J0147"
        Sql_Select_Set += ",tb1.J0161 as tb1_J0161"
        Sql_Select_Set += ",tb1.J0162 as tb1_J0162"
        Sql_Select_Set += ",tb1.J0165 as tb1_J0165"
        Sql_Select_Set += ",tb1.J0166 as tb1_J0166"
        Sql_Select_Set += ",tb1.J0167 as tb1_J0167"
        Sql_Select_Set += ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set += ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set += ",tb1.J0175 as tb1_J0175"
        Sql_Select_Set += ",tb1.J0176 as tb1_J0176"
        Sql_Select_Set += ",tb1.J0177 as tb1_J0177"
        Sql_Select_Set += ",tb1.J0001 as tb1_J0001"
        Sql_Select_Set += ",tb1.J0013 as tb1_J0013"
        Sql_Select_Set += ",tb1.J0018 as tb1_J0018"
        Sql_Select_Set += ",tb1.J0019 as tb1_J0019"
        Sql_Select_Set += ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set += ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set += ",tb1.J0023 as tb1_J0023"
        Sql_Select_Set += ",tb1.J0025 as tb1_J0025"
        Sql_Select_Set += ",tb1.J0026 as tb1_J0026"
        Sql_Select_Set += ",tb1.J0027 as tb1_J0027"
        Sql_Select_Set += ",tb1.J0028 as tb1_J0028"
        Sql_Select_Set += ",tb1.J0029 as tb1_J0029"
        Sql_Select_Set += ",tb1.J0033 as tb1_J0033"
        Sql_Select_Set += ",tb1.J0038 as tb1_J0038"
        Sql_Select_Set += ",tb1.J0039 as tb1_J0039"
        Sql_Select_Set += ",tb1.J0041 as tb1_J0041"
        Sql_Select_Set += ",tb1.J0042 as tb1_J0042"
        Sql_Select_Set += ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set += ",tb1.J0045 as tb1_J0045"
        Sql_Select_Set += ",tb1.J0046 as tb1_J0046"
        Sql_Select_Set += ",tb1.J0047 as tb1_J0047"
        Sql_Select_Set += ",tb1.J0048 as tb1_J0048"
        Sql_Select_Set += ",tb1.J0049 as tb1_J0049"
        Sql_Select_Set += ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set += ",tb1.J0058 as tb1_J0058"
        Sql_Select_Set += ",tb1.J0059 as tb1_J0059"
        Sql_Select_Set += ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set += ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set += ",tb1.J0063 as tb1_J0063"
        Sql_Select_Set += ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set += ",tb1.J0078 as tb1_J0078"
        Sql_Select_Set += ",tb1.J0079 as tb1_J0079"
        Sql_Select_Set += ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set += ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set += ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set += ",tb1.J0085 as tb1_J0085"
        Sql_Select_Set += ",tb1.J0086 as tb1_J0086"
        Sql_Select_Set += ",tb1.J0088 as tb1_J0088"
        Sql_Select_Set += ",tb1.J0089 as tb1_J0089"
        Sql_Select_Set += ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set += ",tb1.J0098 as tb1_J0098"
        Sql_Select_Set += ",tb1.J0099 as tb1_J0099"
        Sql_Select_Set += ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set += ",tb1.J0102 as tb1_J0102"
        Sql_Select_Set += ",tb1.J0103 as tb1_J0103"
        Sql_Select_Set += ",tb1.J0105 as tb1_J0105"
        Sql_Select_Set += ",tb1.J0106 as tb1_J0106"
        Sql_Select_Set += ",tb1.J0108 as tb1_J0108"
        Sql_Select_Set += ",tb1.J0109 as tb1_J0109"
        Sql_Select_Set += ",tb1.J0113 as tb1_J0113"
        Sql_Select_Set += ",tb1.J0118 as tb1_J0118"
        Sql_Select_Set += ",tb1.J0119 as tb1_J0119"
        Sql_Select_Set += ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set += ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set += ",tb1.J0123 as tb1_J0123"
        Sql_Select_Set += ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set += ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set += ",tb1.J0139 as tb1_J0139"
        Sql_Select_Set += ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set += ",tb1.J0148 as tb1_J0148"
        Sql_Select_Set += ",tb1.J0149 as tb1_J0149"
        Sql_Select_Set += ",tb1.J0151 as tb1_J0151"
        Sql_Select_Set += ",tb1.J0152 as tb1_J0152"
        Sql_Select_Set += ",tb1.J0163 as tb1_J0163"
        Sql_Select_Set += ",tb1.J0168 as tb1_J0168"
        Sql_Select_Set += ",tb1.J0169 as tb1_J0169"
        Sql_Select_Set += ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set += ",tb1.J0178 as tb1_J0178"
        Sql_Select_Set += ",tb1.J0179 as tb1_J0179"
        Sql_Select_Set += ",tb1.J0181 as tb1_J0181"
        Sql_Select_Set += ",tb1.J0182 as tb1_J0182"
        Sql_Select_Set += ",tb1.J0191 as tb1_J0191"
        Sql_Select_Set += ",tb1.J0192 as tb1_J0192"
        Sql_Select_Set += ",tb1.J0193 as tb1_J0193"
        ' UPDCHK is read together with the data columns, so it always comes from the same row.
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"
        ' Only table JISY0812A is read, under the alias tb1 that every column above refers to.
        Sql_Select_Set += " from JISY0812A as tb1"

        ' NENDO is wrapped in single quotes and compared as a string. If gﾈﾝﾄﾞ holds X, the clause
        ' becomes "where tb1.NENDO = 'X'".
        Sql_Select_Set += " " & " where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        ' TCD and HCD are written as bare literals, so their values must be numeric text. An empty
        ' value would leave "tb1.TCD =  and", which is not valid SQL.
        Sql_Select_Set += " " & " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' No trailing space is added here. The next clause relies on its own leading space to keep
        ' the statement well formed.
        Sql_Select_Set += " " & " and  tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        ' 001 and 887 are numeric literals, so this compares HCD with 1 and 887. If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' is 900, the HCD equality and this range cannot both hold, and the query returns no row
        ' even when such a record exists.
        Sql_Select_Set += " and  tb1.HCD between 001 and 887"

        ' The statement ends with a semicolon terminator after the last clause.
        Sql_Select_Set += ";"

    End Function

End Class
