' Drives one data-entry screen for a single row of table JISY0814, keyed by a year and two numeric
' codes held in page fields. The check button passes those keys to ClsCheck and rebuilds the HJERR
' rows. It then marks each input's label "CHK" or "ERR", focuses the first flagged field and opens
' the printable error list. The register button runs Data_Update, ClsKousin.J07041更 and Data_Set
' on one ODBC connection inside one transaction, restoring gupdchk if anything fails. A successful
' commit clears the back button's OnClientClick, and the back handler reads that empty value to
' choose between logging a finished entry and deleting an unfinished row.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07041画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True once the checks have run, even when fields end up marked. It returns False only
    ''' when an exception is caught, because of the initial assignment below. A caller cannot tell
    ''' from this value whether any problem was found.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False

        ' The year and area keys are copied onto the check object before any check call, so the
        ' checks and lookups below use this screen's selection.
        Dim clsCHK As New ClsCheck
        ' Open and the five key assignments sit before the Try. An exception from any of them
        ' leaves Data_Check without reaching the Catch or the Finally, so JMsgBox is not shown and
        ' Close is not called for that case.
        clsCHK.Open()
        clsCHK.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        clsCHK.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        clsCHK.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        clsCHK.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        clsCHK.gdiv = gdiv

        ' Holds the single field that will receive focus. It is typed as TextBox, so every control
        ' assigned to it in the blocks below must be a TextBox or the page does not compile.
        Dim focusTarget As TextBox = Nothing

        ' The Finally block closes clsCHK on every path, including the early Return True and the
        ' exception path.
        Try
            ' Every mark label is blanked first so marks from an earlier postback do not survive
            ' when that problem has been corrected. A new mark field needs a line here as well as
            ' its If block below.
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

            ' The first block that finds a problem and sets focusTarget wins. Later blocks only
            ' assign it while it is still Nothing, so the order of the blocks decides which field
            ' gets focus.
            focusTarget = Nothing

            ' These three calls run before any Exist lookup. The lookups read table HJERR, so they
            ' must see the rows produced by this run.
            clsCHK.HJERR削()
            clsCHK.HJERRW削()

            ' Every Exist test below passes the same first argument 1, table HJERR and column
            ' ERRCD. Only the error code and the 正誤 filter vary, so a new check is added by
            ' copying a block with its own code and label.
            clsCHK.J07041CHK(0)

            ' エラーマーク更新処理
            clsCHK.HJERR作(80)

            ' Warning rows (正誤 = '△') mark the field "CHK". These blocks come before the '×'
            ' blocks, so a warning on an earlier field takes focus ahead of any error.
            If clsCHK.Exist(1, "EJ74125", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' The ten focus-setting warnings run in ascending field number, J0011 through
                ' J0171. Among them, the lowest-numbered flagged field is the one that receives
                ' focus.
                J0011MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0011
            End If

            If clsCHK.Exist(1, "EJ74127", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' For example, suppose both EJ74127 (a warning) and EJ74159 (an error) are
                ' present. This block runs first, so focus goes to J0031, while J0012MK, J0022MK
                ' and the rest of the EJ74159 group still end up showing "ERR".
                J0031MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0031
            End If

            If clsCHK.Exist(1, "EJ74129", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0051
            End If

            If clsCHK.Exist(1, "EJ74144", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0071
            End If

            If clsCHK.Exist(1, "EJ74146", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0091
            End If

            If clsCHK.Exist(1, "EJ74148", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0111
            End If

            If clsCHK.Exist(1, "EJ74155", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0131
            End If

            If clsCHK.Exist(1, "EJ74156", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0141
            End If

            If clsCHK.Exist(1, "EJ74157", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0161
            End If

            If clsCHK.Exist(1, "EJ74158", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0171
            End If

            ' The warnings from here to EJ74147 only mark the field and never set focus. Focus
            ' stays with a field chosen above or goes to one chosen below.
            If clsCHK.Exist(1, "EJ74120", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0013MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ74121", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' J0023MK is also set by EJ74104 further down, so when both codes exist the label
                ' ends as "ERR". J0013MK above has no '×' block and keeps "CHK".
                J0023MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ74122", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ74123", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ74124", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ74126", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ74128", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ74151", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0133MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ74152", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ74153", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ74154", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ74145", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0081MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ74147", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0101MK.Text = "CHK"
            End If


            ' Each of these warnings marks a pair of fields. J0011MK may already be "CHK" from
            ' EJ74125; setting it again changes nothing. Focus goes to the second field of the
            ' pair, and only if nothing earlier claimed it.
            If clsCHK.Exist(1, "EJ74167", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0012
            End If

            If clsCHK.Exist(1, "EJ74168", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' Unlike the other pair blocks, EJ74168 and EJ74170 mark their two fields without
                ' touching focusTarget, so these two warnings never move the cursor.
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ74169", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0032
            End If

            If clsCHK.Exist(1, "EJ74170", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If

            If clsCHK.Exist(1, "EJ74171", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0052
            End If

            If clsCHK.Exist(1, "EJ74177", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0132
            End If

            If clsCHK.Exist(1, "EJ74178", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0142
            End If

            If clsCHK.Exist(1, "EJ74179", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0162
            End If

            If clsCHK.Exist(1, "EJ74180", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If focusTarget Is Nothing Then focusTarget = J0172
            End If

            ' Error rows (正誤 = '×') mark the field "ERR". Because these blocks run after the
            ' warning blocks, "ERR" overwrites "CHK" on the same label. For example, J0021MK can
            ' be set to "CHK" by EJ74126 and then to "ERR" by EJ74102. Moving warning blocks below
            ' this point would let "CHK" hide an error.
            If clsCHK.Exist(1, "EJ74101", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0001MK has no warning block and no focus assignment. After a check it can only
                ' read "" or "ERR".
                J0001MK.Text = "ERR"
            End If

            ' EJ74159 and EJ74160 mark the same group of fields. If either is present, the whole
            ' group shows "ERR", and focus goes to J0012 if no field has claimed it yet.
            If clsCHK.Exist(1, "EJ74159", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0012MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0052MK.Text = "ERR"
                ' The group's labels are not consecutive. They run 0012, 0022, 0032, 0042 and
                ' 0052, then jump to 0162 and 0172, skipping 0132 and 0142, which EJ74165 and
                ' EJ74166 mark instead.
                J0162MK.Text = "ERR"
                J0172MK.Text = "ERR"
                If focusTarget Is Nothing Then focusTarget = J0012
            End If

            If clsCHK.Exist(1, "EJ74160", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' This body repeats the EJ74159 block exactly. A change to the group's members
                ' must be made in both blocks, or the two codes will mark different fields.
                J0012MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0172MK.Text = "ERR"
                If focusTarget Is Nothing Then focusTarget = J0012
            End If


            ' EJ74161 and EJ74162 mark the same nine fields in the same way. Focus falls to J0017
            ' only if every block above found nothing.
            If clsCHK.Exist(1, "EJ74161", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0017MK.Text = "ERR"
                J0027MK.Text = "ERR"
                J0037MK.Text = "ERR"
                J0047MK.Text = "ERR"
                J0057MK.Text = "ERR"
                J0137MK.Text = "ERR"
                J0147MK.Text = "ERR"
                J0167MK.Text = "ERR"
                J0177MK.Text = "ERR"
                If focusTarget Is Nothing Then focusTarget = J0017
            End If

            If clsCHK.Exist(1, "EJ74162", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0017MK.Text = "ERR"
                J0027MK.Text = "ERR"
                J0037MK.Text = "ERR"
                J0047MK.Text = "ERR"
                J0057MK.Text = "ERR"
                J0137MK.Text = "ERR"
                J0147MK.Text = "ERR"
                J0167MK.Text = "ERR"
                J0177MK.Text = "ERR"
                If focusTarget Is Nothing Then focusTarget = J0017
            End If

            If clsCHK.Exist(1, "EJ74163", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' EJ74163 and EJ74164 share this five-field group, and both bodies must be kept
                ' identical. Focus lands on J0072 only when no earlier block, warning or error,
                ' has set focusTarget.
                J0072MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0092MK.Text = "ERR"
                J0102MK.Text = "ERR"
                J0112MK.Text = "ERR"
                If focusTarget Is Nothing Then focusTarget = J0072
            End If

            If clsCHK.Exist(1, "EJ74164", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0072MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0092MK.Text = "ERR"
                J0102MK.Text = "ERR"
                J0112MK.Text = "ERR"
                If focusTarget Is Nothing Then focusTarget = J0072
            End If

            If clsCHK.Exist(1, "EJ74165", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0132MK and J0142MK may already read "CHK" from EJ74177 or EJ74178; these error
                ' blocks turn them to "ERR". If EJ74177 already chose J0132, the focus assignment
                ' here changes nothing.
                J0132MK.Text = "ERR"
                J0142MK.Text = "ERR"
                If focusTarget Is Nothing Then focusTarget = J0132
            End If

            If clsCHK.Exist(1, "EJ74166", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0132MK.Text = "ERR"
                J0142MK.Text = "ERR"
                If focusTarget Is Nothing Then focusTarget = J0132
            End If


            ' From here on, each error code marks exactly one field and never sets focus. Focus
            ' only lands on these fields if the user moves there.
            If clsCHK.Exist(1, "EJ74102", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0021MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74103", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0022MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74104", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0023MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74106", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0025MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74107", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74108", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0027MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74109", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74110", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74111", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0041MK may hold "CHK" from EJ74128 or EJ74170. An EJ74111 row replaces that
                ' with "ERR".
                J0041MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74112", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0042MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74113", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0043MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74115", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74116", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74117", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74118", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74119", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74130", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0081MK can hold "CHK" from EJ74145, and EJ74130 replaces it. Neither block sets
                ' focus, so this method never focuses J0081.
                J0081MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74131", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0082MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74132", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74133", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74134", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74135", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74136", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74137", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0101MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74138", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74139", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74140", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74141", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74142", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74143", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74149", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' J0191MK and J0192MK are marked only by these two error codes and never by a
                ' warning.
                J0191MK.Text = "ERR"
            End If

            If clsCHK.Exist(1, "EJ74150", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If

            ' Focus is set once, after all blocks have run. When no block found a problem, no
            ' control is focused.
            If focusTarget IsNot Nothing Then focusTarget.Focus()

            ' The printable error list opens in a separate request, so its parameter travels
            ' through Session. It must be stored before the window is opened below.
            pm.gikbn1 = 2
            ' The key "Param" is shared across the whole session, so each check replaces whatever
            ' an earlier request stored there.
            Session("Param") = pm

            'エラーリストのサブウィンドーを開く'
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")


            ' This line is reached only when every lookup and the window registration succeed. The
            ' list window is registered whether or not any label was marked, so a check that finds
            ' nothing still opens it.
            Return True


        Catch ex As Exception
            ' The error is reported to the user instead of being thrown. Data_Check then returns
            ' False, and Finally still closes clsCHK.
            JMsgBox("Data_Check", ex.Message)
        Finally
            clsCHK.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds the query that loads the saved row for the selected year and area. The filters below
    ''' normally match at most one key combination.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        ' The function name doubles as the result variable. Each line below appends to it, and the
        ' value it holds at End Function is what the caller receives.
        Sql_Select_Set = ""

        ' Every column is aliased with a tb1_ prefix. Code reading the result must use those alias
        ' names, so renaming a column here means renaming it where the result is read.
        Sql_Select_Set = "select "

        Sql_Select_Set = Sql_Select_Set & " tb1.NENDO as tb1_NENDO"             '年度
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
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
        ' Column order here differs from the update statement, which sets J0001 first. Because the
        ' result is read by alias, the order of the select list does not matter.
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
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0063 as tb1_J0063"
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
        Sql_Select_Set = Sql_Select_Set & ",tb1.J0123 as tb1_J0123"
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
        ' UPDCHK is also the column that Sql_Update_Set_01 both tests and rewrites for its
        ' exclusive check.
        Sql_Select_Set = Sql_Select_Set & ",tb1.UPDCHK as tb1_UPDCHK"           '更新ﾁｪｯｸ
        ' The select reads only JISY0814 under the alias tb1 and has no join, so the prefix on
        ' each column only names it.
        Sql_Select_Set = Sql_Select_Set & " from JISY0814 as tb1"


        '条件指定
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' Each fragment starts or ends with a space so the joined clauses stay separate. This line
        ' ends without a trailing space and relies on the leading space of the next one.
        Sql_Select_Set = Sql_Select_Set & " " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' With TCD = 13 and HCD = 12, these two lines add " and tb1.TCD = 13" and " and tb1.HCD =
        ' 12" (spacing aside). The codes go in unquoted, while the year above is quoted as text.
        Sql_Select_Set = Sql_Select_Set & " " & " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        ' This range is applied on top of the HCD equality, so an HCD outside it returns no row at
        ' all. For example, HCD = 888 loads nothing even when a row is saved. The literal 001 is
        ' read by SQL as the number 1.
        Sql_Select_Set = Sql_Select_Set & " and  tb1.HCD between 001 and 887"

        ' The statement is returned with a terminating semicolon. Anything appended to the result
        ' afterwards would come after it.
        Sql_Select_Set = Sql_Select_Set & ";"

    End Function

    '************************************************************************************************
    '　機能　　：サブコントロール(更新文作成)
    '　戻り値　：SQL文
    '　備考　　：JISY0814 の1行（UPDCHK が gupdchk(1) のときだけ更新し、gupdchk(0) を書く）
    '************************************************************************************************
    Private Function Sql_Update_Set_01() As String
        ' Every numeric column is written from its TextBox through Decimal.Parse. An empty or
        ' non-numeric box therefore throws FormatException before any SQL runs. Under a culture
        ' whose group separator is a comma, "1,234" becomes 1234 in the statement.
        Dim sCommand As String
        sCommand = "UPDATE JISY0814 SET "
        ' Parsing and then calling ToString also normalises the input. Leading and trailing spaces
        ' are dropped, and "007" is written as 7.
        sCommand += " J0001 =  " + Decimal.Parse(J0001.Text).ToString
        sCommand += ",J0011 =  " + Decimal.Parse(J0011.Text).ToString
        sCommand += ",J0012 =  " + Decimal.Parse(J0012.Text).ToString
        sCommand += ",J0013 =  " + Decimal.Parse(J0013.Text).ToString
        sCommand += ",J0015 =  " + Decimal.Parse(J0015.Text).ToString
        sCommand += ",J0016 =  " + Decimal.Parse(J0016.Text).ToString
        sCommand += ",J0017 =  " + Decimal.Parse(J0017.Text).ToString
        sCommand += ",J0018 =  " + Decimal.Parse(J0018.Text).ToString
        sCommand += ",J0019 =  " + Decimal.Parse(J0019.Text).ToString
        sCommand += ",J0021 =  " + Decimal.Parse(J0021.Text).ToString
        sCommand += ",J0022 =  " + Decimal.Parse(J0022.Text).ToString
        sCommand += ",J0023 =  " + Decimal.Parse(J0023.Text).ToString
        sCommand += ",J0025 =  " + Decimal.Parse(J0025.Text).ToString
        sCommand += ",J0026 =  " + Decimal.Parse(J0026.Text).ToString
        sCommand += ",J0027 =  " + Decimal.Parse(J0027.Text).ToString
        sCommand += ",J0028 =  " + Decimal.Parse(J0028.Text).ToString
        sCommand += ",J0029 =  " + Decimal.Parse(J0029.Text).ToString
        sCommand += ",J0031 =  " + Decimal.Parse(J0031.Text).ToString
        sCommand += ",J0032 =  " + Decimal.Parse(J0032.Text).ToString
        sCommand += ",J0033 =  " + Decimal.Parse(J0033.Text).ToString
        sCommand += ",J0035 =  " + Decimal.Parse(J0035.Text).ToString
        sCommand += ",J0036 =  " + Decimal.Parse(J0036.Text).ToString
        sCommand += ",J0037 =  " + Decimal.Parse(J0037.Text).ToString
        sCommand += ",J0038 =  " + Decimal.Parse(J0038.Text).ToString
        sCommand += ",J0039 =  " + Decimal.Parse(J0039.Text).ToString
        sCommand += ",J0041 =  " + Decimal.Parse(J0041.Text).ToString
        sCommand += ",J0042 =  " + Decimal.Parse(J0042.Text).ToString
        sCommand += ",J0043 =  " + Decimal.Parse(J0043.Text).ToString
        sCommand += ",J0045 =  " + Decimal.Parse(J0045.Text).ToString
        sCommand += ",J0046 =  " + Decimal.Parse(J0046.Text).ToString
        sCommand += ",J0047 =  " + Decimal.Parse(J0047.Text).ToString
        sCommand += ",J0048 =  " + Decimal.Parse(J0048.Text).ToString
        sCommand += ",J0049 =  " + Decimal.Parse(J0049.Text).ToString
        sCommand += ",J0051 =  " + Decimal.Parse(J0051.Text).ToString
        sCommand += ",J0052 =  " + Decimal.Parse(J0052.Text).ToString
        sCommand += ",J0053 =  " + Decimal.Parse(J0053.Text).ToString
        sCommand += ",J0055 =  " + Decimal.Parse(J0055.Text).ToString
        sCommand += ",J0056 =  " + Decimal.Parse(J0056.Text).ToString
        sCommand += ",J0057 =  " + Decimal.Parse(J0057.Text).ToString
        sCommand += ",J0058 =  " + Decimal.Parse(J0058.Text).ToString
        sCommand += ",J0059 =  " + Decimal.Parse(J0059.Text).ToString
        sCommand += ",J0061 =  " + Decimal.Parse(J0061.Text).ToString
        sCommand += ",J0062 =  " + Decimal.Parse(J0062.Text).ToString
        sCommand += ",J0063 =  " + Decimal.Parse(J0063.Text).ToString
        sCommand += ",J0071 =  " + Decimal.Parse(J0071.Text).ToString
        sCommand += ",J0072 =  " + Decimal.Parse(J0072.Text).ToString
        sCommand += ",J0073 =  " + Decimal.Parse(J0073.Text).ToString
        sCommand += ",J0075 =  " + Decimal.Parse(J0075.Text).ToString
        sCommand += ",J0076 =  " + Decimal.Parse(J0076.Text).ToString
        sCommand += ",J0078 =  " + Decimal.Parse(J0078.Text).ToString
        sCommand += ",J0079 =  " + Decimal.Parse(J0079.Text).ToString
        sCommand += ",J0081 =  " + Decimal.Parse(J0081.Text).ToString
        sCommand += ",J0082 =  " + Decimal.Parse(J0082.Text).ToString
        sCommand += ",J0083 =  " + Decimal.Parse(J0083.Text).ToString
        sCommand += ",J0085 =  " + Decimal.Parse(J0085.Text).ToString
        sCommand += ",J0086 =  " + Decimal.Parse(J0086.Text).ToString
        sCommand += ",J0088 =  " + Decimal.Parse(J0088.Text).ToString
        sCommand += ",J0089 =  " + Decimal.Parse(J0089.Text).ToString
        sCommand += ",J0091 =  " + Decimal.Parse(J0091.Text).ToString
        sCommand += ",J0092 =  " + Decimal.Parse(J0092.Text).ToString
        sCommand += ",J0093 =  " + Decimal.Parse(J0093.Text).ToString
        sCommand += ",J0095 =  " + Decimal.Parse(J0095.Text).ToString
        sCommand += ",J0096 =  " + Decimal.Parse(J0096.Text).ToString
        sCommand += ",J0098 =  " + Decimal.Parse(J0098.Text).ToString
        sCommand += ",J0099 =  " + Decimal.Parse(J0099.Text).ToString
        sCommand += ",J0101 =  " + Decimal.Parse(J0101.Text).ToString
        sCommand += ",J0102 =  " + Decimal.Parse(J0102.Text).ToString
        sCommand += ",J0103 =  " + Decimal.Parse(J0103.Text).ToString
        sCommand += ",J0105 =  " + Decimal.Parse(J0105.Text).ToString
        sCommand += ",J0106 =  " + Decimal.Parse(J0106.Text).ToString
        sCommand += ",J0108 =  " + Decimal.Parse(J0108.Text).ToString
        sCommand += ",J0109 =  " + Decimal.Parse(J0109.Text).ToString
        sCommand += ",J0111 =  " + Decimal.Parse(J0111.Text).ToString
        sCommand += ",J0112 =  " + Decimal.Parse(J0112.Text).ToString
        sCommand += ",J0113 =  " + Decimal.Parse(J0113.Text).ToString
        sCommand += ",J0115 =  " + Decimal.Parse(J0115.Text).ToString
        sCommand += ",J0116 =  " + Decimal.Parse(J0116.Text).ToString
        sCommand += ",J0118 =  " + Decimal.Parse(J0118.Text).ToString
        sCommand += ",J0119 =  " + Decimal.Parse(J0119.Text).ToString
        sCommand += ",J0121 =  " + Decimal.Parse(J0121.Text).ToString
        sCommand += ",J0122 =  " + Decimal.Parse(J0122.Text).ToString
        sCommand += ",J0123 =  " + Decimal.Parse(J0123.Text).ToString
        sCommand += ",J0131 =  " + Decimal.Parse(J0131.Text).ToString
        sCommand += ",J0132 =  " + Decimal.Parse(J0132.Text).ToString
        sCommand += ",J0133 =  " + Decimal.Parse(J0133.Text).ToString
        sCommand += ",J0135 =  " + Decimal.Parse(J0135.Text).ToString
        sCommand += ",J0136 =  " + Decimal.Parse(J0136.Text).ToString
        sCommand += ",J0137 =  " + Decimal.Parse(J0137.Text).ToString
        sCommand += ",J0138 =  " + Decimal.Parse(J0138.Text).ToString
        sCommand += ",J0139 =  " + Decimal.Parse(J0139.Text).ToString
        sCommand += ",J0141 =  " + Decimal.Parse(J0141.Text).ToString
        sCommand += ",J0142 =  " + Decimal.Parse(J0142.Text).ToString
        sCommand += ",J0143 =  " + Decimal.Parse(J0143.Text).ToString
        sCommand += ",J0145 =  " + Decimal.Parse(J0145.Text).ToString
        sCommand += ",J0146 =  " + Decimal.Parse(J0146.Text).ToString
        sCommand += ",J0147 =  " + Decimal.Parse(J0147.Text).ToString
        sCommand += ",J0148 =  " + Decimal.Parse(J0148.Text).ToString
        sCommand += ",J0149 =  " + Decimal.Parse(J0149.Text).ToString
        sCommand += ",J0151 =  " + Decimal.Parse(J0151.Text).ToString
        sCommand += ",J0152 =  " + Decimal.Parse(J0152.Text).ToString
        sCommand += ",J0161 =  " + Decimal.Parse(J0161.Text).ToString
        sCommand += ",J0162 =  " + Decimal.Parse(J0162.Text).ToString
        sCommand += ",J0163 =  " + Decimal.Parse(J0163.Text).ToString
        sCommand += ",J0165 =  " + Decimal.Parse(J0165.Text).ToString
        sCommand += ",J0166 =  " + Decimal.Parse(J0166.Text).ToString
        sCommand += ",J0167 =  " + Decimal.Parse(J0167.Text).ToString
        sCommand += ",J0168 =  " + Decimal.Parse(J0168.Text).ToString
        sCommand += ",J0169 =  " + Decimal.Parse(J0169.Text).ToString
        sCommand += ",J0171 =  " + Decimal.Parse(J0171.Text).ToString
        sCommand += ",J0172 =  " + Decimal.Parse(J0172.Text).ToString
        sCommand += ",J0173 =  " + Decimal.Parse(J0173.Text).ToString
        sCommand += ",J0175 =  " + Decimal.Parse(J0175.Text).ToString
        sCommand += ",J0176 =  " + Decimal.Parse(J0176.Text).ToString
        sCommand += ",J0177 =  " + Decimal.Parse(J0177.Text).ToString
        sCommand += ",J0178 =  " + Decimal.Parse(J0178.Text).ToString
        sCommand += ",J0179 =  " + Decimal.Parse(J0179.Text).ToString
        sCommand += ",J0181 =  " + Decimal.Parse(J0181.Text).ToString
        sCommand += ",J0182 =  " + Decimal.Parse(J0182.Text).ToString
        sCommand += ",J0191 =  " + Decimal.Parse(J0191.Text).ToString
        sCommand += ",J0192 =  " + Decimal.Parse(J0192.Text).ToString
        sCommand += ",J0193 =  " + Decimal.Parse(J0193.Text).ToString
        ' UPDCHK receives gupdchk(0) as a quoted string with each single quote doubled. For
        ' example, ab'c is written as 'ab''c'.
        sCommand += ",UPDCHK = '" + Replace(gupdchk(0), "'", "''") + "'"

        '/* ｷｰ */
        sCommand += "  where NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sCommand += " and  TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        sCommand += "  and  HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        sCommand += " and  HCD between 001 and 887"
        '排他チェック
        sCommand += " AND UPDCHK = '" + Replace(gupdchk(1), "'", "''") + "';"
        ' Only the text is built here; no connection is opened. Executing the statement and
        ' checking how many rows it changed are up to the caller.
        Return sCommand

    End Function

    '************************************************************************************************
    '　機能　　：ボタンクリックイベント（チェック）
    '************************************************************************************************
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        ' The Boolean result is discarded. The marks, the focus and the error-list window are the
        ' only visible outcome of a check.
        Call Data_Check()
    End Sub

    '************************************************************************************************
    '　機能　　：ボタンクリックイベント（登録）
    '　備考　　：Data_Update・ClsKousin.J07041更・Data_Set を1つのトランザクションで行う
    '************************************************************************************************
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        ' The method name comes from reflection, so the log entry and the message box in the Catch
        ' name this handler without a literal.
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim CurFrm As New OdbcDbIf
        ' Three-slot copy of gupdchk. It is filled only after Gamen_Check succeeds, so the Catch
        ' can put the concurrency values back after a rollback.
        Dim Bupdchk(2) As String
        Bupdchk(0) = String.Empty
        Bupdchk(1) = String.Empty
        Bupdchk(2) = String.Empty

        ' When Gamen_Check returns False, the handler stops before connecting. No transaction is
        ' begun and gupdchk is not copied.
        If Gamen_Check() = False Then Exit Sub
        Bupdchk(0) = gupdchk(0)
        Bupdchk(1) = gupdchk(1)
        Bupdchk(2) = gupdchk(2)

        Try
            ' Connect is inside the Try, so a failed connection also reaches the Catch, which
            ' restores gupdchk and calls RollbackTransaction.
            CurFrm.Connect("kokuho", "kokuho", "kokuho", -1)
            CurFrm.BeginTransaction()

            ' All three writes share CurFrm and its open transaction: Data_Update first, then
            ' ClsKousin built on the same connection, then Data_Set. An exception in any of them
            ' skips CommitTransaction and rolls back all three.
            Data_Update(CurFrm)

            Dim kousin As New ClsKousin(CurFrm)
            ' The three keys are set on kousin before J07041更(0) is called, because that call
            ' receives no keys as arguments.
            kousin.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            kousin.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            kousin.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            kousin.J07041更(0)

            Data_Set(CurFrm)

            ' Commit comes before the UI changes, so OnClientClick is cleared only after the data
            ' is stored. 戻るボタン_Click reads that empty value as "registered". OnClientClick is kept
            ' in view state across postbacks, so the state lasts until the page is left.
            CurFrm.CommitTransaction()
            戻るボタン.OnClientClick = ""

            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()
        Catch ex As Exception
            '排他情報を元に戻す
            gupdchk(0) = String.Empty
            ' gupdchk(0) is emptied on the line above rather than restored from Bupdchk(0), while
            ' slots 1 and 2 get their pre-click values back. The array is then written to
            ' Session("UpdChk").
            gupdchk(1) = Bupdchk(1)
            gupdchk(2) = Bupdchk(2)
            Session("UpdChk") = gupdchk
            CurFrm.RollbackTransaction()
            ' Client address, browser name plus version, user id, screen name, method name,
            ' exception source and message fill cm.ErrorLogMessageFormat in that order.
            Dim wIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim wBrow As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, wIP, wBrow, guserid, "J07041画", MethodName, ex.Source, ex.Message))
            JMsgBox(MethodName, ex.Message)
        Finally
            ' Runs on success and failure alike, after either the commit or the rollback.
            CurFrm.Disconnect()
        End Try

    End Sub

    '************************************************************************************************
    '　機能　　：ボタンクリックイベント（仕様）
    '************************************************************************************************
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        ' gﾈﾝﾄﾞ is formatted with "yyyy", so the path is PDF/J070401_ followed by the four-digit
        ' year and .pdf, opened in a window named 計算式表示.
        Call Window_Open("PDF/J070401_" & gﾈﾝﾄﾞ.ToString("yyyy") & ".pdf", "計算式表示")
    End Sub

    '************************************************************************************************
    '　機能　　：ボタンクリックイベント（戻る)
    '　備考　　：登録済みなら状況を更新してログ、未登録なら実績有無表が 0 のとき JISY0814 の行を削除
    '************************************************************************************************
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' A locked screen (gLock = 1) leaves at once, without logging or deleting.
        ' Response.Redirect ends the response by default, so nothing after this block runs for it.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("JMENU1.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If

        ' An empty OnClientClick means a commit succeeded in 登録ボタン_Click. Any other value means
        ' nothing was registered, and the else branch may remove the row.
        If 戻るボタン.OnClientClick = "" Then
            '場所ｸﾘｱ
            Dim jan As New ClsJan
            ' The fourth argument is 1 when HCD is 299 or lower and 0 otherwise. For example, HCD
            ' 150 gives 1 and HCD 300 gives 0. The literals 0, 1 and 887 are passed unchanged.
            jan.JS画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, If(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299, 1, 0), 0, 1, 887)
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－４（１）", "")
        Else
            Dim OdbcDb As New OdbcDbIf
            Dim sql As String
            ' Unlike the select and the update, this delete has no 001 to 887 range on HCD. It
            ' matches by year, TCD and HCD alone.
            sql = "Delete From JISY0814 " & _
                  "Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            ' The row is deleted only when cm.Refer2 returns 0 for FLG50 of 実績有無表 under the same
            ' three keys. Any other value keeps the row, and the cancel log line below is written
            ' either way.
            If cm.Refer2("実績有無表", "FLG50", "NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "") = 0 Then
                ' Connect is outside the Try, so a failed connection skips Disconnect and Dispose.
                ' Once connected, both run even when the delete throws.
                OdbcDb.Connect("kokuho", "kokuho", "kokuho", -1)
                Try
                    OdbcDb.ExecuteSql5(sql, -1)
                Finally
                    OdbcDb.Disconnect()
                    OdbcDb.Dispose()
                End Try
            End If
            cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "入力処理　様式７－４（１）（キャンセル）", "")
        End If

        ' Both branches end here. An empty gmenu sends the user to JMENU1.aspx; otherwise the user
        ' goes to the page stored in gmenu.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    '************************************************************************************************
    '　機能　　：ウィンドウオープン
    '************************************************************************************************
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Random.Next(99999) yields 0 to 99998, padded to five digits; for example, 42 becomes
        ' Key00042. A distinct key lets several windows be registered in one response, since a
        ' repeated type-and-key pair is registered only once.
        Dim key As Integer = New System.Random().Next(99999)
        ' pName and pTitle are placed inside single-quoted JavaScript strings as given. The second
        ' argument is the window name, so a later open with the same title reuses that window. The
        ' size is fixed at 900 by 750, with scroll bars and resizing allowed.
        ClientScript.RegisterStartupScript(Me.GetType(), "Key" + key.ToString("00000"), "<script type='text/javascript'>window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")
    End Sub

    '************************************************************************************************
    '　機能　　：単一メッセージボックス表示
    '************************************************************************************************
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF, single quotes and double quotes are removed so the text cannot end the alert's
        ' quoted string or split it across lines; for example, "can't" shows as "cant". pMsg1 is
        ' inserted without this treatment.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' The fixed key "Mess1" means only the first message registered during one request reaches
        ' the browser, because later calls with the same key are ignored. The "\n" is emitted as
        ' backslash-n, which JavaScript turns into a line break between the two parts.
        ClientScript.RegisterClientScriptBlock(Me.GetType(), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub

End Class
