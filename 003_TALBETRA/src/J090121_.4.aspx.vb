' Fills a screen from one database row and writes a timestamped update back. On every request
' Page_Load restores the session parameters, copies them into page fields and builds gchkkey. Only
' on the first request does it set up the buttons and text boxes, fill the heading and the two
' master names, and call the parameterless Data_Set. That overload opens its own connection, reads
' the first row and passes it to Gamen_Set. The Data_Set and Data_Update overloads that take a db
' run on a connection the caller already holds and never close it. Data_Update writes into
' gupdchk, which Page_Load restores from Session("UpdChk"), and stores the new stamp back there.
Imports System.Data.Odbc
Imports System.Reflection
Imports System.Web
Imports System.Web.UI


Partial Public Class J090121画
    Inherits System.Web.UI.Page




    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Without the session parameters nothing below can run. Response.Redirect with one
        ' argument ends the response, so pm is never read when the session has expired.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            ' The session value must be a ClsCommon.Param_Struct, or the cast throws before any
            ' field is set.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        ' Page fields do not survive between requests, so these copies are taken on postbacks as
        ' well as on the first load. That keeps them available to the update methods.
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
        ' gchkkey joins fixed-width parts: a 4-digit year, a 6-digit year and month, and the two
        ' codes zero-padded to 2 and 3 digits. gdiv is padded to 2 digits. For example, codes 3
        ' and 12 become "03" and "012". Values wider than their padding make the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        '更新チェック用データの取得
        If Not Session("UpdChk") Is Nothing Then
            ' Only replaced when the session holds an array. Otherwise gupdchk keeps whatever
            ' value the field already has.
            gupdchk = DirectCast(Session("UpdChk"), String())
        End If

        '画面初期化
        If Not IsPostBack Then
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"

            'ロック時は編集ボタンを押せなくする
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False

                戻るボタン.OnClientClick = ""
            End If

            ' All 90 grid boxes, J0211 to J0556 across the 02, 03 and 05 groups, are read-only.
            ' Text001, Text002 and Text003 are not, so the focus loop below can land on one of
            ' them.
            NENDO.Visible = False
            J0211.ReadOnly = True
            J0212.ReadOnly = True
            J0213.ReadOnly = True
            J0214.ReadOnly = True
            J0215.ReadOnly = True
            J0216.ReadOnly = True
            J0221.ReadOnly = True
            J0222.ReadOnly = True
            J0223.ReadOnly = True
            J0224.ReadOnly = True
            J0225.ReadOnly = True
            J0226.ReadOnly = True
            J0231.ReadOnly = True
            J0232.ReadOnly = True
            J0233.ReadOnly = True
            J0234.ReadOnly = True
            J0235.ReadOnly = True
            J0236.ReadOnly = True
            J0241.ReadOnly = True
            J0242.ReadOnly = True
            J0243.ReadOnly = True
            J0244.ReadOnly = True
            J0245.ReadOnly = True
            J0246.ReadOnly = True
            J0251.ReadOnly = True
            J0252.ReadOnly = True
            J0253.ReadOnly = True
            J0254.ReadOnly = True
            J0255.ReadOnly = True
            J0256.ReadOnly = True
            J0311.ReadOnly = True
            J0312.ReadOnly = True
            J0313.ReadOnly = True
            J0314.ReadOnly = True
            J0315.ReadOnly = True
            J0316.ReadOnly = True
            J0321.ReadOnly = True
            J0322.ReadOnly = True
            J0323.ReadOnly = True
            J0324.ReadOnly = True
            J0325.ReadOnly = True
            J0326.ReadOnly = True
            J0331.ReadOnly = True
            J0332.ReadOnly = True
            J0333.ReadOnly = True
            J0334.ReadOnly = True
            J0335.ReadOnly = True
            J0336.ReadOnly = True
            J0341.ReadOnly = True
            J0342.ReadOnly = True
            J0343.ReadOnly = True
            J0344.ReadOnly = True
            J0345.ReadOnly = True
            J0346.ReadOnly = True
            J0351.ReadOnly = True
            J0352.ReadOnly = True
            J0353.ReadOnly = True
            J0354.ReadOnly = True
            J0355.ReadOnly = True
            J0356.ReadOnly = True
            J0511.ReadOnly = True
            J0512.ReadOnly = True
            J0513.ReadOnly = True
            J0514.ReadOnly = True
            J0515.ReadOnly = True
            J0516.ReadOnly = True
            J0521.ReadOnly = True
            J0522.ReadOnly = True
            J0523.ReadOnly = True
            J0524.ReadOnly = True
            J0525.ReadOnly = True
            J0526.ReadOnly = True
            J0531.ReadOnly = True
            J0532.ReadOnly = True
            J0533.ReadOnly = True
            J0534.ReadOnly = True
            J0535.ReadOnly = True
            J0536.ReadOnly = True
            J0541.ReadOnly = True
            J0542.ReadOnly = True
            J0543.ReadOnly = True
            J0544.ReadOnly = True
            J0545.ReadOnly = True
            J0546.ReadOnly = True
            J0551.ReadOnly = True
            J0552.ReadOnly = True
            J0553.ReadOnly = True
            J0554.ReadOnly = True
            J0555.ReadOnly = True
            J0556.ReadOnly = True


            ' Selecting the whole content on focus applies to the read-only grid boxes too, so
            ' their text can still be selected and copied.
            Text001.Attributes.Add("onfocus", "this.select();")
            J0211.Attributes.Add("onfocus", "this.select();")
            J0212.Attributes.Add("onfocus", "this.select();")
            J0213.Attributes.Add("onfocus", "this.select();")
            J0214.Attributes.Add("onfocus", "this.select();")
            J0215.Attributes.Add("onfocus", "this.select();")
            J0216.Attributes.Add("onfocus", "this.select();")
            J0221.Attributes.Add("onfocus", "this.select();")
            J0222.Attributes.Add("onfocus", "this.select();")
            J0223.Attributes.Add("onfocus", "this.select();")
            J0224.Attributes.Add("onfocus", "this.select();")
            J0225.Attributes.Add("onfocus", "this.select();")
            J0226.Attributes.Add("onfocus", "this.select();")
            J0231.Attributes.Add("onfocus", "this.select();")
            J0232.Attributes.Add("onfocus", "this.select();")
            J0233.Attributes.Add("onfocus", "this.select();")
            J0234.Attributes.Add("onfocus", "this.select();")
            J0235.Attributes.Add("onfocus", "this.select();")
            J0236.Attributes.Add("onfocus", "this.select();")
            J0241.Attributes.Add("onfocus", "this.select();")
            J0242.Attributes.Add("onfocus", "this.select();")
            J0243.Attributes.Add("onfocus", "this.select();")
            J0244.Attributes.Add("onfocus", "this.select();")
            J0245.Attributes.Add("onfocus", "this.select();")
            J0246.Attributes.Add("onfocus", "this.select();")
            J0251.Attributes.Add("onfocus", "this.select();")
            J0252.Attributes.Add("onfocus", "this.select();")
            J0253.Attributes.Add("onfocus", "this.select();")
            J0254.Attributes.Add("onfocus", "this.select();")
            J0255.Attributes.Add("onfocus", "this.select();")
            J0256.Attributes.Add("onfocus", "this.select();")

            J0311.Attributes.Add("onfocus", "this.select();")
            J0312.Attributes.Add("onfocus", "this.select();")
            J0313.Attributes.Add("onfocus", "this.select();")
            J0314.Attributes.Add("onfocus", "this.select();")
            J0315.Attributes.Add("onfocus", "this.select();")
            J0316.Attributes.Add("onfocus", "this.select();")
            J0321.Attributes.Add("onfocus", "this.select();")
            J0322.Attributes.Add("onfocus", "this.select();")
            J0323.Attributes.Add("onfocus", "this.select();")
            J0324.Attributes.Add("onfocus", "this.select();")
            J0325.Attributes.Add("onfocus", "this.select();")
            J0326.Attributes.Add("onfocus", "this.select();")
            J0331.Attributes.Add("onfocus", "this.select();")
            J0332.Attributes.Add("onfocus", "this.select();")
            J0333.Attributes.Add("onfocus", "this.select();")
            J0334.Attributes.Add("onfocus", "this.select();")
            J0335.Attributes.Add("onfocus", "this.select();")
            J0336.Attributes.Add("onfocus", "this.select();")
            J0341.Attributes.Add("onfocus", "this.select();")
            J0342.Attributes.Add("onfocus", "this.select();")
            J0343.Attributes.Add("onfocus", "this.select();")
            J0344.Attributes.Add("onfocus", "this.select();")
            J0345.Attributes.Add("onfocus", "this.select();")
            J0346.Attributes.Add("onfocus", "this.select();")
            J0351.Attributes.Add("onfocus", "this.select();")
            J0352.Attributes.Add("onfocus", "this.select();")
            J0353.Attributes.Add("onfocus", "this.select();")
            J0354.Attributes.Add("onfocus", "this.select();")
            J0355.Attributes.Add("onfocus", "this.select();")
            J0356.Attributes.Add("onfocus", "this.select();")

            Text003.Attributes.Add("onfocus", "this.select();")
            J0511.Attributes.Add("onfocus", "this.select();")
            J0512.Attributes.Add("onfocus", "this.select();")
            J0513.Attributes.Add("onfocus", "this.select();")
            J0514.Attributes.Add("onfocus", "this.select();")
            J0515.Attributes.Add("onfocus", "this.select();")
            J0516.Attributes.Add("onfocus", "this.select();")
            J0521.Attributes.Add("onfocus", "this.select();")
            J0522.Attributes.Add("onfocus", "this.select();")
            J0523.Attributes.Add("onfocus", "this.select();")
            J0524.Attributes.Add("onfocus", "this.select();")
            J0525.Attributes.Add("onfocus", "this.select();")
            J0526.Attributes.Add("onfocus", "this.select();")
            J0531.Attributes.Add("onfocus", "this.select();")
            J0532.Attributes.Add("onfocus", "this.select();")
            J0533.Attributes.Add("onfocus", "this.select();")
            J0534.Attributes.Add("onfocus", "this.select();")
            J0535.Attributes.Add("onfocus", "this.select();")
            J0536.Attributes.Add("onfocus", "this.select();")
            J0541.Attributes.Add("onfocus", "this.select();")
            J0542.Attributes.Add("onfocus", "this.select();")
            J0543.Attributes.Add("onfocus", "this.select();")
            J0544.Attributes.Add("onfocus", "this.select();")
            J0545.Attributes.Add("onfocus", "this.select();")
            J0546.Attributes.Add("onfocus", "this.select();")
            J0551.Attributes.Add("onfocus", "this.select();")
            J0552.Attributes.Add("onfocus", "this.select();")
            J0553.Attributes.Add("onfocus", "this.select();")
            J0554.Attributes.Add("onfocus", "this.select();")
            J0555.Attributes.Add("onfocus", "this.select();")
            J0556.Attributes.Add("onfocus", "this.select();")
            Text002.Attributes.Add("onfocus", "this.select();")


            ' gﾈﾝﾄﾞ is passed as an eight-digit yyyyMMdd string, and 年度 is appended to the result.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
            NENDO.Visible = False

            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度　国民健康保険組合療養給付費補助金対象費用額算出表（従来分）"


            ' The codes are padded here because the same text is used in the lookup filter below.
            ' For example, 3 becomes "03" and the filter reads "TCD = 03".
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer name is looked up with both codes, for example "HCD = 012 and TCD = 03".
            ' The same insurer number under another prefecture is therefore not matched.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")

            ' Uses the overload that opens and closes its own connection, since no transaction is
            ' involved on first display.
            Call Data_Set()

            ' Only direct children of each top-level page control are checked, so text boxes
            ' nested deeper are never candidates. Controls are typed as Object, so Visible,
            ' ReadOnly and Focus are resolved at run time.
            Dim c As Object
            For Each c In Me.Page.Controls
                Dim t As Object
                For Each t In c.Controls
                    ' The type is matched by its full name string. A class derived from TextBox
                    ' therefore does not qualify.
                    If t.GetType.ToString = "System.Web.UI.WebControls.TextBox" Then
                        If t.Visible = True And t.ReadOnly = False Then
                            ' Exit For leaves only the inner loop, so the outer loop goes on to
                            ' the next container and may call Focus again there.
                            t.Focus()
                            Exit For
                        End If
                    End If
                Next

            Next c

        End If

    End Sub

    ''' <summary>
    ''' データセット
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Set() As Boolean

        ' The reader and connection are released in Finally, whether the query succeeds, finds no
        ' rows or throws.
        Dim rs as OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim db As New OdbcDbIf

        ' The result stays False unless every step below finishes.
        Data_Set = False

        '照会
        SqlStr = Sql_Select_Set()
        Try
            db.Connect("kokuho", "kokuho", "<DB_PASSWORD>", -1)
            rs =  db.ExecuteSql2(SqlStr, -1)
            ' Only the first row is read. When there are no rows, the controls keep their defaults
            ' and the function still returns True.
            If rs.HasRows = True Then
                 rs.Read()
                '画面へデータセット
                Gamen_Set(rs)
            End If

            Data_Set = True
        Catch ex As Exception
            ' The error is shown to the user, not rethrown. Exit Function still runs the Finally
            ' block, and the result stays False.
            JMsgBox("Data_Set", ex.Message)
            Exit Function
        Finally
            ' rs is still Nothing if Connect or ExecuteSql2 failed, hence the check before
            ' Dispose.
            If Not rs Is Nothing Then rs.Dispose()
            db.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' データ取得処理(トランザクション)
    ''' </summary>
    ''' <param name="db">DB</param>
    ''' <returns>処理結果　TRUE:正常終了    FALSE:エラー</returns>
    ''' <remarks></remarks>
    Private Function Data_Set(ByVal db As OdbcDbIf) As Boolean


        ' Unlike the parameterless overload, this one never connects or disconnects. The caller
        ' owns db and its transaction, and this method only disposes the reader it opened.
        Dim rs As OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim MethodName As String = ""

        Data_Set = False
        ' The method name is taken by reflection, so the log line names this overload.
        MethodName = MethodBase.GetCurrentMethod().Name

        '照会
        SqlStr = Sql_Select_Set()
        Try
            rs = db.ExecuteSql2(SqlStr, -1)
            If rs.HasRows = True Then
                 rs.Read()
                '画面へデータセット
                Gamen_Set(rs)
            End If
            ' The reader is closed before returning, so the caller's connection can run its next
            ' command.
            rs.Dispose()
            Data_Set = True
        Catch ex As Exception
            ' The reader is disposed on the error path as well. The error is then logged with the
            ' client address, the browser name and version, the user id, the page and the method.
            ' After that it is rethrown so the caller can end its transaction.
            If rs IsNot Nothing Then rs.Dispose()
            Dim ErrUserHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim ErrUserAgent As String = Request.Browser.Browser + Request.Browser.Version

            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ErrUserHostAddress, ErrUserAgent, guserid, "J090121画", MethodName, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' 更新処理
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Data_Update(ByVal db As OdbcDbIf) As Boolean

        Dim SqlStrT As String = ""
        Dim MethodName As String = ""

        ' False is returned only if no exception occurs and the update still fails. Every failure
        ' path below throws instead.
        Data_Update = False
        MethodName = MethodBase.GetCurrentMethod().Name

        '更新チェック用ｼｽﾃﾑ日付の取得
        Dim SysDate As DateTime = DateTime.Now
        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) plus the millisecond count padded to
        ' 3 digits, cut to 20 characters, so only the first digit of the milliseconds is kept. For
        ' example, 45 ms and 7 ms give "...:ss0". The length is always at least
        ' 20 because the millisecond count has at least one digit.
        gupdchk(0) = SysDate.ToString("yyyy/MM/dd HH:mm:ss") & SysDate.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            SqlStrT = Sql_Update_Set_01()
            ' A zero result means the update statement matched no row. It is raised as an error
            ' telling the user that another user has processed the data and they should return to
            ' the menu.
            If db.ExecuteSql5(SqlStrT, -1) = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' The new stamp is copied into slot 1 and saved in the session. The next request's
            ' Page_Load then restores the stamp that was just written.
            gupdchk(1) = gupdchk(0) '更新後のタイムスタンプ更新
            Session("UpdChk") = gupdchk
            Data_Update = True

        Catch ex As Exception
            Dim ErrUserHostAddress As String = HttpContext.Current.Request.UserHostAddress
            Dim ErrUserAgent As String = Request.Browser.Browser + Request.Browser.Version

            ' Logged with the same fields as in Data_Set, then rethrown so the caller can roll
            ' back. The session keeps its previous array, because the assignment above was
            ' skipped.
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, ErrUserHostAddress, ErrUserAgent, guserid, "J090121画", MethodName, ex.Source, ex.Message))
            Throw ex
        End Try

    End Function


End Class
