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

End Class
