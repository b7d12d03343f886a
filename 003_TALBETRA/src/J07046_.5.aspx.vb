' Runs the server-side checks for the current record on this page and shows the results as markers
' next to the input fields. Data_Check hands the five page-level key values to a ClsCheck object
' and clears every marker label. It then empties the error tables, runs J07046CHK and writes
' HJERR. It queries HJERR once per error code to set "CHK" or "ERR" markers, focuses the first
' flagged field and opens the error print page. Sql_Select_Set builds the SELECT that reads one
' JISY0834 row for the same year and codes, with every column aliased under a tb1_ prefix.
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Public Class J07046画
    Inherits System.Web.UI.Page

#Region "データチェック関数"

    ''' <summary>
    ''' Returns True once the whole check sequence has finished, even when markers were set, and
    ''' False only if an exception was caught. The caller learns that the check ran, not whether the
    ''' data passed. Results reach the user through the marker labels, the focused control and the
    ''' print window.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim flg As Boolean = False
        Dim cCheck As New ClsCheck
        ' Open and the key assignments come before the Try. An exception here goes to the caller
        ' instead of JMsgBox, and the Finally that calls Close is not reached.
        cCheck.Open()

        ' The check object receives the same five key values the page uses (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ, gdiv) before any of its methods run, so its checks and
        ' table writes concern the record shown on this page.
        cCheck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        cCheck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        cCheck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        cCheck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        cCheck.gdiv = gdiv

        ' Holds the first input control flagged by a focus-eligible "△" code, in code order. Only
        ' the "If ... Is Nothing" guards assign it, so a later match never replaces an earlier
        ' one.
        Dim errNmControl As TextBox = Nothing

        ' Every marker is blanked first because the checks below only ever set markers to "CHK" or
        ' "ERR" and never clear them. Without this, marks from an earlier run would stay on fields
        ' that now pass.
        Try
            'エラーマークをクリアする

            J0001MK.Text = ""
            J0011MK.Text = ""
            J0012MK.Text = ""
            J0013MK.Text = ""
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
            J0141MK.Text = ""
            J0142MK.Text = ""
            J0143MK.Text = ""
            J0161MK.Text = ""
            J0162MK.Text = ""
            J0163MK.Text = ""
            J0171MK.Text = ""
            J0172MK.Text = ""
            J0173MK.Text = ""
            J0191MK.Text = ""
            J0192MK.Text = ""


            errNmControl = Nothing

            'エラー詳細情報テーブルのクリア
            cCheck.HJERR削()
            ' Both error tables are emptied before J07046CHK runs and before HJERR作 writes. The
            ' rows that Exist queries below are then produced by this run only.
            cCheck.HJERRW削()

            ' The check routine runs with argument 0. Its findings are read back only through
            ' HJERR, after HJERR作(80) has written the detail rows.
            cCheck.J07046CHK(0)

            'エラー詳細情報テーブルの書き込み
            cCheck.HJERR作(80)


            ' Each Exist call is True when HJERR holds a row whose ERRCD equals the given code and
            ' whose 正誤 is '△'. Such a match sets the field's marker to "CHK". The ten codes in
            ' this first group can also pick the focus target. Example: if EJ74629 and EJ74646
            ' both match, errNmControl becomes J0051, because that test runs first and the guard
            ' then blocks J0091.
            If cCheck.Exist(1, "EJ74625", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0011MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0011
            End If
            If cCheck.Exist(1, "EJ74627", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0031
            End If
            If cCheck.Exist(1, "EJ74629", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0051
            End If
            If cCheck.Exist(1, "EJ74644", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0071
            End If
            If cCheck.Exist(1, "EJ74646", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0091
            End If
            If cCheck.Exist(1, "EJ74648", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0111
            End If
            If cCheck.Exist(1, "EJ74655", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0131
            End If
            If cCheck.Exist(1, "EJ74656", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0141
            End If
            If cCheck.Exist(1, "EJ74657", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0161
            End If
            If cCheck.Exist(1, "EJ74658", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0171
            End If
            ' This group of '△' codes sets a "CHK" marker but never moves focus. A field flagged
            ' only by one of these gets a marker, and the cursor stays where it is.
            If cCheck.Exist(1, "EJ74620", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0013MK.Text = "CHK"
            End If
            If cCheck.Exist(1, "EJ74621", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0023MK.Text = "CHK"
            End If
            If cCheck.Exist(1, "EJ74622", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If
            If cCheck.Exist(1, "EJ74623", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If
            If cCheck.Exist(1, "EJ74624", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If
            If cCheck.Exist(1, "EJ74626", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
            End If
            If cCheck.Exist(1, "EJ74628", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
            End If
            If cCheck.Exist(1, "EJ74651", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0133MK.Text = "CHK"
            End If
            If cCheck.Exist(1, "EJ74652", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If
            If cCheck.Exist(1, "EJ74653", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If
            If cCheck.Exist(1, "EJ74654", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If
            If cCheck.Exist(1, "EJ74645", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0081MK.Text = "CHK"
            End If
            If cCheck.Exist(1, "EJ74647", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0101MK.Text = "CHK"
            End If
            ' Each of these codes marks two fields at once. Setting J0011MK again when EJ74625 has
            ' already marked it leaves the text unchanged. Focus goes to the second field (J0012
            ' here) only if none of the earlier focus-eligible codes matched.
            If cCheck.Exist(1, "EJ74667", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0012
            End If
            ' EJ74668 and, further down, EJ74670 mark their two fields but never assign
            ' errNmControl, so they do not affect focus.
            If cCheck.Exist(1, "EJ74668", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If
            If cCheck.Exist(1, "EJ74669", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0032
            End If
            If cCheck.Exist(1, "EJ74670", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If
            If cCheck.Exist(1, "EJ74671", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0052
            End If
            If cCheck.Exist(1, "EJ74677", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0132
            End If
            If cCheck.Exist(1, "EJ74678", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0142
            End If
            If cCheck.Exist(1, "EJ74679", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0162
            End If
            If cCheck.Exist(1, "EJ74680", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If errNmControl Is Nothing Then errNmControl = J0172
            End If
            ' The '×' group runs after every '△' test, so "ERR" overwrites "CHK" on any marker
            ' both groups touch. Example: with EJ74626 ('△') and EJ74602 ('×') both present,
            ' J0021MK first becomes "CHK" and ends as "ERR". None of the '×' codes assigns
            ' errNmControl.
            If cCheck.Exist(1, "EJ74601", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0001MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74602", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0021MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74603", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0022MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74604", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0023MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74606", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0025MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74607", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74608", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0027MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74609", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74610", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74611", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0041MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74612", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0042MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74613", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0043MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74615", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74616", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74617", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74618", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74619", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If
            ' J0081MK and J0101MK can already hold "CHK" from EJ74645 and EJ74647. A '×' match
            ' here replaces that with "ERR".
            If cCheck.Exist(1, "EJ74630", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0081MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74631", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0082MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74632", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74633", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74634", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74635", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74636", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74637", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0101MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74638", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74639", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74640", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74641", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74642", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74643", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If
            ' J0191MK and J0192MK are set only by '×' codes. No '△' code in this method touches
            ' them.
            If cCheck.Exist(1, "EJ74649", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0191MK.Text = "ERR"
            End If
            If cCheck.Exist(1, "EJ74650", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If

            ' Focus moves only when at least one focus-eligible '△' code matched. If only '×'
            ' codes or non-focus '△' codes matched, no Focus call is made.
            If errNmControl IsNot Nothing Then
                errNmControl.Focus()
            End If

            ' The flag is set on pm, and pm is stored in session state under "Param", before
            ' Window_Open is called. The same pm object is stored whether or not any marker was
            ' set.
            pm.gikbn1 = 2

            Session("Param") = pm
            ' The error print window opens on every run that gets this far, including runs where
            ' no marker was set.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")

            ' Reaching this line means every step above finished without an exception, so the
            ' method reports success whatever the markers show.
            flg = True
            ' Exit Try jumps past the Catch, but the Finally block still runs, so cCheck is closed
            ' before the return.
            Exit Try

        Catch ex As Exception
            ' The exception message is shown through JMsgBox with the method name. flg stays
            ' False, and any markers already set before the failure remain on the page.
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            ' This runs after success and after a caught exception alike, so the check object is
            ' closed once the Try has been entered.
            cCheck.Close()
        End Try
        Return flg
    End Function
#End Region

#Region "SELECT文"
    ''' <summary>
    ''' Builds the SQL text and does not run it. It reads one table, JISY0834, aliased tb1, and
    ''' filters on the page's year and the two codes. The resulting string ends in a semicolon.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim sql_str As String = ""
        sql_str = "select "
        ' Each column is renamed with a tb1_ prefix (for example J0011 becomes tb1_J0011), so code
        ' that reads the result must use the prefixed names. Besides the key columns and UPDCHK,
        ' the list contains only J-numbered columns.
        sql_str = sql_str & " tb1.NENDO as tb1_NENDO"
        sql_str = sql_str & ",tb1.TCD as tb1_TCD"
        sql_str = sql_str & ",tb1.HCD as tb1_HCD"
        sql_str = sql_str & ",tb1.J0011 as tb1_J0011"
        sql_str = sql_str & ",tb1.J0012 as tb1_J0012"
        sql_str = sql_str & ",tb1.J0015 as tb1_J0015"
        sql_str = sql_str & ",tb1.J0016 as tb1_J0016"
        sql_str = sql_str & ",tb1.J0017 as tb1_J0017"
        sql_str = sql_str & ",tb1.J0031 as tb1_J0031"
        sql_str = sql_str & ",tb1.J0032 as tb1_J0032"
        sql_str = sql_str & ",tb1.J0035 as tb1_J0035"
        sql_str = sql_str & ",tb1.J0036 as tb1_J0036"
        sql_str = sql_str & ",tb1.J0037 as tb1_J0037"
        sql_str = sql_str & ",tb1.J0051 as tb1_J0051"
        sql_str = sql_str & ",tb1.J0052 as tb1_J0052"
        sql_str = sql_str & ",tb1.J0055 as tb1_J0055"
        sql_str = sql_str & ",tb1.J0056 as tb1_J0056"
        sql_str = sql_str & ",tb1.J0057 as tb1_J0057"
        sql_str = sql_str & ",tb1.J0071 as tb1_J0071"
        sql_str = sql_str & ",tb1.J0072 as tb1_J0072"
        sql_str = sql_str & ",tb1.J0075 as tb1_J0075"
        sql_str = sql_str & ",tb1.J0076 as tb1_J0076"
        sql_str = sql_str & ",tb1.J0091 as tb1_J0091"
        sql_str = sql_str & ",tb1.J0092 as tb1_J0092"
        sql_str = sql_str & ",tb1.J0095 as tb1_J0095"
        sql_str = sql_str & ",tb1.J0096 as tb1_J0096"
        sql_str = sql_str & ",tb1.J0111 as tb1_J0111"
        sql_str = sql_str & ",tb1.J0112 as tb1_J0112"
        sql_str = sql_str & ",tb1.J0115 as tb1_J0115"
        sql_str = sql_str & ",tb1.J0116 as tb1_J0116"
        sql_str = sql_str & ",tb1.J0131 as tb1_J0131"
        sql_str = sql_str & ",tb1.J0132 as tb1_J0132"
        sql_str = sql_str & ",tb1.J0135 as tb1_J0135"
        sql_str = sql_str & ",tb1.J0136 as tb1_J0136"
        sql_str = sql_str & ",tb1.J0137 as tb1_J0137"
        sql_str = sql_str & ",tb1.J0141 as tb1_J0141"
        sql_str = sql_str & ",tb1.J0142 as tb1_J0142"
        sql_str = sql_str & ",tb1.J0145 as tb1_J0145"
        sql_str = sql_str & ",tb1.J0146 as tb1_J0146"
        sql_str = sql_str & ",tb1.J0147 as tb1_J0147"
        sql_str = sql_str & ",tb1.J0161 as tb1_J0161"
        sql_str = sql_str & ",tb1.J0162 as tb1_J0162"
        sql_str = sql_str & ",tb1.J0165 as tb1_J0165"
        sql_str = sql_str & ",tb1.J0166 as tb1_J0166"
        sql_str = sql_str & ",tb1.J0167 as tb1_J0167"
        sql_str = sql_str & ",tb1.J0171 as tb1_J0171"
        sql_str = sql_str & ",tb1.J0172 as tb1_J0172"
        sql_str = sql_str & ",tb1.J0175 as tb1_J0175"
        sql_str = sql_str & ",tb1.J0176 as tb1_J0176"
        sql_str = sql_str & ",tb1.J0177 as tb1_J0177"
        sql_str = sql_str & ",tb1.J0001 as tb1_J0001"
        sql_str = sql_str & ",tb1.J0013 as tb1_J0013"
        sql_str = sql_str & ",tb1.J0018 as tb1_J0018"
        sql_str = sql_str & ",tb1.J0019 as tb1_J0019"
        sql_str = sql_str & ",tb1.J0021 as tb1_J0021"
        sql_str = sql_str & ",tb1.J0022 as tb1_J0022"
        sql_str = sql_str & ",tb1.J0023 as tb1_J0023"
        sql_str = sql_str & ",tb1.J0025 as tb1_J0025"
        sql_str = sql_str & ",tb1.J0026 as tb1_J0026"
        sql_str = sql_str & ",tb1.J0027 as tb1_J0027"
        sql_str = sql_str & ",tb1.J0028 as tb1_J0028"
        sql_str = sql_str & ",tb1.J0029 as tb1_J0029"
        sql_str = sql_str & ",tb1.J0033 as tb1_J0033"
        sql_str = sql_str & ",tb1.J0038 as tb1_J0038"
        sql_str = sql_str & ",tb1.J0039 as tb1_J0039"
        sql_str = sql_str & ",tb1.J0041 as tb1_J0041"
        sql_str = sql_str & ",tb1.J0042 as tb1_J0042"
        sql_str = sql_str & ",tb1.J0043 as tb1_J0043"
        sql_str = sql_str & ",tb1.J0045 as tb1_J0045"
        sql_str = sql_str & ",tb1.J0046 as tb1_J0046"
        sql_str = sql_str & ",tb1.J0047 as tb1_J0047"
        sql_str = sql_str & ",tb1.J0048 as tb1_J0048"
        sql_str = sql_str & ",tb1.J0049 as tb1_J0049"
        sql_str = sql_str & ",tb1.J0053 as tb1_J0053"
        sql_str = sql_str & ",tb1.J0058 as tb1_J0058"
        sql_str = sql_str & ",tb1.J0059 as tb1_J0059"
        sql_str = sql_str & ",tb1.J0061 as tb1_J0061"
        sql_str = sql_str & ",tb1.J0062 as tb1_J0062"
        sql_str = sql_str & ",tb1.J0073 as tb1_J0073"
        sql_str = sql_str & ",tb1.J0078 as tb1_J0078"
        sql_str = sql_str & ",tb1.J0079 as tb1_J0079"
        sql_str = sql_str & ",tb1.J0081 as tb1_J0081"
        sql_str = sql_str & ",tb1.J0082 as tb1_J0082"
        sql_str = sql_str & ",tb1.J0083 as tb1_J0083"
        sql_str = sql_str & ",tb1.J0085 as tb1_J0085"
        sql_str = sql_str & ",tb1.J0086 as tb1_J0086"
        sql_str = sql_str & ",tb1.J0088 as tb1_J0088"
        sql_str = sql_str & ",tb1.J0089 as tb1_J0089"
        sql_str = sql_str & ",tb1.J0093 as tb1_J0093"
        sql_str = sql_str & ",tb1.J0098 as tb1_J0098"
        sql_str = sql_str & ",tb1.J0099 as tb1_J0099"
        sql_str = sql_str & ",tb1.J0101 as tb1_J0101"
        sql_str = sql_str & ",tb1.J0102 as tb1_J0102"
        sql_str = sql_str & ",tb1.J0103 as tb1_J0103"
        sql_str = sql_str & ",tb1.J0105 as tb1_J0105"
        sql_str = sql_str & ",tb1.J0106 as tb1_J0106"
        sql_str = sql_str & ",tb1.J0108 as tb1_J0108"
        sql_str = sql_str & ",tb1.J0109 as tb1_J0109"
        sql_str = sql_str & ",tb1.J0113 as tb1_J0113"
        sql_str = sql_str & ",tb1.J0118 as tb1_J0118"
        sql_str = sql_str & ",tb1.J0119 as tb1_J0119"
        sql_str = sql_str & ",tb1.J0121 as tb1_J0121"
        sql_str = sql_str & ",tb1.J0122 as tb1_J0122"
        sql_str = sql_str & ",tb1.J0133 as tb1_J0133"
        sql_str = sql_str & ",tb1.J0138 as tb1_J0138"
        sql_str = sql_str & ",tb1.J0139 as tb1_J0139"
        sql_str = sql_str & ",tb1.J0143 as tb1_J0143"
        sql_str = sql_str & ",tb1.J0148 as tb1_J0148"
        sql_str = sql_str & ",tb1.J0149 as tb1_J0149"
        sql_str = sql_str & ",tb1.J0151 as tb1_J0151"
        sql_str = sql_str & ",tb1.J0152 as tb1_J0152"
        sql_str = sql_str & ",tb1.J0163 as tb1_J0163"
        sql_str = sql_str & ",tb1.J0168 as tb1_J0168"
        sql_str = sql_str & ",tb1.J0169 as tb1_J0169"
        sql_str = sql_str & ",tb1.J0173 as tb1_J0173"
        sql_str = sql_str & ",tb1.J0178 as tb1_J0178"
        sql_str = sql_str & ",tb1.J0179 as tb1_J0179"
        sql_str = sql_str & ",tb1.J0181 as tb1_J0181"
        sql_str = sql_str & ",tb1.J0182 as tb1_J0182"
        sql_str = sql_str & ",tb1.J0191 as tb1_J0191"
        sql_str = sql_str & ",tb1.J0192 as tb1_J0192"
        sql_str = sql_str & ",tb1.J0193 as tb1_J0193"
        ' UPDCHK is selected with the data columns. Nothing in this method uses it; it is returned
        ' to the caller with the rest of the row.
        sql_str = sql_str & ",tb1.UPDCHK as tb1_UPDCHK"
        sql_str = sql_str & " from JISY0834 as tb1"
        ' The year is the only string-quoted value. CStr converts it, and each single quote is
        ' doubled, so a value such as a'b becomes 'a''b' and the literal stays closed.
        sql_str = sql_str & "  where tb1.NENDO = " & " '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' "
        ' TCD and HCD are inserted through ToString with no quotes and no escaping, so the SQL
        ' compares them as bare literals. The space before "and" in each piece keeps the clauses
        ' from running together.
        sql_str = sql_str & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " "
        sql_str = sql_str & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ""

        ' This range test is ANDed with the HCD equality above, so a row is returned only when the
        ' page's code is also in the range. Example: if gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 350, both conditions must
        ' hold and nothing is selected. The literal 001 is read as the number 1.
        sql_str = sql_str & " and  tb1.HCD between 001 and 299"

        ' The statement is terminated with a semicolon before it is returned.
        sql_str = sql_str & ";"
        Return sql_str

    End Function

#End Region

End Class
