' Loads one record of a form into a web page for the prefecture and insurer held in the session,
' and writes changes back over ODBC. Page_Load checks the session and copies its parameters into
' page fields. On first load it also sets read-only and focus behaviour, headings and names, then
' calls Data_Set, which reads the first row of Sql_Select_Set's result into the controls through
' Gamen_Set. The Data_Update pair runs Sql_Update_Set_01, treats a returned count of zero as a
' conflict, and keeps the stamp pair in gupdchk in step with Session("UpdChk"). The overloads that
' take a db work on the caller's open connection and log and rethrow, while the others open their
' own connection and report errors through JMsgBox.
Imports System.Data.Odbc
Partial Public Class J070411画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs on every request. The session check and the copy of the parameters happen on postbacks
    ''' too, so the page fields are filled before any button handler runs; control setup and loading
    ''' happen only on the first request.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        '個別設定(共通)

        'ログインチェック -------> 
        If Session("Param") Is Nothing Then
            ' Response.Redirect with a single argument ends the response. Because of that, the
            ' parameter reads below are not reached when the session holds no Param.
            Response.Redirect("../KLKYO/login.aspx?mode=timeout") 'ログインへ遷移
        Else
            ' pm is only assigned here, so the reads that follow depend on the redirect above
            ' having stopped the request in the other branch.
            pm = CType(Session("Param"), ClsCommon.Param_Struct)
        End If

        'パラメータ情報取得
        guserid = pm.guserid                            'ユーザーＩＤ
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ        '道府県番号
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ          '保険者番号
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ                      '年月
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ                          '年度
        gdiv = pm.gdiv                            'データ区分
        gmenu = pm.gmenu
        gikbn1 = pm.gikbn1                        '医療機関コード区分1
        gikbn2 = pm.gikbn2                        '医療機関コード区分2
        gikbn3 = pm.gikbn3                        '医療機関コード区分3
        gskbn1 = pm.gskbn1                        'サブメニュー区分1
        gskbn2 = pm.gskbn2                        'サブメニュー区分2
        gskbn3 = pm.gskbn3                        'サブメニュー区分3
        ' The key is built from fixed-width parts: a four-digit year, a six-digit year and month,
        ' a 2-digit prefecture, a 3-digit insurer and a 2-digit data division, 17 characters in
        ' all. For example, prefecture 1, insurer 5 and division 3 add "01", "005" and "03" after
        ' the ten date digits.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") _
                & gﾈﾝｹﾞﾂ.ToString("yyyyMM") _
                & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") _
                & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") _
                & gdiv.ToString("d2")

        ' gupdchk keeps whatever the class already holds when the session has no UpdChk array. The
        ' Data_Update methods write into it by index, so the array must exist before they run.
        If Session("UpdChk") IsNot Nothing Then
            gupdchk = CType(Session("UpdChk"), String())
        End If

        ' The setup below runs only on the first request. On postbacks the control state restored
        ' by ASP.NET is kept, and Data_Set is not called again.
        If Not IsPostBack Then
            '起動時処理
            '前ページから値がPOSTされた時の処理 
            戻るボタン.OnClientClick = "return confirm('データの登録がされていません。よろしいですか？');"
            '画面項目のロック
            If pm.gLock = 1 Then
                登録ボタン.Visible = False
                ﾁｪｯｸボタン.Visible = False
                戻るボタン.OnClientClick = ""
            End If

            ' KBN and NENDO are made read-only or hidden here, and the listed J boxes become
            ' read-only. Boxes that are left out of this list, such as J0011 and J0012, stay
            ' editable.
            KBN.ReadOnly = True
            KBN.Visible = False
            NENDO.Visible = False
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

            ' Selecting the whole text on focus lets a typed value replace the old one. This is
            ' added to read-only boxes as well as editable ones.
            KBN.Attributes.Add("onfocus", "this.select();")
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

            ' gﾈﾝﾄﾞ is passed as an eight-digit yyyyMMdd string. The label is hidden again on the
            ' next line, so its text is set but not shown.
            NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
            NENDO.Visible = False
            見出し.Text = cm.GetWarekiR(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" & ChrW(&H3000) & "国民健康保険組合療養給付費補助金対象給付費算出表"

            ' The submenu code picks the form name and the sub-heading. Codes "7411" to "7419" map
            ' to parts 1 to 9, and "741A" continues the series as part 10. Any other code blanks
            ' both labels instead of keeping old text.
            Select Case gskbn1
                Case "7411"
                    様式名.Text = "様式第７－４（その１－１）"
                    見出し２.Text = "（国保組合従来分（平成27年度以前分再掲）／未就学児分）"
                Case "7412"
                    様式名.Text = "様式第７－４（その１－２）"
                    見出し２.Text = "（国保組合従来分（平成28年度分再掲）／未就学児分）"
                Case "7413"
                    様式名.Text = "様式第７－４（その１－３）"
                    見出し２.Text = "（国保組合従来分（平成29年度分再掲）／未就学児分）"
                Case "7414"
                    様式名.Text = "様式第７－４（その１－４）"
                    見出し２.Text = "（国保組合従来分（平成30年度分再掲）／未就学児分）"
                Case "7415"
                    様式名.Text = "様式第７－４（その１－５）"
                    見出し２.Text = "（国保組合従来分（令和１年度分再掲）／未就学児分）"

                Case "7416"
                    様式名.Text = "様式第７－４（その１－６）"
                    見出し２.Text = "（国保組合従来分（令和２年度分再掲）／未就学児分）"

                Case "7417"
                    様式名.Text = "様式第７－４（その１－７）"
                    見出し２.Text = "（国保組合従来分（令和３年度分再掲）／未就学児分）"

                Case "7418"
                    様式名.Text = "様式第７－４（その１－８）"
                    見出し２.Text = "（国保組合従来分（令和４年度分再掲）／未就学児分）"

                Case "7419"
                    様式名.Text = "様式第７－４（その１－９）"
                    見出し２.Text = "（国保組合従来分（令和５年度分再掲）／未就学児分）"
                Case "741A"
                    様式名.Text = "様式第７－４（その１－１０）"
                    見出し２.Text = "（国保組合従来分（令和６年度分再掲）／未就学児分）"

                Case Else
                    様式名.Text = ""
                    見出し２.Text = ""
            End Select

            ' The prefecture number is padded to two digits, so 1 shows as "01". That padded text
            ' is reused in both lookup conditions below.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            ' The condition is built by string concatenation with the value unquoted. With TCD
            ' "01" it reads "TCD = 01".
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " + TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            ' The insurer number is padded to three digits, so 5 gives "005". The lookup condition
            ' becomes "HCD = 005 and TCD = 01" for that example, which ties the insurer name to
            ' both codes.
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " + HCD.Text + " and TCD = " + TCD.Text, "")

            'データセット
            Data_Set()

            ' Only the direct children of each top-level page control are scanned, one level deep.
            ' Boxes nested deeper are not considered for the initial focus.
            Dim c As Object
            Dim d As Object
            For Each c In Page.Controls
                For Each d In c.Controls

                    ' The type is compared by its full name, so only plain TextBox controls match
                    ' and subclasses of TextBox are skipped. The Visible and ReadOnly members are
                    ' then reached through late binding on Object.
                    If d.GetType().ToString() = "System.Web.UI.WebControls.TextBox" Then
                        ' Exit For leaves only the inner loop, so the outer loop moves on to the
                        ' next top-level control. That control can then call Focus on its own
                        ' first editable box as well.
                        If d.Visible = True And d.ReadOnly = False Then d.Focus() : Exit For
                    End If

                Next
            Next

        End If

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' データセット
    ''' </summary>
    ''' <returns>True=正常,False=異常</returns>
    ''' -----------------------------------------------------------------------------
    Private Function Data_Set() As Boolean

        ' Opens and closes its own connection for a single read. On any exception it shows the
        ' message through JMsgBox and returns False, but the caller in Page_Load does not check
        ' the result.
        Dim dbReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf()
        Dim ret As Boolean = False

        strSQL = Sql_Select_Set()

        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            dbReader = db.ExecuteSql2(strSQL, -1)

            ' Only the first row is read. When the query returns nothing, Gamen_Set is not called
            ' and the controls keep the values they already have.
            If dbReader.HasRows Then
                dbReader.Read()
                Call Gamen_Set(dbReader)
            End If

            ret = True

        Catch ex As Exception
            JMsgBox("Data_Set", ex.Message)

        Finally
            ' The Finally block runs on success and on failure. If Connect itself fails, dbReader
            ' is still Nothing and is skipped, but Disconnect is still called.
            If Not dbReader Is Nothing Then dbReader.Dispose()
            db.Disconnect()
        End Try

        Return ret

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' データセット
    ''' </summary>
    ''' <returns>True=正常,False=異常</returns>
    ''' -----------------------------------------------------------------------------
    Private Function Data_Set(db As OdbcDbIf) As Boolean

        ' Uses a connection that the caller has opened and still owns, so this method neither
        ' connects nor disconnects.
        Dim dbReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim ret As Boolean = False
        ' Reflection gives "Data_Set" here, which goes into the log line as the method name.
        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name

        strSQL = Sql_Select_Set()

        Try

            dbReader = db.ExecuteSql2(strSQL, -1)

            If dbReader.HasRows Then
                dbReader.Read()
                Call Gamen_Set(dbReader)
            End If

            ' The reader is disposed on the success path here and in the Catch block on the
            ' failure path. There is no Finally, so both paths have to release it.
            dbReader.Dispose()

            ret = True

        Catch ex As Exception
            If dbReader IsNot Nothing Then dbReader.Dispose()
            Dim strAddress = System.Web.HttpContext.Current.Request.UserHostAddress  ' IPアドレス
            Dim strBrowser = Request.Browser.Browser + Request.Browser.Version       ' ブラウザーの名前およびバージョン情報を取得

            '例外エラー発生時、ログファイルに出力後エラー画面に遷移する（共通クラスにて処理）
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strAddress, strBrowser, guserid, "J070411画", strMethod, ex.Source, ex.Message))

            ' After logging, the exception is passed on, so the caller decides how the failure is
            ' handled. This overload never returns False.
            Throw ex

        End Try

        Return ret

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' データ更新
    ''' </summary>
    ''' <returns>True=正常,False=異常</returns>
    ''' -----------------------------------------------------------------------------
    Private Function Data_Update() As Boolean

        ' Runs the update in its own connection and transaction. It returns True only after
        ' commit, and on failure it rolls back and reports through JMsgBox.
        Dim strSQL As String = ""
        Dim db As OdbcDbIf = New OdbcDbIf()
        Dim beginTran As Boolean = False
        Dim ret As Boolean = False
        Dim dtim As DateTime = DateTime.Now

        ' The stamp is "yyyy/MM/dd HH:mm:ss" (19 characters) followed by the millisecond
        ' count padded to 3 digits. Cutting it to 20 characters keeps its first digit, so 7 ms, 70
        ' ms and 0 ms all produce the same stamp. This writes index 0 of gupdchk, which must
        ' already hold at least two elements.
        gupdchk(0) = dtim.ToString("yyyy/MM/dd HH:mm:ss") & dtim.Millisecond.ToString("000")
        ' The stamp is stored in gupdchk(0) before Sql_Update_Set_01 builds the statement, and it
        ' stays there even if the update later fails.
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try

            db.Connect("kokuho", "kokuho", "kokuho", -1)

            ' The flag is raised before BeginTransaction is called. Because of that, a failure
            ' inside BeginTransaction still leads to a rollback attempt and a disconnect. A
            ' failure in Connect leaves the flag False, so neither is attempted.
            beginTran = True

            db.BeginTransaction()

            Dim count As Integer = 0
            strSQL = Sql_Update_Set_01()

            count = db.ExecuteSql5(strSQL, -1)

            ' A count of zero is turned into an exception whose message says another user has
            ' processed the data. The Catch block then rolls back, so nothing is committed.
            If count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            db.CommitTransaction()

            db.Disconnect()

            ' The new stamp is copied into index 1 and saved to the session only after a
            ' successful commit. A failed update leaves index 1 and the session array as they
            ' were.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            ret = True

        Catch ex As Exception
            ' Rollback and disconnect are paired here because the success path has already
            ' disconnected before reaching this point.
            If beginTran = True Then
                db.RollbackTransaction()
                db.Disconnect()
            End If
            JMsgBox("Data_Updatet", ex.Message)

        End Try

        Return ret
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' データ更新
    ''' </summary>
    ''' <returns>True=正常,False=異常</returns>
    ''' -----------------------------------------------------------------------------
    Private Function Data_Update(db As OdbcDbIf) As Boolean

        ' Works inside the caller's connection and transaction. It does not commit or roll back,
        ' so the caller owns the outcome of the statement.
        Dim strSQL As String = ""
        Dim ret As Boolean = False
        Dim strMethod As String = System.Reflection.MethodBase.GetCurrentMethod().Name
        Dim dtim As DateTime = DateTime.Now

        ' The stamp is built and cut in the same way as in the connection-owning overload above.
        gupdchk(0) = dtim.ToString("yyyy/MM/dd HH:mm:ss") & dtim.Millisecond.ToString("000")
        gupdchk(0) = gupdchk(0).Substring(0, 20)

        Try
            Dim count As Integer = 0
            strSQL = Sql_Update_Set_01()

            count = db.ExecuteSql5(strSQL, -1)

            ' A zero count raises the same conflict exception, which the Catch block logs and
            ' rethrows to the caller.
            If count = 0 Then
                Throw New Exception("他のユーザが処理しました。メニューに戻ってください。")
            End If

            ' Index 1 and Session("UpdChk") are updated before the caller commits. A later
            ' rollback by the caller therefore leaves them already holding the new stamp.
            gupdchk(1) = gupdchk(0)
            Session("UpdChk") = gupdchk
            ret = True

        Catch ex As Exception
            Dim strAddress = System.Web.HttpContext.Current.Request.UserHostAddress  ' IPアドレス
            Dim strBrowser = Request.Browser.Browser + Request.Browser.Version       ' ブラウザーの名前およびバージョン情報を取得

            '例外エラー発生時、ログファイルに出力後エラー画面に遷移する（共通クラスにて処理）
            cm.LogWrite(String.Format(cm.ErrorLogMessageFormat, strAddress, strBrowser, guserid, "J070411画", strMethod, ex.Source, ex.Message))
            ' The exception is passed on after logging, so this overload never returns False.
            Throw ex

        End Try

        Return ret
    End Function

End Class
