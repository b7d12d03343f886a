' Runs this page's server-side data check against stored error records, marks the screen's
' markers, moves focus and opens an error print window, and also builds a SELECT statement for one
' row set. Data_Check copies the page's key values onto a ClsCheck object, clears every marker,
' and runs that object's error-work calls in a fixed order. It then tests error codes one by one:
' a '△' match writes "CHK" and a '×' match writes "ERR" onto one or more markers. The first
' matching test that names a control decides where focus goes. Sql_Select_Set only returns SQL
' text for table JISY0812 filtered by the same year and number values; it does not run it.
Imports System
Imports System.Web.UI.WebControls

Partial Public Class J07021画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns False when an exception is caught and True when the whole sequence finishes. The
    ''' True result does not depend on how many markers were set, so callers cannot use it to tell a
    ''' clean run from one with errors.
    ''' </summary>
    Private Function Data_Check() As Boolean

        ' False stays the result on the Catch path, because only the normal path reaches the later
        ' assignment of True.
        Data_Check = False

        ' The checker is opened here and closed only in the Finally block, so every exit from the
        ' Try, normal or failed, releases it.
        Dim ClsChk As New ClsCheck
        ClsChk.Open()

        ' The five key values are copied onto the checker before any of its error-work calls run,
        ' so those calls and every Exist test work with this page's current values.
        ClsChk.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ClsChk.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ClsChk.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        ClsChk.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        ClsChk.gdiv = gdiv

        ' Holds the first control chosen for focus. Each later assignment is guarded by Is
        ' Nothing, so the earliest matching test in the sequence below wins and later matches
        ' never move it.
        Dim FocusCtl As TextBox = Nothing

        Try
            ' Every marker that any test below can set is cleared first, so a marker left from an
            ' earlier postback cannot survive a run where its code no longer matches. Some cleared
            ' markers, such as J0073MK, are never set below.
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

            FocusCtl = Nothing

            'ｴﾗｰ情報ﾜｰｸ削除

            ClsChk.HJERR削()
            ClsChk.HJERRW削()

            ClsChk.J07021CHK(0)

            ClsChk.HJERR作(80)

            ' Each Exist call is given an error code, the name HJERR, the column ERRCD and a
            ' filter on 正誤. In this first '△' group, a match writes "CHK" on a first-column marker
            ' and offers focus in the order J0011, J0031, J0051, J0071, J0091, J0111, J0131,
            ' J0141, J0161, J0171. For example, if both EJ72127 and EJ72155 match, focus goes to
            ' J0031, because it is tested first.
            If ClsChk.Exist(1, "EJ72125", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0011MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0011
                End If
            End If
            If ClsChk.Exist(1, "EJ72127", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0031
                End If
            End If
            If ClsChk.Exist(1, "EJ72129", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0051
                End If
            End If

            If ClsChk.Exist(1, "EJ72144", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0071MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0071
                End If
            End If
            If ClsChk.Exist(1, "EJ72146", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0091MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0091
                End If
            End If
            If ClsChk.Exist(1, "EJ72148", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0111MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0111
                End If
            End If
            If ClsChk.Exist(1, "EJ72155", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0131
                End If
            End If
            If ClsChk.Exist(1, "EJ72156", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0141
                End If
            End If
            If ClsChk.Exist(1, "EJ72157", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0161
                End If
            End If
            If ClsChk.Exist(1, "EJ72158", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0171
                End If
            End If
            ' This '△' group only writes "CHK" and never proposes a focus target, so these codes
            ' alone leave the cursor where it was.
            If ClsChk.Exist(1, "EJ72120", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0013MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ72121", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0023MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ72122", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0033MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ72123", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0043MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ72124", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0053MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ72126", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
            End If

            If ClsChk.Exist(1, "EJ72128", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ72151", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0133MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ72152", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0143MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ72153", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0163MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ72154", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0173MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ72145", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0081MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ72147", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0101MK.Text = "CHK"
            End If

            ' These '△' codes mark two adjacent markers. Focus is offered to the second field only
            ' if nothing above claimed it, so with both EJ72125 and EJ72167 present, focus stays
            ' on J0011. EJ72168 and EJ72170 mark their pair without offering focus.
            If ClsChk.Exist(1, "EJ72167", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0012
                End If
            End If
            If ClsChk.Exist(1, "EJ72168", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ72169", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0032
                End If
            End If
            If ClsChk.Exist(1, "EJ72170", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If
            If ClsChk.Exist(1, "EJ72171", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0052
                End If
            End If
            If ClsChk.Exist(1, "EJ72177", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0132
                End If
            End If
            If ClsChk.Exist(1, "EJ72178", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0142
                End If
            End If
            If ClsChk.Exist(1, "EJ72179", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0162
                End If
            End If
            If ClsChk.Exist(1, "EJ72180", "HJERR", "ERRCD", "正誤 = '△' ") Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0172
                End If
            End If

            ' The '×' tests run after all '△' tests, so "ERR" overwrites "CHK" on a shared marker.
            ' For example, EJ72126 sets J0021MK to "CHK", then EJ72102 sets it to "ERR", and "ERR"
            ' is what shows. Focus offers here only apply if no '△' test already chose a control.
            If ClsChk.Exist(1, "EJ72101", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0001MK.Text = "ERR"
            End If
            ' EJ72159 and EJ72160 write "ERR" on the same seven markers and offer the same J0012
            ' focus, so either one alone, or both, gives the same screen.
            If ClsChk.Exist(1, "EJ72159", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0012MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0172MK.Text = "ERR"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0012
                End If
            End If
            If ClsChk.Exist(1, "EJ72160", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0012MK.Text = "ERR"
                J0022MK.Text = "ERR"
                J0032MK.Text = "ERR"
                J0042MK.Text = "ERR"
                J0052MK.Text = "ERR"
                J0162MK.Text = "ERR"
                J0172MK.Text = "ERR"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0012
                End If
            End If
            ' EJ72161 and EJ72162 likewise share one outcome: "ERR" on the nine markers ending in
            ' 7, with focus offered to J0017.
            If ClsChk.Exist(1, "EJ72161", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0017MK.Text = "ERR"
                J0027MK.Text = "ERR"
                J0037MK.Text = "ERR"
                J0047MK.Text = "ERR"
                J0057MK.Text = "ERR"
                J0137MK.Text = "ERR"
                J0147MK.Text = "ERR"
                J0167MK.Text = "ERR"
                J0177MK.Text = "ERR"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0017
                End If
            End If
            If ClsChk.Exist(1, "EJ72162", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0017MK.Text = "ERR"
                J0027MK.Text = "ERR"
                J0037MK.Text = "ERR"
                J0047MK.Text = "ERR"
                J0057MK.Text = "ERR"
                J0137MK.Text = "ERR"
                J0147MK.Text = "ERR"
                J0167MK.Text = "ERR"
                J0177MK.Text = "ERR"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0017
                End If
            End If
            ' EJ72163 and EJ72164 share one outcome over the five markers J0072 through J0112 in
            ' steps of 10, with focus offered to J0072.
            If ClsChk.Exist(1, "EJ72163", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0072MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0092MK.Text = "ERR"
                J0102MK.Text = "ERR"
                J0112MK.Text = "ERR"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0072
                End If
            End If
            If ClsChk.Exist(1, "EJ72164", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0072MK.Text = "ERR"
                J0082MK.Text = "ERR"
                J0092MK.Text = "ERR"
                J0102MK.Text = "ERR"
                J0112MK.Text = "ERR"

                If FocusCtl Is Nothing Then
                    FocusCtl = J0072
                End If
            End If
            ' EJ72165 and EJ72166 each mark J0132MK and J0142MK and offer focus to J0132.
            If ClsChk.Exist(1, "EJ72165", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0132MK.Text = "ERR"
                J0142MK.Text = "ERR"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0132
                End If
            End If
            If ClsChk.Exist(1, "EJ72166", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0132MK.Text = "ERR"
                J0142MK.Text = "ERR"
                If FocusCtl Is Nothing Then
                    FocusCtl = J0132
                End If
            End If

            ' From here to the end, each '×' test writes "ERR" on exactly one marker and offers no
            ' focus. A run where only these codes match leaves FocusCtl as the earlier tests set
            ' it, possibly Nothing.
            If ClsChk.Exist(1, "EJ72102", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0021MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72103", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0022MK.Text = "ERR"

            End If
            If ClsChk.Exist(1, "EJ72104", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0023MK.Text = "ERR"
            End If

            If ClsChk.Exist(1, "EJ72106", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0025MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72107", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0026MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72108", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0027MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72109", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0028MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72110", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0029MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72111", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0041MK.Text = "ERR"

            End If
            If ClsChk.Exist(1, "EJ72112", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0042MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72113", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0043MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72115", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0045MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72116", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0046MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72117", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0047MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72118", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0048MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72119", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0049MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72130", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0081MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72131", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0082MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72132", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0083MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72133", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0085MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72134", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0086MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72135", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0088MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72136", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0089MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72137", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0101MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72138", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0102MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72139", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0103MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72140", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0105MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72141", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0106MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72142", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0108MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72143", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0109MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72149", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0191MK.Text = "ERR"
            End If
            If ClsChk.Exist(1, "EJ72150", "HJERR", "ERRCD", "正誤 = '×' ") Then
                J0192MK.Text = "ERR"
            End If

            ' Focus is applied once, after all tests, so only the final choice reaches the page.
            ' When no test chose a control, focus is left alone.
            If FocusCtl IsNot Nothing Then
                FocusCtl.Focus()
            End If
            ' gikbn1 is set before pm is stored under "Param", so the session object already
            ' carries 2 when the print window is requested. The window is opened on every
            ' completed run, including one where no marker was set.
            pm.gikbn1 = 2
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' Exit Function is reached with True only after the marking, focus, session and print
            ' steps have all run without an exception.
            Data_Check = True
            Exit Function
        Catch ex As Exception
            ' Any exception from the checker or the page controls lands here. The method name and
            ' message are shown, and the function returns its initial False. Markers set before
            ' the failure stay on the page.
            JMsgBox("Data_Check", ex.Message)
            Exit Function
        Finally
            ' Runs on both the normal and the failing path, after either Exit Function, so the
            ' checker opened at the top is always closed.
            ClsChk.Close()
        End Try

    End Function
    ''' <summary>
    ''' Builds and returns SQL text only; it neither opens a connection nor runs the query. The
    ''' returned statement reads JISY0812 under the alias tb1.
    ''' </summary>
    Private Function Sql_Select_Set() As String

        Sql_Select_Set = ""

        Dim sql As String = ""

        ' Each column is given a tb1_-prefixed alias, so a result row exposes names such as
        ' tb1_J0011 rather than the bare column names.
        sql = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.J0011 as tb1_J0011"
        sql = sql & ",tb1.J0012 as tb1_J0012"
        sql = sql & ",tb1.J0015 as tb1_J0015"
        sql = sql & ",tb1.J0016 as tb1_J0016"
        sql = sql & ",tb1.J0017 as tb1_J0017"
        sql = sql & ",tb1.J0031 as tb1_J0031"
        sql = sql & ",tb1.J0032 as tb1_J0032"
        sql = sql & ",tb1.J0035 as tb1_J0035"
        sql = sql & ",tb1.J0036 as tb1_J0036"
        sql = sql & ",tb1.J0037 as tb1_J0037"
        sql = sql & ",tb1.J0051 as tb1_J0051"
        sql = sql & ",tb1.J0052 as tb1_J0052"
        sql = sql & ",tb1.J0055 as tb1_J0055"
        sql = sql & ",tb1.J0056 as tb1_J0056"
        sql = sql & ",tb1.J0057 as tb1_J0057"
        sql = sql & ",tb1.J0071 as tb1_J0071"
        sql = sql & ",tb1.J0072 as tb1_J0072"
        sql = sql & ",tb1.J0075 as tb1_J0075"
        sql = sql & ",tb1.J0076 as tb1_J0076"
        sql = sql & ",tb1.J0091 as tb1_J0091"
        sql = sql & ",tb1.J0092 as tb1_J0092"
        sql = sql & ",tb1.J0095 as tb1_J0095"
        sql = sql & ",tb1.J0096 as tb1_J0096"
        sql = sql & ",tb1.J0111 as tb1_J0111"
        sql = sql & ",tb1.J0112 as tb1_J0112"
        sql = sql & ",tb1.J0115 as tb1_J0115"
        sql = sql & ",tb1.J0116 as tb1_J0116"
        sql = sql & ",tb1.J0131 as tb1_J0131"
        sql = sql & ",tb1.J0132 as tb1_J0132"
        sql = sql & ",tb1.J0135 as tb1_J0135"
        sql = sql & ",tb1.J0136 as tb1_J0136"
        sql = sql & ",tb1.J0137 as tb1_J0137"
        sql = sql & ",tb1.J0141 as tb1_J0141"
        sql = sql & ",tb1.J0142 as tb1_J0142"
        sql = sql & ",tb1.J0145 as tb1_J0145"
        sql = sql & ",tb1.J0146 as tb1_J0146"
        sql = sql & ",tb1.J0147 as tb1_J0147"
        sql = sql & ",tb1.J0161 as tb1_J0161"
        sql = sql & ",tb1.J0162 as tb1_J0162"
        sql = sql & ",tb1.J0165 as tb1_J0165"
        sql = sql & ",tb1.J0166 as tb1_J0166"
        sql = sql & ",tb1.J0167 as tb1_J0167"
        sql = sql & ",tb1.J0171 as tb1_J0171"
        sql = sql & ",tb1.J0172 as tb1_J0172"
        sql = sql & ",tb1.J0175 as tb1_J0175"
        sql = sql & ",tb1.J0176 as tb1_J0176"
        sql = sql & ",tb1.J0177 as tb1_J0177"
        sql = sql & ",tb1.J0001 as tb1_J0001"
        sql = sql & ",tb1.J0013 as tb1_J0013"
        sql = sql & ",tb1.J0018 as tb1_J0018"
        sql = sql & ",tb1.J0019 as tb1_J0019"
        sql = sql & ",tb1.J0021 as tb1_J0021"
        sql = sql & ",tb1.J0022 as tb1_J0022"
        sql = sql & ",tb1.J0023 as tb1_J0023"
        sql = sql & ",tb1.J0025 as tb1_J0025"
        sql = sql & ",tb1.J0026 as tb1_J0026"
        sql = sql & ",tb1.J0027 as tb1_J0027"
        sql = sql & ",tb1.J0028 as tb1_J0028"
        sql = sql & ",tb1.J0029 as tb1_J0029"
        sql = sql & ",tb1.J0033 as tb1_J0033"
        sql = sql & ",tb1.J0038 as tb1_J0038"
        sql = sql & ",tb1.J0039 as tb1_J0039"
        sql = sql & ",tb1.J0041 as tb1_J0041"
        sql = sql & ",tb1.J0042 as tb1_J0042"
        sql = sql & ",tb1.J0043 as tb1_J0043"
        sql = sql & ",tb1.J0045 as tb1_J0045"
        sql = sql & ",tb1.J0046 as tb1_J0046"
        sql = sql & ",tb1.J0047 as tb1_J0047"
        sql = sql & ",tb1.J0048 as tb1_J0048"
        sql = sql & ",tb1.J0049 as tb1_J0049"
        sql = sql & ",tb1.J0053 as tb1_J0053"
        sql = sql & ",tb1.J0058 as tb1_J0058"
        sql = sql & ",tb1.J0059 as tb1_J0059"
        sql = sql & ",tb1.J0061 as tb1_J0061"
        sql = sql & ",tb1.J0062 as tb1_J0062"
        sql = sql & ",tb1.J0063 as tb1_J0063"
        sql = sql & ",tb1.J0073 as tb1_J0073"
        sql = sql & ",tb1.J0078 as tb1_J0078"
        sql = sql & ",tb1.J0079 as tb1_J0079"
        sql = sql & ",tb1.J0081 as tb1_J0081"
        sql = sql & ",tb1.J0082 as tb1_J0082"
        sql = sql & ",tb1.J0083 as tb1_J0083"
        sql = sql & ",tb1.J0085 as tb1_J0085"
        sql = sql & ",tb1.J0086 as tb1_J0086"
        sql = sql & ",tb1.J0088 as tb1_J0088"
        sql = sql & ",tb1.J0089 as tb1_J0089"
        sql = sql & ",tb1.J0093 as tb1_J0093"
        sql = sql & ",tb1.J0098 as tb1_J0098"
        sql = sql & ",tb1.J0099 as tb1_J0099"
        sql = sql & ",tb1.J0101 as tb1_J0101"
        sql = sql & ",tb1.J0102 as tb1_J0102"
        sql = sql & ",tb1.J0103 as tb1_J0103"
        sql = sql & ",tb1.J0105 as tb1_J0105"
        sql = sql & ",tb1.J0106 as tb1_J0106"
        sql = sql & ",tb1.J0108 as tb1_J0108"
        sql = sql & ",tb1.J0109 as tb1_J0109"
        sql = sql & ",tb1.J0113 as tb1_J0113"
        sql = sql & ",tb1.J0118 as tb1_J0118"
        sql = sql & ",tb1.J0119 as tb1_J0119"
        sql = sql & ",tb1.J0121 as tb1_J0121"
        sql = sql & ",tb1.J0122 as tb1_J0122"
        sql = sql & ",tb1.J0123 as tb1_J0123"
        sql = sql & ",tb1.J0133 as tb1_J0133"
        sql = sql & ",tb1.J0138 as tb1_J0138"
        sql = sql & ",tb1.J0139 as tb1_J0139"
        sql = sql & ",tb1.J0143 as tb1_J0143"
        sql = sql & ",tb1.J0148 as tb1_J0148"
        sql = sql & ",tb1.J0149 as tb1_J0149"
        sql = sql & ",tb1.J0151 as tb1_J0151"
        sql = sql & ",tb1.J0152 as tb1_J0152"
        sql = sql & ",tb1.J0163 as tb1_J0163"
        sql = sql & ",tb1.J0168 as tb1_J0168"
        sql = sql & ",tb1.J0169 as tb1_J0169"
        sql = sql & ",tb1.J0173 as tb1_J0173"
        sql = sql & ",tb1.J0178 as tb1_J0178"
        sql = sql & ",tb1.J0179 as tb1_J0179"
        sql = sql & ",tb1.J0181 as tb1_J0181"
        sql = sql & ",tb1.J0182 as tb1_J0182"
        sql = sql & ",tb1.J0191 as tb1_J0191"
        sql = sql & ",tb1.J0192 as tb1_J0192"
        sql = sql & ",tb1.J0193 as tb1_J0193"
        ' UPDCHK is selected along with the data columns and comes back as tb1_UPDCHK.
        sql = sql & ",tb1.UPDCHK as tb1_UPDCHK"
        sql = sql & " from JISY0812 as tb1"
        ' The year value is wrapped in single quotes, while TCD and HCD are inserted bare through
        ' ToString. For example, with gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5, the tail reads
        ' "and  tb1.TCD =  13  and  tb1.HCD =  5", so both are compared as numbers.
        sql = sql & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        sql = sql & " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sql = sql & " and  tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The literal 001 is the number 1, so HCD must lie from 1 to 887 inclusive. This works
        ' together with the equality above: a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 888 or 0 yields a statement that
        ' matches no rows.
        sql = sql & " and  tb1.HCD between 001 and 887"
        ' The statement ends with a semicolon and has no ORDER BY, so the row order is whatever
        ' the database returns.
        sql = sql & (";")

        ' Every call rebuilds the whole string from the current field values, so the result
        ' reflects gﾈﾝﾄﾞ and both numbers as they are at the moment of the call.
        Sql_Select_Set = sql
    End Function
End Class
