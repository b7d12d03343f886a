' Fills and saves one record, headed as the 療養給付費負担金対象給付費算出表, for the prefecture, insurer, fiscal
' year and month held in the session's Param structure. Page_Load copies the Param fields into
' page-level variables and builds the check key gchkkey. On the first request it sets up read-only
' boxes, select-on-focus, the code and name boxes and the heading, then calls Data_Set to fill the
' form from the first row of one SELECT through Gamen_Set. Data_Update writes a new stamp into
' gupdchk(0), runs one UPDATE, and only on a non-zero result copies the stamp into gupdchk(1) and
' stores the array in Session("UpdChk"). Both have one overload that opens its own "kokuho"
' connection and shows errors, and one that uses the caller's OdbcDbIf, logs the error and
' rethrows it.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.Odbc
Imports System.Reflection

Partial Public Class J07025画
    Inherits System.Web.UI.Page

    '検索キー項目

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Declared as Object so the focus loop below can read Controls, Visible and ReadOnly
        ' through late binding on controls of any type.
        Dim ctl As Object
        Dim ctl2 As Object
        ' Without a Param structure in the session, the page has none of its keys, so the user is
        ' sent to the login page with mode=timeout; the single-argument Redirect ends the
        ' response, so the lines below do not run in that case.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If
        ' These copies are made on every request, postbacks included, so handlers such as
        ' Data_Update see the current session values.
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


        ' Each part has a minimum width, not a fixed one. For example, fiscal year 2023-04-01,
        ' month 2023-05, prefecture 1, insurer 7 and gdiv 3 give "2023" + "202305" + "01" + "007"
        ' + "03" = "20232023050100703", 17 characters; a prefecture of 123 would make the key one
        ' character longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' gupdchk keeps whatever the session holds; if the session has no UpdChk, it is not
        ' assigned here, and Data_Update needs it to hold at least two elements.
        If Not Session("UpdChk") Is Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If


        ' The set-up below runs only on the first request; on postbacks the controls keep their
        ' view-state values and the form is not reloaded from the database.
        If Not IsPostBack Then
            ' Leaving without saving asks for confirmation in the browser; if the user cancels,
            ' the click returns false and no postback happens.
            Me.戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            'アクセス権チェック
            If pm.gLock = 1 Then
                ' With gLock equal to 1, the register and check buttons are hidden and the back
                ' button loses its confirmation, because nothing on the page can be saved.
                Me.登録ボタン.Visible = False
                Me.ﾁｪｯｸボタン.Visible = False
                Me.戻るボタン.OnClientClick = ""
            End If

            '読み取り専用
            Me.J0001.ReadOnly = True
            ' The boxes listed in this block, together with J0001 above, become read-only; the
            ' focus loop below skips them when it chooses where the cursor starts.
            Me.J0013.ReadOnly = True
            Me.J0018.ReadOnly = True
            Me.J0019.ReadOnly = True
            Me.J0021.ReadOnly = True
            Me.J0022.ReadOnly = True
            Me.J0023.ReadOnly = True
            Me.J0025.ReadOnly = True
            Me.J0026.ReadOnly = True
            Me.J0027.ReadOnly = True
            Me.J0028.ReadOnly = True
            Me.J0029.ReadOnly = True
            Me.J0033.ReadOnly = True
            Me.J0038.ReadOnly = True
            Me.J0039.ReadOnly = True
            Me.J0041.ReadOnly = True
            Me.J0042.ReadOnly = True
            Me.J0043.ReadOnly = True
            Me.J0045.ReadOnly = True
            Me.J0046.ReadOnly = True
            Me.J0047.ReadOnly = True
            Me.J0048.ReadOnly = True
            Me.J0049.ReadOnly = True
            Me.J0053.ReadOnly = True
            Me.J0058.ReadOnly = True
            Me.J0059.ReadOnly = True
            Me.J0061.ReadOnly = True
            Me.J0062.ReadOnly = True
            Me.J0073.ReadOnly = True
            Me.J0078.ReadOnly = True
            Me.J0079.ReadOnly = True
            Me.J0081.ReadOnly = True
            Me.J0082.ReadOnly = True
            Me.J0083.ReadOnly = True
            Me.J0085.ReadOnly = True
            Me.J0086.ReadOnly = True
            Me.J0088.ReadOnly = True
            Me.J0089.ReadOnly = True
            Me.J0093.ReadOnly = True
            Me.J0098.ReadOnly = True
            Me.J0099.ReadOnly = True
            Me.J0101.ReadOnly = True
            Me.J0102.ReadOnly = True
            Me.J0103.ReadOnly = True
            Me.J0105.ReadOnly = True
            Me.J0106.ReadOnly = True
            Me.J0108.ReadOnly = True
            Me.J0109.ReadOnly = True
            Me.J0113.ReadOnly = True
            Me.J0118.ReadOnly = True
            Me.J0119.ReadOnly = True
            Me.J0121.ReadOnly = True
            Me.J0122.ReadOnly = True
            Me.J0133.ReadOnly = True
            Me.J0138.ReadOnly = True
            Me.J0139.ReadOnly = True
            Me.J0143.ReadOnly = True
            Me.J0148.ReadOnly = True
            Me.J0149.ReadOnly = True
            Me.J0151.ReadOnly = True
            Me.J0152.ReadOnly = True
            Me.J0163.ReadOnly = True
            Me.J0168.ReadOnly = True
            Me.J0169.ReadOnly = True
            Me.J0173.ReadOnly = True
            Me.J0178.ReadOnly = True
            Me.J0179.ReadOnly = True
            Me.J0181.ReadOnly = True
            Me.J0182.ReadOnly = True
            Me.J0191.ReadOnly = True
            Me.J0192.ReadOnly = True
            Me.J0193.ReadOnly = True

            ' Selecting the whole text on focus lets a typed value replace the old one, in the
            ' read-only boxes as well as the editable ones.
            Me.J0001.Attributes.Add("onfocus", "this.select();")
            Me.J0011.Attributes.Add("onfocus", "this.select();")
            Me.J0012.Attributes.Add("onfocus", "this.select();")
            Me.J0013.Attributes.Add("onfocus", "this.select();")
            Me.J0015.Attributes.Add("onfocus", "this.select();")
            Me.J0016.Attributes.Add("onfocus", "this.select();")
            Me.J0017.Attributes.Add("onfocus", "this.select();")
            Me.J0018.Attributes.Add("onfocus", "this.select();")
            Me.J0019.Attributes.Add("onfocus", "this.select();")
            Me.J0021.Attributes.Add("onfocus", "this.select();")
            Me.J0022.Attributes.Add("onfocus", "this.select();")
            Me.J0023.Attributes.Add("onfocus", "this.select();")
            Me.J0025.Attributes.Add("onfocus", "this.select();")
            Me.J0026.Attributes.Add("onfocus", "this.select();")
            Me.J0027.Attributes.Add("onfocus", "this.select();")
            Me.J0028.Attributes.Add("onfocus", "this.select();")
            Me.J0029.Attributes.Add("onfocus", "this.select();")
            Me.J0031.Attributes.Add("onfocus", "this.select();")
            Me.J0032.Attributes.Add("onfocus", "this.select();")
            Me.J0033.Attributes.Add("onfocus", "this.select();")
            Me.J0035.Attributes.Add("onfocus", "this.select();")
            Me.J0036.Attributes.Add("onfocus", "this.select();")
            Me.J0037.Attributes.Add("onfocus", "this.select();")
            Me.J0038.Attributes.Add("onfocus", "this.select();")
            Me.J0039.Attributes.Add("onfocus", "this.select();")
            Me.J0041.Attributes.Add("onfocus", "this.select();")
            Me.J0042.Attributes.Add("onfocus", "this.select();")
            Me.J0043.Attributes.Add("onfocus", "this.select();")
            Me.J0045.Attributes.Add("onfocus", "this.select();")
            Me.J0046.Attributes.Add("onfocus", "this.select();")
            Me.J0047.Attributes.Add("onfocus", "this.select();")
            Me.J0048.Attributes.Add("onfocus", "this.select();")
            Me.J0049.Attributes.Add("onfocus", "this.select();")
            Me.J0051.Attributes.Add("onfocus", "this.select();")
            Me.J0052.Attributes.Add("onfocus", "this.select();")
            Me.J0053.Attributes.Add("onfocus", "this.select();")
            Me.J0055.Attributes.Add("onfocus", "this.select();")
            Me.J0056.Attributes.Add("onfocus", "this.select();")
            Me.J0057.Attributes.Add("onfocus", "this.select();")
            Me.J0058.Attributes.Add("onfocus", "this.select();")
            Me.J0059.Attributes.Add("onfocus", "this.select();")
            Me.J0061.Attributes.Add("onfocus", "this.select();")
            Me.J0062.Attributes.Add("onfocus", "this.select();")
            Me.J0071.Attributes.Add("onfocus", "this.select();")
            Me.J0072.Attributes.Add("onfocus", "this.select();")
            Me.J0073.Attributes.Add("onfocus", "this.select();")
            Me.J0075.Attributes.Add("onfocus", "this.select();")
            Me.J0076.Attributes.Add("onfocus", "this.select();")
            Me.J0078.Attributes.Add("onfocus", "this.select();")
            Me.J0079.Attributes.Add("onfocus", "this.select();")
            Me.J0081.Attributes.Add("onfocus", "this.select();")
            Me.J0082.Attributes.Add("onfocus", "this.select();")
            Me.J0083.Attributes.Add("onfocus", "this.select();")
            Me.J0085.Attributes.Add("onfocus", "this.select();")
            Me.J0086.Attributes.Add("onfocus", "this.select();")
            Me.J0088.Attributes.Add("onfocus", "this.select();")
            Me.J0089.Attributes.Add("onfocus", "this.select();")
            Me.J0091.Attributes.Add("onfocus", "this.select();")
            Me.J0092.Attributes.Add("onfocus", "this.select();")
            Me.J0093.Attributes.Add("onfocus", "this.select();")
            Me.J0095.Attributes.Add("onfocus", "this.select();")
            Me.J0096.Attributes.Add("onfocus", "this.select();")
            Me.J0098.Attributes.Add("onfocus", "this.select();")
            Me.J0099.Attributes.Add("onfocus", "this.select();")
            Me.J0101.Attributes.Add("onfocus", "this.select();")
            Me.J0102.Attributes.Add("onfocus", "this.select();")
            Me.J0103.Attributes.Add("onfocus", "this.select();")
            Me.J0105.Attributes.Add("onfocus", "this.select();")
            Me.J0106.Attributes.Add("onfocus", "this.select();")
            Me.J0108.Attributes.Add("onfocus", "this.select();")
            Me.J0109.Attributes.Add("onfocus", "this.select();")
            Me.J0111.Attributes.Add("onfocus", "this.select();")
            Me.J0112.Attributes.Add("onfocus", "this.select();")
            Me.J0113.Attributes.Add("onfocus", "this.select();")
            Me.J0115.Attributes.Add("onfocus", "this.select();")
            Me.J0116.Attributes.Add("onfocus", "this.select();")
            Me.J0118.Attributes.Add("onfocus", "this.select();")
            Me.J0119.Attributes.Add("onfocus", "this.select();")
            Me.J0121.Attributes.Add("onfocus", "this.select();")
            Me.J0122.Attributes.Add("onfocus", "this.select();")
            Me.J0131.Attributes.Add("onfocus", "this.select();")
            Me.J0132.Attributes.Add("onfocus", "this.select();")
            Me.J0133.Attributes.Add("onfocus", "this.select();")
            Me.J0135.Attributes.Add("onfocus", "this.select();")
            Me.J0136.Attributes.Add("onfocus", "this.select();")
            Me.J0137.Attributes.Add("onfocus", "this.select();")
            Me.J0138.Attributes.Add("onfocus", "this.select();")
            Me.J0139.Attributes.Add("onfocus", "this.select();")
            Me.J0141.Attributes.Add("onfocus", "this.select();")
            Me.J0142.Attributes.Add("onfocus", "this.select();")
            Me.J0143.Attributes.Add("onfocus", "this.select();")
            Me.J0145.Attributes.Add("onfocus", "this.select();")
            Me.J0146.Attributes.Add("onfocus", "this.select();")
            Me.J0147.Attributes.Add("onfocus", "this.select();")
            Me.J0148.Attributes.Add("onfocus", "this.select();")
            Me.J0149.Attributes.Add("onfocus", "this.select();")
            Me.J0151.Attributes.Add("onfocus", "this.select();")
            Me.J0152.Attributes.Add("onfocus", "this.select();")
            Me.J0161.Attributes.Add("onfocus", "this.select();")
            Me.J0162.Attributes.Add("onfocus", "this.select();")
            Me.J0163.Attributes.Add("onfocus", "this.select();")
            Me.J0165.Attributes.Add("onfocus", "this.select();")
            Me.J0166.Attributes.Add("onfocus", "this.select();")
            Me.J0167.Attributes.Add("onfocus", "this.select();")
            Me.J0168.Attributes.Add("onfocus", "this.select();")
            Me.J0169.Attributes.Add("onfocus", "this.select();")
            Me.J0171.Attributes.Add("onfocus", "this.select();")
            Me.J0172.Attributes.Add("onfocus", "this.select();")
            Me.J0173.Attributes.Add("onfocus", "this.select();")
            Me.J0175.Attributes.Add("onfocus", "this.select();")
            Me.J0176.Attributes.Add("onfocus", "this.select();")
            Me.J0177.Attributes.Add("onfocus", "this.select();")
            Me.J0178.Attributes.Add("onfocus", "this.select();")
            Me.J0179.Attributes.Add("onfocus", "this.select();")
            Me.J0181.Attributes.Add("onfocus", "this.select();")
            Me.J0182.Attributes.Add("onfocus", "this.select();")
            Me.J0191.Attributes.Add("onfocus", "this.select();")
            Me.J0192.Attributes.Add("onfocus", "this.select();")
            Me.J0193.Attributes.Add("onfocus", "this.select();")
            Me.TCD.Attributes.Add("onfocus", "this.select();")
            Me.TNM.Attributes.Add("onfocus", "this.select();")
            Me.HCD.Attributes.Add("onfocus", "this.select();")
            Me.HNM.Attributes.Add("onfocus", "this.select();")

            ' The codes are zero-padded, so prefecture 1 shows as "01" and insurer 7 as "007"; the
            ' same padded text is used in the name look-ups below.
            Me.TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            Me.HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")

            ' The condition is built by joining the padded box text directly into the string,
            ' giving for example "TCD = 01" and "HCD = 007 and TCD = 01".
            Me.TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & Me.TCD.Text, "")
            Me.HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & Me.HCD.Text & " and TCD = " & Me.TCD.Text, "")

            ' NENDO gets the fiscal-year text but is hidden, so only the heading below shows the
            ' year to the user.
            Me.NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            Me.NENDO.Visible = False

            ' The fiscal year goes into the call as an eight-digit yyyyMMdd string, and the fixed
            ' title is added after the result.
            Me.見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度　療養給付費負担金対象給付費算出表"

            ' Data_Set is called before the focus loop, and its return value is not checked; on
            ' failure it has already reported the error itself.
            Call Data_Set()

            '初期フォーカス
            For Each ctl In Me.Page.Controls
                ' Only the page's top-level controls and their direct children are searched, so a
                ' TextBox nested deeper is never picked.
                For Each ctl2 In ctl.Controls
                    ' The type name must match exactly, so a control of a class derived from
                    ' TextBox does not match.
                    If ctl2.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        ' And evaluates both sides, which works here because every control that
                        ' reaches this test is a TextBox and has ReadOnly.
                        If ctl2.Visible = True And ctl2.ReadOnly = False Then
                            ctl2.Focus()
                            ' Exit For leaves only the inner loop, so the outer loop carries on
                            ' with the next top-level control.
                            Exit For
                        End If
                    End If
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Opens its own connection, fills the form from the first row the SELECT returns, and returns
    ''' True when no exception occurs, including when there are no rows.
    ''' </summary>
    Private Function Data_Set() As Boolean
        Dim sysHDR As OdbcDataReader = Nothing
        Dim sqlWk As String = ""
        Dim odbc As New OdbcDbIf

        Data_Set = False

        sqlWk = Sql_Select_Set()            'Select文取得部分呼び出し

        Try
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            sysHDR = odbc.ExecuteSql2(sqlWk, -1)
            ' When there are no rows, Gamen_Set is not called and the form keeps its initial
            ' values; when there are several, only the first is used.
            If sysHDR.HasRows = True Then
                sysHDR.Read()

                Call Gamen_Set(sysHDR)

            End If

            ' The Finally block still runs after this Exit Function, so the reader is disposed and
            ' the connection closed on both paths.
            Data_Set = True
            Exit Function

        Catch ex As Exception
            ' Errors are shown through JMsgBox with the method label and are not rethrown, so
            ' Page_Load continues with a False result.
            Call JMsgBox("Data_Set", ex.Message)
            Exit Function

        Finally
            ' The reader stays Nothing if ExecuteSql2 failed, which is why it is tested before
            ' Dispose.
            If Not sysHDR Is Nothing Then sysHDR.Dispose()
            odbc.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' Same read as the overload above, but on the caller's OdbcDbIf, which this method neither
    ''' opens nor closes.
    ''' </summary>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean
        Dim sysHDR As OdbcDataReader = Nothing
        Dim sqlWk As String = ""

        Data_Set = False
        ' Taken by reflection so the log line names this method, here "Data_Set".
        Dim thisMeth As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        sqlWk = Sql_Select_Set()            'Select文取得部分呼び出し

        Try
            sysHDR = db.ExecuteSql2(sqlWk, -1)
            If sysHDR.HasRows = True Then
                sysHDR.Read()

                Call Gamen_Set(sysHDR)

            End If

            ' The reader is disposed here on success and in the Catch block on failure, because
            ' there is no Finally.
            sysHDR.Dispose()
            Data_Set = True
            Exit Function

        Catch ex As Exception
            If sysHDR IsNot Nothing Then sysHDR.Dispose()
            Dim IP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim BR As String = Request.Browser.Browser & Request.Browser.Version
            ' The log line joins the client address, browser name and version, user id, page name,
            ' method name and the exception's source and message in the format
            ' cm.ErrorLogMessageFormat gives.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IP, BR, guserid, "J07025画", thisMeth, ex.Source, ex.Message))
            ' Rethrown so the caller that owns db can decide whether to roll back.
            Throw ex

        End Try


    End Function

    ''' <summary>
    ''' Writes the form through one UPDATE in its own transaction and returns True only when that
    ''' statement reports a non-zero result and the commit succeeds.
    ''' </summary>
    Private Function Data_Update() As Boolean
        Dim sqlKHK As String = ""
        Dim odbc As New OdbcDbIf
        Dim bConn As Boolean = False
        Data_Update = False

        Dim dtNow As DateTime = DateTime.Now
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by the millisecond
        ' value padded to 3 digits, cut to 20 characters, so only the tenths digit survives. For example,
        ' 2024/01/05 09:30:15 at 250 ms gives "2024/01/05 09:30:152", at 700 ms it gives
        ' "2024/01/05 09:30:157" and at 7 ms "...:150". The millisecond always adds at least one digit, so the
        ' Substring call never runs short. gupdchk must already hold at least two elements from
        ' Session("UpdChk"), because this runs before the Try block.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            odbc.Connect("kokuho", "kokuho", "kokuho", -1)
            ' bConn records that Connect succeeded, so the Catch block only rolls back and
            ' disconnects a connection that was actually opened.
            bConn = True

            odbc.BeginTransaction()

            sqlKHK = Sql_Update_Set_01()
            ' A return of 0 from ExecuteSql5 is treated as another user having changed the record;
            ' the thrown message tells the user to go back to the menu, and the Catch block rolls
            ' back.
            If odbc.ExecuteSql5(sqlKHK, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The session is updated only after the commit, so a failed update never stores the
            ' new stamp as the last written one.
            odbc.CommitTransaction()
            odbc.Disconnect()
            ' After a save, gupdchk(1) holds the stamp that was just written, and the array goes
            ' back into the session for the next request.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
            Exit Function

        Catch ex As Exception
            ' The stamp already placed in gupdchk(0) is left there, but gupdchk(1) and the session
            ' are not updated on this path.
            If bConn Then
                odbc.RollbackTransaction()
                odbc.Disconnect()
            End If
            ' Errors are shown with a method label and False is returned; nothing is rethrown.
            Call JMsgBox("Data_Updatet", ex.Message)
            Exit Function
        End Try

    End Function


    ''' <summary>
    ''' Same update as the overload above, but on the caller's OdbcDbIf with no transaction calls of
    ''' its own, so the caller commits or rolls back.
    ''' </summary>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean
        Dim sqlVHK As String = ""
        Data_Update = False
        Dim thisMeth As String = System.Reflection.MethodBase.GetCurrentMethod.Name

        Dim dtNow As DateTime = DateTime.Now
        ' Builds the same 20-character stamp as in the overload above, before the Try block.
        gupdchk(0) = dtNow.ToString("yyyy/MM/dd HH:mm:ss") & dtNow.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            sqlVHK = Sql_Update_Set_01()
            ' A zero result throws the same message as the other overload; here it reaches the
            ' Catch below, is logged and is rethrown to the caller.
            If db.ExecuteSql5(sqlVHK, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If
            ' The session gets the new stamp as soon as the statement succeeds, before the
            ' caller's transaction has been committed.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            Data_Update = True
            Exit Function

        Catch ex As Exception
            Dim IP As String = System.Web.HttpContext.Current.Request.UserHostAddress
            Dim BR As String = Request.Browser.Browser & Request.Browser.Version
            ' The log line has the same layout as in Data_Set, with this method's name taken by
            ' reflection.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, IP, BR, guserid, "J07025画", thisMeth, ex.Source, ex.Message))
            ' Rethrown so the caller that owns the transaction can roll it back.
            Throw ex

        End Try

    End Function


End Class
