' Serves a read-and-update screen for one record chosen by values carried in Session("Param").
' Page_Load copies those values into page fields and builds gchkkey from them. On the first
' request only, it locks many J text boxes, sets the headings and loads the record through
' Data_Set, which hands the first row of the Sql_Select_Set query to Gamen_Set to fill the
' controls. Data_Update runs the statement from Sql_Update_Set_01 and treats a zero result as a
' change by another user. Each has two overloads: one opens and closes its own connection and
' shows errors with JMsgBox, the other uses the caller's OdbcDbIf, logs and rethrows, while
' gupdchk is read from and written back to Session("UpdChk").
Imports System.Data.Odbc
Imports System.Math
Imports System.Web.UI

Partial Public Class J070311画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The page fields are filled on every request, postbacks included, before the first-request
    ''' block, so event handlers that run later in the same request see them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Session("Param") Is Nothing Then
            ' Response.Redirect with only a URL ends the response, so the field copies below run
            ' only when Session("Param") holds a value.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        guserid = pm.guserid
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

        ' The key is gﾈﾝﾄﾞ as a four-digit year and gﾈﾝｹﾞﾂ as a six-digit year and month, then
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ padded to two digits, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ to three and gdiv to two. With values
        ' 5, 12 and 3 the tail is "05" & "012" & "03", which gives 17 characters in all. A value
        ' wider than its pad, such as 123 in a two-digit slot, is written in full and lengthens
        ' the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & gﾈﾝｹﾞﾂ.ToString("yyyyMM") &
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' When the session has no "UpdChk" entry, gupdchk keeps whatever value the field already
        ' holds.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If

        ' Control setup runs on the first request only. ReadOnly flags, onfocus attributes and
        ' label texts reach postbacks through view state, so code added in this block does not
        ' rerun on postback.
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            'ロックがかかっていたら
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            NENDO.Visible = False
            ' ASP.NET does not take up the posted text of a ReadOnly TextBox, so a client script
            ' that changes one of these boxes has no effect on its server-side Text. Boxes left
            ' off this list, such as J0011, J0012 and J0015, stay editable.
            KBN.ReadOnly = True
            KBN.Visible = False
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
            J0063.ReadOnly = True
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
            J0123.ReadOnly = True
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

            'テキストのフォーカス設定
            KBN.Attributes.Add("onfocus", "this.select();")
            ' onfocus selects the whole contents, so typing into a box replaces its value instead
            ' of inserting into it. Editable and ReadOnly boxes alike get this attribute.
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
            J0063.Attributes.Add("onfocus", "this.select();")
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
            J0123.Attributes.Add("onfocus", "this.select();")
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
            Text001.Attributes.Add("onfocus", "this.select();")

            ' gﾈﾝﾄﾞ goes into cm.GetWareki as an eight-digit yyyyMMdd string. NENDO stays hidden,
            ' so its text is set but not shown.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"

            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　国民健康保険組合療養給付費補助金対象給付費算出表"
            ' gskbn1 picks the form label and the second heading. It is matched as an exact
            ' string, so only the ten values 7311 to 7319 and 731A get texts. Anything else, for
            ' example "731a" or a value with spaces, blanks both labels.
            Select Case gskbn1
                Case "7311"
                    様式名.Text = "様式第７－３（その１－１）"
                    見出し２.Text = "（国保組合従来分（平成27年度以前分再掲）／70歳以上現役並み所得者の７割給付分）"
                Case "7312"
                    様式名.Text = "様式第７－３（その１－２）"
                    見出し２.Text = "（国保組合従来分（平成28年度分再掲）／70歳以上現役並み所得者の７割給付分）"
                Case "7313"
                    様式名.Text = "様式第７－３（その１－３）"
                    見出し２.Text = "（国保組合従来分（平成29年度分再掲）／70歳以上現役並み所得者の７割給付分）"
                Case "7314"
                    様式名.Text = "様式第７－３（その１－４）"
                    見出し２.Text = "（国保組合従来分（平成30年度分再掲）／70歳以上現役並み所得者の７割給付分）"
                Case "7315"
                    様式名.Text = "様式第７－３（その１－５）"
                    見出し２.Text = "（国保組合従来分（令和１年度分再掲）／70歳以上現役並み所得者の７割給付分）"
                Case "7316"
                    様式名.Text = "様式第７－３（その１－６）"
                    見出し２.Text = "（国保組合従来分（令和２年度分再掲）／70歳以上現役並み所得者の７割給付分）"
                Case "7317"
                    様式名.Text = "様式第７－３（その１－７）"
                    見出し２.Text = "（国保組合従来分（令和３年度分再掲）／70歳以上現役並み所得者の７割給付分）"
                Case "7318"
                    様式名.Text = "様式第７－３（その１－８）"
                    見出し２.Text = "（国保組合従来分（令和４年度分再掲）／70歳以上現役並み所得者の７割給付分）"
                Case "7319"
                    様式名.Text = "様式第７－３（その１－９）"
                    見出し２.Text = "（国保組合従来分（令和５年度分再掲）／70歳以上現役並み所得者の７割給付分）"
                Case "731A"
                    様式名.Text = "様式第７－３（その１－１０）"
                    見出し２.Text = "（国保組合従来分（令和６年度分再掲）／70歳以上現役並み所得者の７割給付分）"
                Case Else
                    様式名.Text = ""
                    見出し２.Text = ""
            End Select

            ' "00" pads the number to two digits, so 5 becomes "05", and that text goes straight
            ' into the filter passed to cm.Refer as "TCD = 05".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")

            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The filter joins the three-digit HCD (12 becomes "012") with the same TCD text, so
            ' both codes must match for a name to come back.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' The Boolean from Data_Set is not used here, because errors are already shown through
            ' JMsgBox inside that call.
            Call Data_Set()

            ' Only two levels are searched: each top-level control of the page and its direct
            ' children. Text boxes nested deeper are not considered.
            For Each objctl In Me.Page.Controls
                For Each subctl In objctl.Controls
                    ' The exact type-name comparison means a class derived from TextBox does not
                    ' match. The check also guards the late-bound Visible and ReadOnly reads on
                    ' subctl.
                    If subctl.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        If subctl.Visible = True And subctl.ReadOnly = False Then
                            subctl.Focus()
                            ' Exit For leaves the inner loop only, and the outer loop moves on to
                            ' the next top-level control.
                            Exit For
                        End If
                    End If
                Next
            Next

        End If
    End Sub

    ''' <summary>
    ''' Opens its own connection and reads at most the first row of the query. With no rows the
    ''' controls keep their current values and the result is still True. False comes back only when
    ''' an exception was caught and reported with JMsgBox.
    ''' </summary>
    Private Function Data_Set() As Boolean

        Dim objReader As OdbcDataReader = Nothing
        Dim cmdsql As String = ""
        Dim db As New OdbcDbIf
        Dim bRet As Boolean = False

        ' Sql_Select_Set runs before the Try, so an exception while building the query is not
        ' caught or reported here.
        cmdsql = Sql_Select_Set()

        Try
            ' Reader and connection are closed in Finally, also after an exception.
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            objReader = db.ExecuteSql2(cmdsql, -1)

            ' Only one Read is made, so any further rows the query returns are ignored.
            If objReader.HasRows() Then
                objReader.Read()
                Call Gamen_Set(objReader)
            End If

            bRet = True
        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)
        Finally
            If Not objReader Is Nothing Then objReader.Dispose()
            db.Disconnect()
        End Try

        Return bRet
    End Function
    ''' <summary>
    ''' Uses a connection the caller has opened and neither connects nor disconnects it, so the
    ''' caller owns the connection and any transaction around it. Errors are logged and rethrown
    ''' rather than shown, so whenever this overload returns, it returns True.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean

        Dim objReader As OdbcDataReader = Nothing
        Dim cmdsql As String = ""
        Dim bRet As Boolean = False

        ' Reflection yields "Data_Set" here, and that name goes into the error log line.
        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        cmdsql = Sql_Select_Set()
        Try
            objReader = db.ExecuteSql2(cmdsql, -1)
            If objReader.HasRows() Then
                objReader.Read()
                Call Gamen_Set(objReader)
            End If

            ' The reader is disposed inside the Try before returning, which frees the caller's
            ' connection for its next command. The Catch disposes it on the error path.
            objReader.Dispose()
            bRet = True
        Catch ex As Exception
            If objReader IsNot Nothing Then objReader.Dispose()
            ' The log arguments are, in order: the client address, the browser name joined to its
            ' version, guserid, the page class name, the method name, ex.Source and ex.Message.
            ' They are filled into cm.ErrorLogMessageFormat.
            Dim userIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim userBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userIP, userBrowser, guserid, "J070311画", MethodName, ex.Source, ex.Message))
            Throw ex
        End Try

        Return bRet
    End Function
    ''' <summary>
    ''' Runs the update in its own connection and transaction: connect, begin, execute, commit,
    ''' disconnect. On any exception the Catch rolls back, disconnects, shows the message and
    ''' returns False.
    ''' </summary>
    Private Function Data_Update() As Boolean

        Dim cmdsql As String = ""
        Dim db As New OdbcDbIf
        Dim tran_f As Boolean = False
        Dim bRet As Boolean = False
        Dim dt As Date

        ' gupdchk(0) receives the new stamp before the update statement is built, and it keeps
        ' that value even when the update then fails.
        dt = Date.Now
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) plus the milliseconds padded to 3
        ' digits, cut to 20 characters. Example: 14:07:09 with 532 ms keeps "…14:07:095", while 7
        ' ms keeps "…14:07:090". Only the tenths digit of the milliseconds survives.
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' tran_f is set only after Connect succeeds, so a failed Connect skips the rollback
            ' and disconnect in the Catch. Because it is set before BeginTransaction, a failure
            ' there still leads to RollbackTransaction.
            tran_f = True

            db.BeginTransaction()

            cmdsql = Sql_Update_Set_01()

            ' A zero result is treated as a conflict with another user. The thrown message tells
            ' the user the data was already processed and to return to the menu, and it passes
            ' through the same Catch, so the transaction is rolled back.
            If db.ExecuteSql5(cmdsql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            'トランザクションコミット
            db.CommitTransaction()
            db.Disconnect()

            ' gupdchk(1) copies the new stamp, and the array is assigned back to Session only
            ' after commit. A failed update therefore leaves Session("UpdChk") unassigned by this
            ' call.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            bRet = True
        Catch ex As Exception
            If tran_f = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)
        End Try

        Return bRet
    End Function
    ''' <summary>
    ''' Runs the same update on the caller's connection, with no begin, commit, rollback or
    ''' disconnect here, so the caller starts and finishes any transaction. Failures are logged and
    ''' rethrown, so whenever this overload returns, it returns True.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim cmdsql As String = ""
        Dim bRet As Boolean = False
        Dim dt As Date

        Dim MethodName As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        ' Builds the same 20-character stamp as the other overload, before the statement is built.
        dt = Date.Now
        gupdchk(0) = dt.ToString("yyyy/MM/dd HH:mm:ss") & dt.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            cmdsql = Sql_Update_Set_01()

            If db.ExecuteSql5(cmdsql, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Session("UpdChk") is assigned here, before the caller commits, so a later rollback
            ' by the caller does not undo this assignment.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            bRet = True
        Catch ex As Exception
            Dim userIP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim userBrowser As String = Request.Browser.Browser & Request.Browser.Version
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, userIP, userBrowser, guserid, "J070311画", MethodName, ex.Source, ex.Message))
            ' The caller receives every exception, including the one for a zero result, and must
            ' roll back its own transaction.
            Throw ex
        End Try

        Return bRet
    End Function
End Class
