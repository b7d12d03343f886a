' Handles a check screen that reads its parameters from the session and, on exit, can mark status
' rows as checked before going back to the menu. Page_Load copies the fields from Session("Param")
' into page fields, so it must run before 終了_Click uses gﾈﾝﾄﾞ, gmenu and the other fields. When
' チェック完了 is ticked, 終了_Click calls JSCKUPDATE1. JSCKUPDATE1 reads the matching TCD/HCD pairs from
' 保険者マスタ, looks up the DIV 'J' row in 状況F for each pair, and sets that row's flags and check date
' and time. The overridable gSEL switches between a single HCD and every row with SEL = 1.
Imports TALBETRA.ClsCommon
Imports System.Data.Odbc
Imports System.Web.UI

Public Class JSCK1
    Inherits System.Web.UI.Page

    'ログインユーザーＩＤ
    Dim guserid As String

    '引数
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date

    '引数
    Dim gdiv As Integer
    Dim gmenu As String
    Dim gmenu1 As String
    Dim gmenu2 As String
    Dim gmenu3 As String

    Dim gikbn1 As Integer
    Dim gikbn2 As Integer
    Dim gikbn3 As Integer

    Dim gskbn1 As String
    Dim gskbn2 As String
    Dim gskbn3 As String

    Dim gchkkey As String
    Dim gupdchk(8) As String

    Dim cm As New ClsCommon

    Dim pm As ClsCommon.Param_Struct = New ClsCommon.Param_Struct

    '選択区分（0:個別 1:選択保険者。JSCK2 は 1）
    Protected Overridable ReadOnly Property gSEL As Integer
        Get
            ' Returning 0 makes JSCKUPDATE1 filter on gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; a subclass that returns
            ' nonzero selects the SEL = 1 rows instead.
            Return 0
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            ' Response.Redirect ends the request here, so the field copies below run only when a
            ' session value exists.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            'Param値の設定
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        '引き継ぎパラメータの取得
        guserid = pm.guserid

        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ

        gdiv = pm.gdiv
        gmenu = pm.gmenu
        gmenu1 = pm.gmenu1
        gmenu2 = pm.gmenu2
        gmenu3 = pm.gmenu3

        gikbn1 = pm.gikbn1
        gikbn2 = pm.gikbn2
        gikbn3 = pm.gikbn3

        gskbn1 = pm.gskbn1
        gskbn2 = pm.gskbn2
        gskbn3 = pm.gskbn3

    End Sub

    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click

        If チェック完了.Checked = True Then
            ' The HCD range passed is 1 to 887 inclusive, so with gSEL 0 a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside
            ' that range updates nothing.
            Call JSCKUPDATE1(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gSEL, 1, 887)
        End If

        ' The redirect happens whether or not the box is ticked, but it is skipped if JSCKUPDATE1
        ' throws.
        Response.Redirect(gmenu)

    End Sub

    Public Function JSCKUPDATE1(gNENDO As Date, gTCD As Integer, gHCD As Integer,
                                gSEL As Integer, gSHCD As Integer, gEHCD As Integer) As Boolean

        Dim dtrTEMP1 As OdbcDataReader = Nothing
        Dim dtrTEMP2 As OdbcDataReader = Nothing
        Dim db1 As New OdbcDbIf
        Dim s As String

        JSCKUPDATE1 = False

        s = "Select"
        s = s & " TCD"
        s = s & ",HCD"
        s = s & " From 保険者マスタ"
        s = s & " Where TCD =" & gTCD
        If gSEL = 0 Then
            ' Example: with gTCD 13, gHCD 5 and gSEL 0, the filter is "Where TCD =13 And HCD =5
            ' And HCD Between 1 And 887".
            s = s & " And HCD =" & gHCD
        Else
            s = s & " And SEL =1"
        End If
        s = s & " And HCD Between " & gSHCD & " And " & gEHCD
        s = s & " Order By HCD"
        s = s & ";"

        Try
            Call db1.Connect("kokuho", "kokuho", "<password>", -1)
            dtrTEMP1 = db1.ExecuteSql2(s, -1)

            Do Until dtrTEMP1.Read = False

                s = "Select"
                s = s & " *"
                s = s & " From 状況F"
                ' The Date is turned into text using the current culture's default format when it
                ' is inserted into the query.
                s = s & " Where NENDO ='" & gNENDO & "'"
                s = s & "   And TCD =" & dtrTEMP1.Item("TCD")
                s = s & "   And HCD =" & dtrTEMP1.Item("HCD")
                s = s & "   And DIV ='J'"
                s = s & ";"

                ' This inner reader is opened on db1 while dtrTEMP1 is still being read.
                dtrTEMP2 = db1.ExecuteSql2(s, -1)

                If dtrTEMP2.HasRows = True Then

                    s = ""
                    s = s & " Update 状況F"
                    s = s & "    Set 印刷F    = 1"
                    s = s & "       ,ﾌﾛｯﾋﾟｨF  = 1"
                    ' 完了F is set only when the session menu is JMENU2.aspx.
                    If (gmenu = "JMENU2.aspx") Then
                        s = s & "  ,完了F = 1"
                    End If
                    s = s & "   ,ﾁｪｯｸ日付 = '" & Date.Today & "'"
                    s = s & "   ,ﾁｪｯｸ時間 = '" & DateTime.Now.ToLongTimeString & "'"
                    ' The key values come from the row just read, so the update targets that exact
                    ' 状況F row.
                    s = s & " Where NENDO = '" & dtrTEMP2.Item("NENDO") & "'"
                    s = s & "   And TCD   = " & dtrTEMP2.Item("TCD")
                    s = s & "   And HCD   = " & dtrTEMP2.Item("HCD")
                    s = s & "   And DIV   = '" & dtrTEMP2.Item("DIV") & "'"

                    Call db1.ExecuteSql(s, -1)

                End If

                ' Disposing the inner reader on each pass keeps only one inner reader open at a
                ' time.
                dtrTEMP2.Dispose()

            Loop

            Call db1.Disconnect()
            dtrTEMP1.Dispose()

            ' The function returns True or throws; it never returns False.
            JSCKUPDATE1 = True

        Catch ex As Exception
            ' The original error is kept as the InnerException of the wrapping exception.
            Throw New Exception("JSCK1", ex)

        Finally
            db1.Dispose()

        End Try

    End Function

    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' Every call uses the empty key, so only the first window registered in a request is
        ' opened.
        ScriptManager.RegisterStartupScript(Me, Me.GetType, "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)
    End Sub
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace(Chr(34), "")
        ' Using pMsg1 as the key lets alerts with different titles register separately in one
        ' request.
        ScriptManager.RegisterStartupScript(Me, Me.GetType, pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)
    End Sub

End Class
