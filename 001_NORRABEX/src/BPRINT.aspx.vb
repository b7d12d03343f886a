' Turns the P query value into a merged PDF or an error-list print, in a window opened by the menu
' or check screens. The first GET stores P in Session("Para") and a hidden label, then registers a
' startup script that posts the form back to this page. On that postback Page_Load takes P out of
' the session and clears it, sets up pr1 from the session DSN and PriSel, and runs Print_Main on a
' pool task while the request waits. Print_Main copies the Param fields into pr1 and picks the
' forms. PrintSel filters them by the PriSel flags, and PrintExe opens pr1, runs each form, merges
' the PDFs that have data, and returns a "code,text" string. Page_Load then redirects to the PDF
' or shows an alert and closes the window.
Imports NORRABEX.ClsCommon
Imports System.Threading.Tasks

''' <summary>
''' 別添２の印刷画面（メニューとチェック後に別ウィンドウで開く）。
''' P=K 変更申請 / P=S 実績報告：Session("PriSel") で選ばれた様式を ClsPrint で PDF にして結合する。
''' P=ERR1 エラー一覧（HJERR印）、P=ERR2 様式別エラー（HJERR印2）。
''' 初回表示で P を Session("Para") に置き、自分へポストして処理し、PDF へ Redirect する。
''' </summary>
Partial Public Class BPRINT
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These fields are copied from the session Param on each load, and Print_Main reads them on
    ''' the worker task.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim pm As New Param_Struct
    ''' <summary>
    ''' One ClsPrint is used per request: Print_Main fills its key fields, and PrintExe opens and
    ''' closes it around the forms.
    ''' </summary>
    Dim pr1 As New ClsPrint
    ''' <summary>
    ''' Stays empty without Session("PriSel"); PrintSel then picks no form, and the result becomes
    ''' "1,印刷データが有りません。".
    ''' </summary>
    Dim Psel As New PriSel_Struct

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            ' Response.Redirect ends the response here, so the copies below only run when a Param
            ' is in the session.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ

        If Not IsPostBack Then
            ' The label and button stay in the page but are hidden; the postback reads P from
            ' Session("Para"), not from the label.
            Param.Style.Add("visibility", "hidden")
            ExeBtn.Style.Add("visibility", "hidden")
            Dim para As String = Me.Page.Request.QueryString.Get("P")
            Param.Text = para
            Session("Para") = para
            ' For the error prints, a "check running" message is shown while the self-post is in
            ' progress.
            If para = "ERR1" Or para = "ERR2" Then
                lbMess.Text = "ﾁｪｯｸ処理実行中"
            End If
            ' With an empty P no post is registered, so the page just stays open and prints
            ' nothing.
            If para <> "" Then
                '実行処理（表示後に自分へポスト）
                Dim n As String = Form.ClientID
                ' The script builds a POST to this page and submits it as soon as the page loads,
                ' which leads to the IsPostBack path below.
                Dim startupscript As String = n & ".method = ""post"";"
                startupscript &= n & ".action = ""BPRINT.aspx?subdisp=true"";"
                startupscript &= n & ".submit();"
                Page.ClientScript.RegisterStartupScript(Me.GetType(), "startup", startupscript, True)
                Page.ClientScript.RegisterStartupScript(Me.GetType(), "timer", "exec_timer();", True)
            End If
            ' The first request only renders the page; printing happens on the postback.
            Exit Sub
        End If

        Dim para2 As String = ""
        If Not Session("Para") Is Nothing Then
            para2 = Session("Para")
            ' Clearing the value means a repeated post (for example a browser refresh) finds ""
            ' and leaves at the next check.
            Session("Para") = ""
        End If
        If para2 = "" Then Exit Sub

        pr1.gdsn = "kokuho"
        If Not Session("DSN") Is Nothing Then
            pr1.gdsn = Session("DSN")
        End If
        ' This is the physical path of the application root, which ClsPrint uses as its working
        ' base.
        pr1.gCurrentDir = HttpContext.Current.Server.MapPath(Request.ApplicationPath & "/")
        If Not Session("PriSel") Is Nothing Then
            Psel = Session("PriSel")
        End If

        Dim sResult As String = ""
        ' Wait blocks the request thread until Print_Main ends. An exception escaping Print_Main
        ' comes out of Wait wrapped, is shown as an alert, and leaves sResult as "".
        Dim sTask As Task = Task.Run(Sub() sResult = Print_Main(para2))
        Try
            sTask.Wait()
        Catch ex As System.Exception
            JMsgBox2("印刷処理", ex.Message)
        End Try
        ' 結果は「表題,区分,内容」：区分 0 は内容が PDF の URL、それ以外は内容がメッセージ
        Dim result() As String = sResult.Split(New Char() {","c}, 3)
        ' This happens when Print_Main returned "" (unknown P gives {""}) or when Pdf_Add failed,
        ' because PrintExe then returns "" and "表題," splits into only two parts.
        If result.Length < 3 Then
            JMsgBox2(result(0), "印刷処理に失敗しました。")
        ElseIf result(1) = "0" Then
            ' Code 0 means part 3 is the merged PDF's URL, which is opened in this same window.
            Response.Redirect(result(2))
        Else
            JMsgBox2(result(0), result(2))
        End If
    End Sub

    Private Function Print_Main(ByVal pPara As String) As String
        ' The result stays "" for any P other than K, S, ERR1 and ERR2.
        Print_Main = ""
        ' pr1 does the printing, so every value it needs is copied in before any form runs.
        With pr1
            .gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            .gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            .gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
            .gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
            .gdiv = pm.gdiv
            .gikbn1 = pm.gikbn1
            .gikbn2 = pm.gikbn2
            .gikbn3 = pm.gikbn3
            .gskbn1 = pm.gskbn1
            .gskbn2 = pm.gskbn2
            .gskbn3 = pm.gskbn3
        End With

        '2025年度からは別添２の様式７（入力画面 HT02画7 / JT02画7 と同じ切替）
        Dim new2 As Boolean = gﾈﾝﾄﾞ >= New Date(2025, 1, 1)
        ' K and S print the forms chosen in PriSel; ERR1 and ERR2 always print one error list.
        Select Case pPara
            Case "K"
                ' Forms are passed as lambdas, so only the chosen ones run. Position 1 is 別添２ (様式７
                ' or ６ depending on new2), and positions 2 to 4 are 別添２－２（１）～（３）.
                Print_Main = "変更申請一括印刷," & PrintSel(
                    Function() If(new2, pr1.HT02印7_Print(), pr1.HT02印6_Print()),
                    Function() pr1.HT022印21_Print(),
                    Function() pr1.HT022印22_Print(),
                    Function() pr1.HT022印23_Print())
            Case "S"
                ' The order of the 実績報告 forms matches that of the K case, so the same PriSel flags
                ' apply.
                Print_Main = "実績報告一括印刷," & PrintSel(
                    Function() If(new2, pr1.JT02印7_Print(), pr1.JT02印6_Print()),
                    Function() pr1.JT022印61_Print(),
                    Function() pr1.JT022印62_Print(),
                    Function() pr1.JT022印63_Print())
            Case "ERR1"
                ' PriSel is not consulted here; the single error form goes straight to PrintExe.
                Print_Main = "エラー印刷," & PrintExe(Function() pr1.HJERR印_Print())
            Case "ERR2"
                Print_Main = "エラー印刷," & PrintExe(Function() pr1.HJERR印2_Print())
        End Select
    End Function

    ''' <summary>
    ''' PriSel の Sel(1)～(4) が 1 の様式を順に印刷する（別添２、別添２－２（１）（２）（３））
    ''' </summary>
    Private Function PrintSel(ByVal ParamArray forms() As Func(Of Boolean)) As String
        Dim sel As New List(Of Func(Of Boolean))
        For i As Integer = 1 To forms.Length
            ' Sel is indexed from 1, so Sel(i) chooses forms(i - 1). For example, Sel = {0,1,0,1}
            ' (UBound 3) chooses forms 1 and 3, and form 4 is skipped because 4 > UBound.
            If Not Psel.Sel Is Nothing AndAlso i <= UBound(Psel.Sel) AndAlso Psel.Sel(i) = 1 Then
                sel.Add(forms(i - 1))
            End If
        Next
        ' The list keeps the form order, which is also the page order of the merged PDF.
        Return PrintExe(sel.ToArray())
    End Function

    ''' <summary>
    ''' 印刷してデータのあった PDF を結合する。戻り値「0,URL」「1,メッセージ」「9,例外」
    ''' </summary>
    Private Function PrintExe(ByVal ParamArray forms() As Func(Of Boolean)) As String
        ' ret stays "" when Pdf_Add returns False, which Page_Load treats as a failure.
        Dim ret As String = ""
        Dim mfiles As New List(Of String)
        Try
            ' Open comes before every form, and the Finally block closes pr1 even when a form
            ' throws.
            pr1.Open()
            For Each f As Func(Of Boolean) In forms
                ' A form returns True when it produced data, and the file it wrote is read right
                ' after that call.
                If f() = True Then
                    mfiles.Add(pr1.gPdfFile)
                End If
            Next
            If mfiles.Count = 0 Then
                ret = "1,印刷データが有りません。"
            ElseIf pr1.Pdf_Add(mfiles.ToArray()) = True Then
                ret = "0," & pr1.gPdfFileUrl
            End If
        Catch ex As System.Exception
            ' Exceptions turn into code 9, so Page_Load shows the message instead of the request
            ' failing.
            ret = "9," & ex.Message
        Finally
            pr1.Close()
        End Try
        Return ret
    End Function

    Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' Line breaks and both quote marks are removed so that the text can sit inside the
        ' single-quoted JavaScript string below.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' After the alert the print window closes itself.
        Dim Script As String = "alert('" & pMsg1 & "\n" & pMsg2 & "');window.close();"
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Error", Script, True)
    End Sub

End Class
