' Checks the entered data of this page and reads its key row. Data_Check copies the key values
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ and gdiv into a ClsCheck and clears every marker
' label. It then has ClsCheck run its check steps and asks HJERR which error codes exist, marking
' fields "CHK" for '△' rows and "ERR" for '×' rows and focusing the first flagged input. Finally
' it stores pm in the session and opens the error print page. Sql_Select_Set builds the select
' that reads one JISY0922 row for the same gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ keys.
Option Strict Off
Imports System.Web.UI.WebControls

Partial Public Class J07023画
    Inherits System.Web.UI.Page

#Region "Data_Check"

    ''' <summary>
    ''' Returns True once the whole sequence through opening the print window finishes without an
    ''' exception, so True means the check ran, not that the data passed. If an exception is thrown
    ''' inside the Try, the message goes to JMsgBox and False is returned.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Dim RtnFlg As Boolean = False
        ' Open is called before the Try, so an exception from Open itself is not handled by the
        ' Catch below and leaves this function directly. Once inside the Try, Finally always
        ' closes the checker.
        Dim myCheck As New ClsCheck
        myCheck.Open()

        ' The keys must be copied onto the checker before J07023CHK and HJERR作 run, because those
        ' calls run on the checker instance that holds them.
        myCheck.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        myCheck.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        myCheck.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        myCheck.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        myCheck.gdiv = gdiv

        ' エラー制御  2014/05/02 add start
        Dim focusObj As TextBox = Nothing   'フォーカスを移すコントロール
        ' エラー制御  2014/05/02 add end

        Try

            'チェック前作業
            J0001MK.Text = ""
            ' Every marker label is blanked first, so a label written on an earlier postback
            ' cannot remain on screen. The list includes each marker that the Exist checks below
            ' can set, so any marker left blank afterwards means no matching error row was found
            ' for it.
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
            ' エラー制御  2014/05/02 add start
            focusObj = Nothing
            ' エラー制御  2014/05/02 add end

            myCheck.HJERR削()
            ' The checker calls run in a fixed order: HJERR削, HJERRW削, the work set J07023CHK(0),
            ' then HJERR作(80). The Exist queries further down read HJERR, so they must come after
            ' this whole sequence.
            myCheck.HJERRW削()

            myCheck.J07023CHK(0)         'ワークセット

            ' From here on, each Exist(1, code, "HJERR", "ERRCD", filter) call is taken as True
            ' when HJERR holds a row with that ERRCD matching the 正誤 filter. The code then writes
            ' the marker for the related field.
            myCheck.HJERR作(80)         'エラーチェック開始

            'チェック後処理
            If (myCheck.Exist(1, "EJ72325", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0011MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0011 ' エラー制御  2014/05/02 add

            ' In this first group, a '△' match both marks the row's first field and offers it for
            ' focus. focusObj is set only while it is still Nothing, so the earliest matching
            ' statement in source order wins. For example, if EJ72327 and EJ72329 both exist,
            ' J0031 gets focus and J0051 only gets its "CHK" marker.
            If (myCheck.Exist(1, "EJ72327", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0031MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0031 ' エラー制御  2014/05/02 add

            If (myCheck.Exist(1, "EJ72329", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0051MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0051 ' エラー制御  2014/05/02 add

            If (myCheck.Exist(1, "EJ72344", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0071MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0071 ' エラー制御  2014/05/02 add

            If (myCheck.Exist(1, "EJ72346", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0091MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0091 ' エラー制御  2014/05/02 add

            If (myCheck.Exist(1, "EJ72348", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0111MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0111 ' エラー制御  2014/05/02 add

            If (myCheck.Exist(1, "EJ72355", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0131MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0131 ' エラー制御  2014/05/02 add

            If (myCheck.Exist(1, "EJ72356", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0141MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0141 ' エラー制御  2014/05/02 add

            If (myCheck.Exist(1, "EJ72357", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0161MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0161 ' エラー制御  2014/05/02 add

            If (myCheck.Exist(1, "EJ72358", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0171MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0171 ' エラー制御  2014/05/02 add


            ' These '△' checks only write a marker and never take focus, so an error found only
            ' here leaves the cursor where it was.
            If (myCheck.Exist(1, "EJ72320", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0013MK.Text = "CHK"

            If (myCheck.Exist(1, "EJ72321", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0023MK.Text = "CHK"

            If (myCheck.Exist(1, "EJ72322", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0033MK.Text = "CHK"

            If (myCheck.Exist(1, "EJ72323", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0043MK.Text = "CHK"

            If (myCheck.Exist(1, "EJ72324", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0053MK.Text = "CHK"

            If (myCheck.Exist(1, "EJ72326", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0021MK.Text = "CHK"

            If (myCheck.Exist(1, "EJ72328", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0041MK.Text = "CHK"

            If (myCheck.Exist(1, "EJ72351", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0133MK.Text = "CHK"

            If (myCheck.Exist(1, "EJ72352", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0143MK.Text = "CHK"

            If (myCheck.Exist(1, "EJ72353", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0163MK.Text = "CHK"

            If (myCheck.Exist(1, "EJ72354", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0173MK.Text = "CHK"

            If (myCheck.Exist(1, "EJ72345", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0081MK.Text = "CHK"

            If (myCheck.Exist(1, "EJ72347", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0101MK.Text = "CHK"

            ' Each of these pairs marks both the first and the second field of a row; re-writing
            ' "CHK" onto a marker already set above is harmless. Because they run after the first
            ' group, they take focus only when no earlier check matched. For example, with EJ72327
            ' and EJ72367 both present, focus stays on J0031 rather than J0012. EJ72368 and
            ' EJ72370 mark fields but never take focus.
            If (myCheck.Exist(1, "EJ72367", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0011MK.Text = "CHK" : J0012MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0012 ' エラー制御  2014/05/02 add

            If (myCheck.Exist(1, "EJ72368", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0021MK.Text = "CHK" : J0022MK.Text = "CHK"

            If (myCheck.Exist(1, "EJ72369", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0031MK.Text = "CHK" : J0032MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0032 ' エラー制御  2014/05/02 add

            If (myCheck.Exist(1, "EJ72370", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0041MK.Text = "CHK" : J0042MK.Text = "CHK"

            If (myCheck.Exist(1, "EJ72371", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0051MK.Text = "CHK" : J0052MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0052 ' エラー制御  2014/05/02 add

            If (myCheck.Exist(1, "EJ72377", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0131MK.Text = "CHK" : J0132MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0132 ' エラー制御  2014/05/02 add

            If (myCheck.Exist(1, "EJ72378", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0141MK.Text = "CHK" : J0142MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0142 ' エラー制御  2014/05/02 add

            If (myCheck.Exist(1, "EJ72379", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0161MK.Text = "CHK" : J0162MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0162 ' エラー制御  2014/05/02 add

            If (myCheck.Exist(1, "EJ72380", "HJERR", "ERRCD", "正誤 = '△' ") = True) Then J0171MK.Text = "CHK" : J0172MK.Text = "CHK" : If focusObj Is Nothing Then focusObj = J0172 ' エラー制御  2014/05/02 add


            ' The '×' checks run after all '△' checks, and a later assignment replaces an earlier
            ' one. If EJ72326 (CHK on J0021MK) and EJ72302 both exist, J0021MK ends as "ERR". None
            ' of these checks take focus, so a result with only '×' rows moves the cursor nowhere.
            If (myCheck.Exist(1, "EJ72301", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0001MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72302", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0021MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72303", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0022MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72304", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0023MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72306", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0025MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72307", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0026MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72308", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0027MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72309", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0028MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72310", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0029MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72311", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0041MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72312", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0042MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72313", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0043MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72315", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0045MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72316", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0046MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72317", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0047MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72318", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0048MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72319", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0049MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72330", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0081MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72331", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0082MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72332", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0083MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72333", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0085MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72334", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0086MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72335", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0088MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72336", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0089MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72337", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0101MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72338", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0102MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72339", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0103MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72340", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0105MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72341", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0106MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72342", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0108MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72343", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0109MK.Text = "ERR"

            ' J0191MK and J0192MK are set only by these two '×' checks and never receive "CHK".
            If (myCheck.Exist(1, "EJ72349", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0191MK.Text = "ERR"

            If (myCheck.Exist(1, "EJ72350", "HJERR", "ERRCD", "正誤 = '×' ") = True) Then J0192MK.Text = "ERR"

            ' エラー制御  2014/05/02 add start
            ' 1件でもエラーだった場合、先頭のエラーにフォーカスを移す。
            If focusObj IsNot Nothing Then focusObj.Focus()

            '2015/08/06 start
            pm.gikbn1 = 2
            '2015/08/06 end
            ' エラー制御  2014/05/02 add end
            Session("Param") = pm
            ' pm.gikbn1 is set to 2 and pm is written to Session("Param") just before this call,
            ' so the session entry is in place when the window is requested. The print page is
            ' opened on every run that gets this far, whether or not any marker was set.
            Call Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' Reached only when every step above succeeded.
            RtnFlg = True


        Catch ex As Exception
            ' On any exception, RtnFlg keeps its initial False and the focus, session and print
            ' steps that had not yet run are skipped.
            Call JMsgBox("Data_Check", ex.Message)
        Finally
            ' Close runs on both success and failure, after the Catch has shown its message.
            myCheck.Close()
        End Try
        ' The result does not reflect how many markers were set; callers that need to know about
        ' errors must look at the markers or HJERR.
        Return (RtnFlg)
    End Function

#End Region

#Region "SQL（キー読込用）"

    ''' <summary>
    ''' キー読込用
    ''' </summary>
    Private Function Sql_Select_Set() As String
        ' Builds the statement by string concatenation and only returns it; nothing is run against
        ' the database here.
        Dim sql As String = ""

        sql = "select "
        ' Each column comes back under its own name with a "tb1_" prefix. For example, tb1.J0011
        ' is returned as tb1_J0011, so code reading the result must use the prefixed names.
        sql = sql + " tb1.NENDO as tb1_NENDO"
        sql = sql + ",tb1.TCD as tb1_TCD"
        sql = sql + ",tb1.HCD as tb1_HCD"
        sql = sql + ",tb1.J0011 as tb1_J0011"
        sql = sql + ",tb1.J0012 as tb1_J0012"
        sql = sql + ",tb1.J0015 as tb1_J0015"
        sql = sql + ",tb1.J0016 as tb1_J0016"
        sql = sql + ",tb1.J0017 as tb1_J0017"
        sql = sql + ",tb1.J0031 as tb1_J0031"
        sql = sql + ",tb1.J0032 as tb1_J0032"
        sql = sql + ",tb1.J0035 as tb1_J0035"
        sql = sql + ",tb1.J0036 as tb1_J0036"
        sql = sql + ",tb1.J0037 as tb1_J0037"
        sql = sql + ",tb1.J0051 as tb1_J0051"
        sql = sql + ",tb1.J0052 as tb1_J0052"
        sql = sql + ",tb1.J0055 as tb1_J0055"
        sql = sql + ",tb1.J0056 as tb1_J0056"
        sql = sql + ",tb1.J0057 as tb1_J0057"
        sql = sql + ",tb1.J0071 as tb1_J0071"
        sql = sql + ",tb1.J0072 as tb1_J0072"
        sql = sql + ",tb1.J0075 as tb1_J0075"
        sql = sql + ",tb1.J0076 as tb1_J0076"
        sql = sql + ",tb1.J0091 as tb1_J0091"
        sql = sql + ",tb1.J0092 as tb1_J0092"
        sql = sql + ",tb1.J0095 as tb1_J0095"
        sql = sql + ",tb1.J0096 as tb1_J0096"
        sql = sql + ",tb1.J0111 as tb1_J0111"
        sql = sql + ",tb1.J0112 as tb1_J0112"
        sql = sql + ",tb1.J0115 as tb1_J0115"
        sql = sql + ",tb1.J0116 as tb1_J0116"
        sql = sql + ",tb1.J0131 as tb1_J0131"
        sql = sql + ",tb1.J0132 as tb1_J0132"
        sql = sql + ",tb1.J0135 as tb1_J0135"
        sql = sql + ",tb1.J0136 as tb1_J0136"
        sql = sql + ",tb1.J0137 as tb1_J0137"
        sql = sql + ",tb1.J0141 as tb1_J0141"
        sql = sql + ",tb1.J0142 as tb1_J0142"
        sql = sql + ",tb1.J0145 as tb1_J0145"
        sql = sql + ",tb1.J0146 as tb1_J0146"
        sql = sql + ",tb1.J0147 as tb1_J0147"
        sql = sql + ",tb1.J0161 as tb1_J0161"
        sql = sql + ",tb1.J0162 as tb1_J0162"
        sql = sql + ",tb1.J0165 as tb1_J0165"
        sql = sql + ",tb1.J0166 as tb1_J0166"
        sql = sql + ",tb1.J0167 as tb1_J0167"
        sql = sql + ",tb1.J0171 as tb1_J0171"
        sql = sql + ",tb1.J0172 as tb1_J0172"
        sql = sql + ",tb1.J0175 as tb1_J0175"
        sql = sql + ",tb1.J0176 as tb1_J0176"
        sql = sql + ",tb1.J0177 as tb1_J0177"
        sql = sql + ",tb1.J0001 as tb1_J0001"
        sql = sql + ",tb1.J0013 as tb1_J0013"
        sql = sql + ",tb1.J0018 as tb1_J0018"
        sql = sql + ",tb1.J0019 as tb1_J0019"
        sql = sql + ",tb1.J0021 as tb1_J0021"
        sql = sql + ",tb1.J0022 as tb1_J0022"
        sql = sql + ",tb1.J0023 as tb1_J0023"
        sql = sql + ",tb1.J0025 as tb1_J0025"
        sql = sql + ",tb1.J0026 as tb1_J0026"
        sql = sql + ",tb1.J0027 as tb1_J0027"
        sql = sql + ",tb1.J0028 as tb1_J0028"
        sql = sql + ",tb1.J0029 as tb1_J0029"
        sql = sql + ",tb1.J0033 as tb1_J0033"
        sql = sql + ",tb1.J0038 as tb1_J0038"
        sql = sql + ",tb1.J0039 as tb1_J0039"
        sql = sql + ",tb1.J0041 as tb1_J0041"
        sql = sql + ",tb1.J0042 as tb1_J0042"
        sql = sql + ",tb1.J0043 as tb1_J0043"
        sql = sql + ",tb1.J0045 as tb1_J0045"
        sql = sql + ",tb1.J0046 as tb1_J0046"
        sql = sql + ",tb1.J0047 as tb1_J0047"
        sql = sql + ",tb1.J0048 as tb1_J0048"
        sql = sql + ",tb1.J0049 as tb1_J0049"
        sql = sql + ",tb1.J0053 as tb1_J0053"
        sql = sql + ",tb1.J0058 as tb1_J0058"
        sql = sql + ",tb1.J0059 as tb1_J0059"
        sql = sql + ",tb1.J0061 as tb1_J0061"
        sql = sql + ",tb1.J0062 as tb1_J0062"
        sql = sql + ",tb1.J0073 as tb1_J0073"
        sql = sql + ",tb1.J0078 as tb1_J0078"
        sql = sql + ",tb1.J0079 as tb1_J0079"
        sql = sql + ",tb1.J0081 as tb1_J0081"
        sql = sql + ",tb1.J0082 as tb1_J0082"
        sql = sql + ",tb1.J0083 as tb1_J0083"
        sql = sql + ",tb1.J0085 as tb1_J0085"
        sql = sql + ",tb1.J0086 as tb1_J0086"
        sql = sql + ",tb1.J0088 as tb1_J0088"
        sql = sql + ",tb1.J0089 as tb1_J0089"
        sql = sql + ",tb1.J0093 as tb1_J0093"
        sql = sql + ",tb1.J0098 as tb1_J0098"
        sql = sql + ",tb1.J0099 as tb1_J0099"
        sql = sql + ",tb1.J0101 as tb1_J0101"
        sql = sql + ",tb1.J0102 as tb1_J0102"
        sql = sql + ",tb1.J0103 as tb1_J0103"
        sql = sql + ",tb1.J0105 as tb1_J0105"
        sql = sql + ",tb1.J0106 as tb1_J0106"
        sql = sql + ",tb1.J0108 as tb1_J0108"
        sql = sql + ",tb1.J0109 as tb1_J0109"
        sql = sql + ",tb1.J0113 as tb1_J0113"
        sql = sql + ",tb1.J0118 as tb1_J0118"
        sql = sql + ",tb1.J0119 as tb1_J0119"
        sql = sql + ",tb1.J0121 as tb1_J0121"
        sql = sql + ",tb1.J0122 as tb1_J0122"
        sql = sql + ",tb1.J0133 as tb1_J0133"
        sql = sql + ",tb1.J0138 as tb1_J0138"
        sql = sql + ",tb1.J0139 as tb1_J0139"
        sql = sql + ",tb1.J0143 as tb1_J0143"
        sql = sql + ",tb1.J0148 as tb1_J0148"
        sql = sql + ",tb1.J0149 as tb1_J0149"
        sql = sql + ",tb1.J0151 as tb1_J0151"
        sql = sql + ",tb1.J0152 as tb1_J0152"
        sql = sql + ",tb1.J0163 as tb1_J0163"
        sql = sql + ",tb1.J0168 as tb1_J0168"
        sql = sql + ",tb1.J0169 as tb1_J0169"
        sql = sql + ",tb1.J0173 as tb1_J0173"
        sql = sql + ",tb1.J0178 as tb1_J0178"
        sql = sql + ",tb1.J0179 as tb1_J0179"
        sql = sql + ",tb1.J0181 as tb1_J0181"
        sql = sql + ",tb1.J0182 as tb1_J0182"
        sql = sql + ",tb1.J0191 as tb1_J0191"
        sql = sql + ",tb1.J0192 as tb1_J0192"
        sql = sql + ",tb1.J0193 as tb1_J0193"
        ' UPDCHK is read together with the data columns in the same row.
        sql = sql + ",tb1.UPDCHK as tb1_UPDCHK"
        ' Only the one table JISY0922 is read, under the alias tb1 that the column list and the
        ' filter refer to.
        sql = sql + " from JISY0922 as tb1"
        ' gﾈﾝﾄﾞ is written inside quotes as text, while the two number keys are written bare, so
        ' they must render as plain numbers. HCD must both equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and fall between 1
        ' and 299 (001 is read as the number 1). For example, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 12 can match, but 305
        ' returns no row whatever the table holds.
        sql = sql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                    " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                    " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
                    "and  tb1.HCD between 001 and 299"

        ' A semicolon ends the statement; nothing else is appended after it.
        sql = sql + ";"

        ' The caller receives the finished text and is responsible for running it and reading the
        ' tb1_ aliases.
        Return (sql)

    End Function
#End Region

End Class
