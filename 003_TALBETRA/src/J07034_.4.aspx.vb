' Code-behind for an ASP.NET entry page that loads one row of table JISY0933, shows it in the J
' text boxes, checks it and writes it back. On every request Page_Load copies the values in
' Session("Param") into the page fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and others, and
' Sql_Select_Set and Data_Check read those fields, so both rely on Page_Load having run. On the
' first request Page_Load also sets up the boxes and calls Data_Set, which hands the first result
' row to Gamen_Set. Data_Check passes the same keys to a ClsCheck object, reads HJERR by code,
' marks labels with CHK or ERR, and then opens the error print window. Data_Set and Data_Update
' each come in two forms: one opens its own connection and reports errors with JMsgBox, and the
' other uses the caller's OdbcDbIf, logs the error and rethrows.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class J07034画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs the checks for the entry on screen and marks each field label with "CHK" for a warning
    ''' or "ERR" for an error. It then puts the cursor on the first warned field and opens the error
    ''' print window. Returns True only when every step finished; on any exception inside the Try it
    ''' shows a message and returns False.
    ''' </summary>
    Private Function Data_Check() As Boolean
        Data_Check = False
        Dim db As New ClsCheck
        ' Open and the key assignments are outside the Try, so an exception here skips both the
        ' Finally and JMsgBox and goes straight to the caller.
        db.Open()
        ' The check object gets the same five page values the screen uses, so it checks the same
        ' entry that is shown.
        db.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        db.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        db.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        db.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        db.gdiv = gdiv
        ' Holds the control that will get focus; it stays Nothing when no cursor-moving warning is
        ' found.
        Dim moveCont As TextBox = Nothing
        ' Every marker is cleared before any lookup because the checks below only ever set marks.
        ' Without the clearing, a field corrected since the last check would keep its old mark.
        Try
            'エラーチェッククリア
            J0001MK.Text = ""
            ' Every label that a check below can mark appears in this list. A new check block
            ' needs its label added here as well, or a mark it sets will survive into the next
            ' run.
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
            moveCont = Nothing

            'カーソル設定 一番初めにエラーの置くコントロール
            db.HJERR削()
            db.HJERRW削()
            ' These calls run before every lookup below, and all of those lookups read table HJERR
            ' by error code.
            db.J07034CHK(0)
            db.HJERR作(80)
            'エラーチェック
            If db.Exist(1, "EJ73425", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0011MK.Text = "CHK"
                ' Only the first warning found in code order sets the cursor, because later blocks
                ' leave moveCont alone once it is set. The cursor therefore follows the order of
                ' these blocks, not the field order on screen, and reordering the blocks changes
                ' where it lands.
                If moveCont Is Nothing Then
                    moveCont = J0011
                End If
            End If
            ' Codes do not follow field order. EJ73427 marks J0031 here, while EJ73426 and EJ73428
            ' mark J0021 and J0041 further down, so the code-to-label mapping has to be read block
            ' by block.
            If db.Exist(1, "EJ73427", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0031
                End If
            End If
            If db.Exist(1, "EJ73429", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0051
                End If
            End If
            ' The even codes EJ73444, EJ73446 and EJ73448 move the cursor to J0071, J0091 and
            ' J0111. The odd codes between them, EJ73445 and EJ73447, only mark J0081 and J0101 in
            ' the mark-only group below.
            If db.Exist(1, "EJ73444", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0071MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0071
                End If
            End If
            If db.Exist(1, "EJ73446", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0091MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0091
                End If
            End If
            If db.Exist(1, "EJ73448", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0111MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0111
                End If
            End If
            If db.Exist(1, "EJ73455", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0131
                End If
            End If
            If db.Exist(1, "EJ73456", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0141
                End If
            End If
            If db.Exist(1, "EJ73457", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0161
                End If
            End If
            If db.Exist(1, "EJ73458", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0171
                End If
            End If
            ' From here the warnings only mark a field and never move the cursor. If these are the
            ' only warnings found, the print window still opens and focus is left unchanged.
            If db.Exist(1, "EJ73420", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0013MK.Text = "CHK"
            End If
            ' J0023 also has an error code, EJ73404, further down. When both codes are found the
            ' label ends as ERR, because the error block runs later.
            If db.Exist(1, "EJ73421", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0023MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ73422", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0033MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ73423", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0043MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ73424", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0053MK.Text = "CHK"
            End If
            ' EJ73426 and EJ73428 only mark a label, even though the neighbouring codes EJ73425,
            ' EJ73427 and EJ73429 move the cursor. Moving a block from one group to the other
            ' changes where focus can land.
            If db.Exist(1, "EJ73426", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0021MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ73428", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ73451", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0133MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ73452", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0143MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ73453", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0163MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ73454", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0173MK.Text = "CHK"
            End If
            ' J0081MK and J0101MK get CHK here, but EJ73430 and EJ73437 below overwrite them with
            ' ERR when those error codes are also found.
            If db.Exist(1, "EJ73445", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0081MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ73447", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0101MK.Text = "CHK"
            End If
            '組み合わせ
            If db.Exist(1, "EJ73467", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' A combination warning marks both fields of the pair. Focus goes to the second
                ' field only when no earlier warning claimed it; if EJ73425 matched, the cursor
                ' already sits on J0011 and this block leaves it there.
                J0011MK.Text = "CHK"
                J0012MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0012
                End If
            End If
            If db.Exist(1, "EJ73468", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                ' EJ73468 and EJ73470 mark their pair but never set the cursor, like the mark-only
                ' group above.
                J0021MK.Text = "CHK"
                J0022MK.Text = "CHK"
            End If
            ' Worked case: if the only warnings found are EJ73469 and EJ73471, moveCont is still
            ' Nothing when this block runs, so it becomes J0032. The EJ73471 block then leaves it
            ' alone, and focus goes to J0032 rather than J0052.
            If db.Exist(1, "EJ73469", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0031MK.Text = "CHK"
                J0032MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0032
                End If
            End If
            If db.Exist(1, "EJ73470", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0041MK.Text = "CHK"
                J0042MK.Text = "CHK"
            End If
            If db.Exist(1, "EJ73471", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0051MK.Text = "CHK"
                J0052MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0052
                End If
            End If
            If db.Exist(1, "EJ73477", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0131MK.Text = "CHK"
                J0132MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0132
                End If
            End If
            If db.Exist(1, "EJ73478", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0141MK.Text = "CHK"
                J0142MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0142
                End If
            End If
            If db.Exist(1, "EJ73479", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0161MK.Text = "CHK"
                J0162MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0162
                End If
            End If
            If db.Exist(1, "EJ73480", "HJERR", "ERRCD", "正誤 = '△' ") = True Then
                J0171MK.Text = "CHK"
                J0172MK.Text = "CHK"
                If moveCont Is Nothing Then
                    moveCont = J0172
                End If
            End If
            '文字数制限
            If db.Exist(1, "EJ73401", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                ' Errors (正誤 '×') are checked last, so "ERR" overwrites any "CHK" set above on the
                ' same label. For example, J0021MK shows ERR when both EJ73426 and EJ73402 are
                ' found. None of these blocks sets moveCont, so an error on its own never moves
                ' the cursor.
                J0001MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73402", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0021MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73403", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0022MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73404", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0023MK.Text = "ERR"
            End If
            ' J0025MK through J0029MK have no warning code anywhere above, so these labels can
            ' only end blank or ERR. The same holds for J0045MK to J0049MK, J0082MK to J0089MK and
            ' J0102MK to J0109MK.
            If db.Exist(1, "EJ73406", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0025MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73407", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0026MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73408", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0027MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73409", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0028MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73410", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0029MK.Text = "ERR"
            End If
            ' J0041MK can be set by three codes: CHK from EJ73428, CHK from EJ73470 and ERR from
            ' this block. Whatever the mix, ERR wins because this block runs last.
            If db.Exist(1, "EJ73411", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0041MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73412", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0042MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73413", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0043MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73415", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0045MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73416", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0046MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73417", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0047MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73418", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0048MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73419", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0049MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73430", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0081MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73431", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0082MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73432", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0083MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73433", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0085MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73434", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0086MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73435", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0088MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73436", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0089MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73437", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0101MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73438", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0102MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73439", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0103MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73440", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0105MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73441", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0106MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73442", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0108MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73443", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0109MK.Text = "ERR"
            End If
            ' J0191MK and J0192MK are set only by EJ73449 and EJ73450 here; no warning code marks
            ' them.
            If db.Exist(1, "EJ73449", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0191MK.Text = "ERR"
            End If
            If db.Exist(1, "EJ73450", "HJERR", "ERRCD", "正誤 = '×' ") = True Then
                J0192MK.Text = "ERR"
            End If

            'カーソル設定
            If moveCont IsNot Nothing Then
                ' Focus is requested only when a warning was found; with none, the page keeps its
                ' current focus.
                moveCont.Focus()
            End If

            ' The print parameters are placed in Session before the window is opened. The error
            ' print window opens every time the checks complete, even when no field was marked.
            pm.gikbn1 = 2
            ' pm was loaded from Session("Param") in Page_Load, and it is stored back here with
            ' gikbn1 changed. A later read of Session("Param") therefore sees 2, including
            ' Page_Load on the next request, which copies pm.gikbn1 into gikbn1.
            Session("Param") = pm
            Window_Open("JPRINT.aspx?P=ERR1", "エラー印刷")
            ' Exit Function inside the Try still runs the Finally, so db is closed on this path
            ' too.
            Data_Check = True
            Exit Function

        Catch ex As Exception
            ' Data_Check keeps the False set on its first line. If the failure came before
            ' Window_Open, the print window is not opened.
            JMsgBox("Data_Check", ex.Message)
        Finally
            ' Closes db on success and after any exception raised inside the Try.
            db.Close()
        End Try
    End Function

    ''' <summary>
    ''' Builds the query that loads the saved entry for the page's gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values. Each column is aliased with a tb1_ prefix, so code reading the result
    ''' finds it under that name; a column added here gets the same prefix to match.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""

        Sql_Select_Set = "select "
        Sql_Select_Set = Sql_Select_Set & " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        ' This first block of J columns is exactly the set of boxes that Page_Load leaves
        ' editable. It is also the set that holds every field Data_Check can put the cursor on.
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
        ' From J0001 to J0193, this second block is exactly the set of boxes that Page_Load makes
        ' read-only. A new column should join the block that matches how its box is set up.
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
        Sql_Select_Set = Sql_Select_Set & ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Select_Set = Sql_Select_Set & " from JISY0933 as tb1"
        ' NENDO is compared as quoted text, while TCD and HCD are inserted bare through ToString.
        ' With TCD 13 and HCD 5 the condition reads "tb1.TCD = 13 and tb1.HCD = 5".
        Sql_Select_Set = Sql_Select_Set & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                                        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                                        & "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                                        & " and  tb1.HCD between 001 and 299"
        Sql_Select_Set = Sql_Select_Set & ";"
    End Function

    ''' <summary>
    ''' 画面表示処理（遷移元のパラメータを取得し、初回は入力制御・見出し・データ表示）
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '遷移元画面のパラメータを変数に返して、取得出来なかった場合ログイン画面に遷移
        If Session("Param") Is Nothing Then
            ' Response.Redirect with one argument ends the response. The copies below therefore
            ' never run without a Param in Session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")    'タイムアウト
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '持ち回るパラメータを変数に設定
        guserid = pm.guserid
        ' These copies run on every request, postbacks included, so Sql_Select_Set and Data_Check
        ' always build their keys from the current Session("Param").
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3
        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3
        ' gchkkey joins a 4-digit year from gﾈﾝﾄﾞ, 6 digits of year and month from gﾈﾝｹﾞﾂ, then
        ' zero-padded numbers. With gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ 13, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 5 and gdiv 1, the 17-character
        ' key ends in "1300501".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '更新チェック用に追加
        If Session("UpdChk") IsNot Nothing Then
            ' gupdchk is shared with both Data_Update forms, which put a new timestamp into it and
            ' store it back under the same key. When Session has no "UpdChk", gupdchk keeps its
            ' prior value.
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' Everything in this block runs only on the first request. Postbacks skip it, so Data_Set
        ' is not run again and the values the user posted are not replaced by the saved row.
        If Not IsPostBack Then

            'メッセージを設定
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            '参照モードの場合
            If pm.gLock = 1 Then
                '各種ボタンを非表示にする
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                'メッセージをクリア
                戻るボタン.OnClientClick = ""
            End If

            'テキストボックスの入力制御（初期表示：計算項目は入力不可）
            J0001.ReadOnly = True
            J0013.ReadOnly = True
            J0018.ReadOnly = True
            J0019.ReadOnly = True
            J0021.ReadOnly = True
            J0022.ReadOnly = True
            J0023.ReadOnly = True
            J0025.ReadOnly = True
            J0026.ReadOnly = True
            J0027.ReadOnly = True
            J0028.ReadOnly = True
            J0029.ReadOnly = True
            J0033.ReadOnly = True
            J0038.ReadOnly = True
            J0039.ReadOnly = True
            J0041.ReadOnly = True
            J0042.ReadOnly = True
            J0043.ReadOnly = True
            J0045.ReadOnly = True
            J0046.ReadOnly = True
            J0047.ReadOnly = True
            J0048.ReadOnly = True
            J0049.ReadOnly = True
            J0053.ReadOnly = True
            J0058.ReadOnly = True
            J0059.ReadOnly = True
            J0061.ReadOnly = True
            J0062.ReadOnly = True
            J0073.ReadOnly = True
            J0078.ReadOnly = True
            J0079.ReadOnly = True
            J0081.ReadOnly = True
            J0082.ReadOnly = True
            J0083.ReadOnly = True
            J0085.ReadOnly = True
            J0086.ReadOnly = True
            J0088.ReadOnly = True
            J0089.ReadOnly = True
            J0093.ReadOnly = True
            J0098.ReadOnly = True
            J0099.ReadOnly = True
            J0101.ReadOnly = True
            J0102.ReadOnly = True
            J0103.ReadOnly = True
            J0105.ReadOnly = True
            J0106.ReadOnly = True
            J0108.ReadOnly = True
            J0109.ReadOnly = True
            J0113.ReadOnly = True
            J0118.ReadOnly = True
            J0119.ReadOnly = True
            J0121.ReadOnly = True
            J0122.ReadOnly = True
            J0133.ReadOnly = True
            J0138.ReadOnly = True
            J0139.ReadOnly = True
            J0143.ReadOnly = True
            J0148.ReadOnly = True
            J0149.ReadOnly = True
            J0151.ReadOnly = True
            J0152.ReadOnly = True
            J0163.ReadOnly = True
            J0168.ReadOnly = True
            J0169.ReadOnly = True
            J0173.ReadOnly = True
            J0178.ReadOnly = True
            J0179.ReadOnly = True
            J0181.ReadOnly = True
            J0182.ReadOnly = True
            J0191.ReadOnly = True
            J0192.ReadOnly = True
            J0193.ReadOnly = True

            'テキストボックスに入力した際に入力されている値をすべて選択
            J0001.Attributes.Add("onfocus", "this.select();")
            J0011.Attributes.Add("onfocus", "this.select();")
            J0012.Attributes.Add("onfocus", "this.select();")
            J0013.Attributes.Add("onfocus", "this.select();")
            J0015.Attributes.Add("onfocus", "this.select();")
            J0016.Attributes.Add("onfocus", "this.select();")
            J0017.Attributes.Add("onfocus", "this.select();")
            J0018.Attributes.Add("onfocus", "this.select();")
            J0019.Attributes.Add("onfocus", "this.select();")
            J0021.Attributes.Add("onfocus", "this.select();")
            J0022.Attributes.Add("onfocus", "this.select();")
            J0023.Attributes.Add("onfocus", "this.select();")
            J0025.Attributes.Add("onfocus", "this.select();")
            J0026.Attributes.Add("onfocus", "this.select();")
            J0027.Attributes.Add("onfocus", "this.select();")
            J0028.Attributes.Add("onfocus", "this.select();")
            J0029.Attributes.Add("onfocus", "this.select();")
            J0031.Attributes.Add("onfocus", "this.select();")
            J0032.Attributes.Add("onfocus", "this.select();")
            J0033.Attributes.Add("onfocus", "this.select();")
            J0035.Attributes.Add("onfocus", "this.select();")
            J0036.Attributes.Add("onfocus", "this.select();")
            J0037.Attributes.Add("onfocus", "this.select();")
            J0038.Attributes.Add("onfocus", "this.select();")
            J0039.Attributes.Add("onfocus", "this.select();")
            J0041.Attributes.Add("onfocus", "this.select();")
            J0042.Attributes.Add("onfocus", "this.select();")
            J0043.Attributes.Add("onfocus", "this.select();")
            J0045.Attributes.Add("onfocus", "this.select();")
            J0046.Attributes.Add("onfocus", "this.select();")
            J0047.Attributes.Add("onfocus", "this.select();")
            J0048.Attributes.Add("onfocus", "this.select();")
            J0049.Attributes.Add("onfocus", "this.select();")
            J0051.Attributes.Add("onfocus", "this.select();")
            J0052.Attributes.Add("onfocus", "this.select();")
            J0053.Attributes.Add("onfocus", "this.select();")
            J0055.Attributes.Add("onfocus", "this.select();")
            J0056.Attributes.Add("onfocus", "this.select();")
            J0057.Attributes.Add("onfocus", "this.select();")
            J0058.Attributes.Add("onfocus", "this.select();")
            J0059.Attributes.Add("onfocus", "this.select();")
            J0061.Attributes.Add("onfocus", "this.select();")
            J0062.Attributes.Add("onfocus", "this.select();")
            J0071.Attributes.Add("onfocus", "this.select();")
            J0072.Attributes.Add("onfocus", "this.select();")
            J0073.Attributes.Add("onfocus", "this.select();")
            J0075.Attributes.Add("onfocus", "this.select();")
            J0076.Attributes.Add("onfocus", "this.select();")
            J0078.Attributes.Add("onfocus", "this.select();")
            J0079.Attributes.Add("onfocus", "this.select();")
            J0081.Attributes.Add("onfocus", "this.select();")
            J0082.Attributes.Add("onfocus", "this.select();")
            J0083.Attributes.Add("onfocus", "this.select();")
            J0085.Attributes.Add("onfocus", "this.select();")
            J0086.Attributes.Add("onfocus", "this.select();")
            J0088.Attributes.Add("onfocus", "this.select();")
            J0089.Attributes.Add("onfocus", "this.select();")
            J0091.Attributes.Add("onfocus", "this.select();")
            J0092.Attributes.Add("onfocus", "this.select();")
            J0093.Attributes.Add("onfocus", "this.select();")
            J0095.Attributes.Add("onfocus", "this.select();")
            J0096.Attributes.Add("onfocus", "this.select();")
            J0098.Attributes.Add("onfocus", "this.select();")
            J0099.Attributes.Add("onfocus", "this.select();")
            J0101.Attributes.Add("onfocus", "this.select();")
            J0102.Attributes.Add("onfocus", "this.select();")
            J0103.Attributes.Add("onfocus", "this.select();")
            J0105.Attributes.Add("onfocus", "this.select();")
            J0106.Attributes.Add("onfocus", "this.select();")
            J0108.Attributes.Add("onfocus", "this.select();")
            J0109.Attributes.Add("onfocus", "this.select();")
            J0111.Attributes.Add("onfocus", "this.select();")
            J0112.Attributes.Add("onfocus", "this.select();")
            J0113.Attributes.Add("onfocus", "this.select();")
            J0115.Attributes.Add("onfocus", "this.select();")
            J0116.Attributes.Add("onfocus", "this.select();")
            J0118.Attributes.Add("onfocus", "this.select();")
            J0119.Attributes.Add("onfocus", "this.select();")
            J0121.Attributes.Add("onfocus", "this.select();")
            J0122.Attributes.Add("onfocus", "this.select();")
            J0131.Attributes.Add("onfocus", "this.select();")
            J0132.Attributes.Add("onfocus", "this.select();")
            J0133.Attributes.Add("onfocus", "this.select();")
            J0135.Attributes.Add("onfocus", "this.select();")
            J0136.Attributes.Add("onfocus", "this.select();")
            J0137.Attributes.Add("onfocus", "this.select();")
            J0138.Attributes.Add("onfocus", "this.select();")
            J0139.Attributes.Add("onfocus", "this.select();")
            J0141.Attributes.Add("onfocus", "this.select();")
            J0142.Attributes.Add("onfocus", "this.select();")
            J0143.Attributes.Add("onfocus", "this.select();")
            J0145.Attributes.Add("onfocus", "this.select();")
            J0146.Attributes.Add("onfocus", "this.select();")
            J0147.Attributes.Add("onfocus", "this.select();")
            J0148.Attributes.Add("onfocus", "this.select();")
            J0149.Attributes.Add("onfocus", "this.select();")
            J0151.Attributes.Add("onfocus", "this.select();")
            J0152.Attributes.Add("onfocus", "this.select();")
            J0161.Attributes.Add("onfocus", "this.select();")
            J0162.Attributes.Add("onfocus", "this.select();")
            J0163.Attributes.Add("onfocus", "this.select();")
            J0165.Attributes.Add("onfocus", "this.select();")
            J0166.Attributes.Add("onfocus", "this.select();")
            J0167.Attributes.Add("onfocus", "this.select();")
            J0168.Attributes.Add("onfocus", "this.select();")
            J0169.Attributes.Add("onfocus", "this.select();")
            J0171.Attributes.Add("onfocus", "this.select();")
            J0172.Attributes.Add("onfocus", "this.select();")
            J0173.Attributes.Add("onfocus", "this.select();")
            J0175.Attributes.Add("onfocus", "this.select();")
            J0176.Attributes.Add("onfocus", "this.select();")
            J0177.Attributes.Add("onfocus", "this.select();")
            J0178.Attributes.Add("onfocus", "this.select();")
            J0179.Attributes.Add("onfocus", "this.select();")
            J0181.Attributes.Add("onfocus", "this.select();")
            J0182.Attributes.Add("onfocus", "this.select();")
            J0191.Attributes.Add("onfocus", "this.select();")
            J0192.Attributes.Add("onfocus", "this.select();")
            J0193.Attributes.Add("onfocus", "this.select();")

            '都道府県コード＆名称をセット
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")             '都道府県番号
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")             '保険者番号
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            '年度
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            ' NENDO gets its text but is not rendered, because Visible False keeps it off the
            ' page; the heading below carries the year instead.
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担金対象給付費算出表"

            'データ表示
            Call Data_Set()

            'タブキーで遷移して来た時に入力可能な最後のデータ項目にカーソルを置く
            For Each con1 As Object In Me.Page.Controls
                For Each con2 As Object In con1.Controls
                    ' The type name is compared exactly, so a control of a class derived from
                    ' TextBox is not matched. The late-bound Visible and ReadOnly reads happen
                    ' only after this check.
                    If con2.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If con2.Visible = True And con2.ReadOnly = False Then
                            con2.Focus()
                            Exit For
                        End If
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' データセット（自分で接続し、1行目を画面に表示する。失敗時はメッセージを出して False）
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim cn As New OdbcDbIf
        Data_Set = False

        sql = Sql_Select_Set()

        ' Connect is inside the Try, so a connection failure also ends in JMsgBox and a False
        ' result instead of reaching Page_Load.
        Try
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            dr = cn.ExecuteSql2(sql, -1)
            ' Only the first row is read. When the key matches nothing, Gamen_Set is not called
            ' and the screen keeps what it had.
            If dr.HasRows Then
                dr.Read()
                Gamen_Set(dr)
            End If

            ' True means the query ran, not that a row was found; an empty result also returns
            ' True.
            Data_Set = True

        Catch ex As Exception
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' dr is still Nothing if Connect or ExecuteSql2 failed. The reader is released before
            ' Disconnect on every path.
            If Not dr Is Nothing Then dr.Dispose()
            cn.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' データセット（呼び出し元の接続を使う。エラーはログに書いて呼び出し元へ投げる）
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Data_Set = False

        '関数名を取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        sql = Sql_Select_Set()

        Try
            ' The caller's connection is used as given. This form never connects or disconnects,
            ' so its caller owns the connection and its closing.
            dr = db.ExecuteSql2(sql, -1)
            If dr.HasRows Then
                dr.Read()
                Gamen_Set(dr)
            End If
            ' On success the reader is released here, so the caller's connection is free for its
            ' next statement.
            dr.Dispose()

            Data_Set = True

        Catch ex As Exception
            ' If the failure came before ExecuteSql2 returned, dr is Nothing and nothing is
            ' disposed.
            If dr IsNot Nothing Then dr.Dispose()
            'エラー内容をログファイルに出力
            Dim UserIPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim BrowserVer As String = Request.Browser.Browser & Request.Browser.Version
            ' The seven values are passed to cm.ErrorLogMessageFormat in this order: client
            ' address, browser name with version, guserid, page name, methodName, exception source
            ' and exception message.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserIPAddress, BrowserVer, guserid, "J07034画", methodName, ex.Source, ex.Message))
            ' Throw without an argument rethrows the same exception with its original stack, so
            ' the caller can roll back its transaction and report it.
            Throw
        End Try

    End Function

    ''' <summary>
    ''' データ更新（自分で接続・トランザクション。0件なら他のユーザが更新済み）
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim sql As String = ""
        Dim cn As New OdbcDbIf
        Dim tran As Boolean = False
        Data_Update = False

        '更新チェック用に追加
        Dim dt As DateTime = DateTime.Now
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            'データベースに接続
            cn.Connect("kokuho", "kokuho", "kokuho", -1)
            ' tran becomes True only once Connect has returned. The Catch therefore rolls back and
            ' disconnects only a connection that was opened.
            tran = True
            cn.BeginTransaction()

            sql = Sql_Update_Set_01()
            ' ExecuteSql5 returns a count that is checked against 0. Zero is treated as the row
            ' having been changed by another user, and the thrown message reaches the user through
            ' the Catch and JMsgBox after a rollback.
            If cn.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The commit happens before anything is written to Session, so Session("UpdChk")
            ' changes only after the update is stored.
            cn.CommitTransaction()
            cn.Disconnect()

            ' After a save both slots hold the new stamp, and Page_Load reads them back from
            ' Session("UpdChk") on the next request.
            gupdchk(1) = gupdchk(0) 'DB登録時のケース　更新後のtime＝登録時のtime
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            If tran Then
                cn.RollbackTransaction()
                cn.Disconnect()
            End If
            ' The exception is shown and not rethrown, so the caller learns of a failure only
            ' through the False result.
            Call JMsgBox("Data_Update", ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' データ更新（呼び出し元の接続・トランザクションを使う。コミット・ロールバックは呼び出し元）
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim sql As String = ""
        Data_Update = False

        '関数名を取得
        Dim methodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        '更新チェック用に追加
        Dim dt As DateTime = DateTime.Now
        ' This builds the same 20-character stamp as the other form. It is written into gupdchk(0)
        ' before the update runs, but Session is updated only on success.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            sql = Sql_Update_Set_01()
            ' The exception thrown here is caught by this method's own Catch. It is logged and
            ' then rethrown, so the caller sees the other-user message as an exception and must
            ' roll back.
            If db.ExecuteSql5(sql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' There is no commit here; the caller commits. Session("UpdChk") is set before that
            ' commit, so a rollback by the caller leaves Session holding the new stamp.
            gupdchk(1) = gupdchk(0) 'DB登録時のケース　更新後のtime＝登録時のtime
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            'エラー内容をログファイルに出力
            Dim UserIPAddress As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim BrowserVer As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, UserIPAddress, BrowserVer, guserid, "J07034画", methodName, ex.Source, ex.Message))
            ' Nothing is rolled back or closed here. Cleaning up after this exception is left to
            ' the caller that owns db.
            Throw
        End Try

    End Function

End Class
