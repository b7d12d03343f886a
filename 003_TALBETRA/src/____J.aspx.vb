' Keeps the business-name code and adjustment-rate code chosen for each numbered row of an annex
' form, for the TCD, HCD and NENDO values taken from the session. On the first load, Page_Load
' fills the form list and the business-name lists. After a save it also restores the form that was
' chosen. Picking a form resets every row, loads that form's rate codes and then loads the saved
' pairs from the form's table. The execute button writes all rows back as one batch of UPDATE
' statements, the transfer button refills the rows from the previous year, and the end button logs
' and returns to the menu. Row controls are found by name with a two-digit suffix: 15 rows in each
' of two columns, of which the smaller forms use only the first nine.
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class 附表設定J
    Inherits System.Web.UI.Page

    '変数定義
    Dim guserid As String
    ''' <summary>
    ''' These fields are refilled from pm at the start of every request in Page_Load, because a new
    ''' page object handles each postback and does not keep them.
    ''' </summary>
    Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    Dim gﾈﾝｹﾞﾂ As Date
    Dim gﾈﾝﾄﾞ As Date
    Dim gdiv As Integer
    Dim gklpara As String = ""
    Dim gken As String = ""
    Dim ggap As String = ""
    Dim gopt1 As String = ""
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

    ' 複数使用帳票 新型コロナウィルス特例
    Dim gchkkey As String
    Dim gupdchk(8) As String
    ''' <summary>
    ''' Starts False on every request. Jigyo_Upd15 or Jigyo_Upd09 sets it True when the update
    ''' fails, and 実行_Click then skips its redirect so the error alert can still be shown.
    ''' </summary>
    Dim gupderr As Boolean = False

    ' 前期高齢者交付金
    Dim mae As New ClsMaej
    Dim cm As New ClsCommon

    ''' <summary>
    ''' Replaced by Session("Param") in Page_Load. 実行_Click and 終了_Click write it back with gikbn1
    ''' and gikbn2 changed, so the chosen form survives the redirect to this same page.
    ''' </summary>
    Dim pm As New ClsCommon.Param_Struct
    ''' <summary>
    ''' Runs on every request. The session values are copied on each request, but the screen is
    ''' built only on the first load; postbacks rely on the controls' own restored state.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Response.Redirect(url) ends the response, so when the session has expired nothing below
        ' this point runs.
        If Session("Param") Is Nothing Then
            Response.Redirect("../KLKYO/login.aspx?mode=timeout")
        Else
            pm = Session("Param")
        End If

        gklpara = pm.gklpara
        guserid = pm.guserid
        gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = pm.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = pm.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        gﾈﾝｹﾞﾂ = pm.gﾈﾝｹﾞﾂ
        gﾈﾝﾄﾞ = pm.gﾈﾝﾄﾞ
        gdiv = pm.gdiv
        gken = pm.gken     '検索文字
        ggap = pm.ggap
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

        ' Setup for the first load only. The dropdown items added here must persist across
        ' postbacks, because later handlers set SelectedValue on them without adding items again.
        If Not Page.IsPostBack Then
            'ページをはじめて読み込んだ場合の処理をここに記述する

            ' 表示項目設定
            NENDO.ReadOnly = True : TCD.ReadOnly = True : TNM.ReadOnly = True : HNM.ReadOnly = True
            ' For this one year-start value, the date is moved forward five months before being
            ' formatted as yyyyMMdd. Every other value is formatted as it stands.
            If gﾈﾝﾄﾞ = "2019/01/01" Then
                NENDO.Text = cm.GetWareki(DateAdd("M", 5, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年度"
            Else
                NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度" '"令和元年度"
            End If
            ' The number is zero-padded, for example 7 becomes "07" and 12 becomes "012" in the
            ' HCD box. The padded text is inserted directly into the filter strings passed to
            ' cm.Refer.
            TCD.Text = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("00")
            TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD = " & TCD.Text, "")
            HCD.Text = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("000")
            HNM.Text = cm.Refer("保険者マスタ", "HNM", "HCD = " & HCD.Text & " and TCD = " & TCD.Text, "")
            被保区分.ReadOnly = True
            備考.Visible = False
            実行.Enabled = False : 実行.ForeColor = Drawing.Color.Gray
            転記ボタン.Enabled = False : 転記ボタン.ForeColor = Drawing.Color.Gray

            ' Hides the code text boxes and disables all 60 dropdowns, 15 rows times four
            ' controls. Each name must match an existing control, or CType receives Nothing and
            ' the property access throws.
            For i As Integer = 1 To 15
                CType(Me.Page.FindControl("事業名CD1_" & i.ToString("00")), TextBox).Visible = False
                CType(Me.Page.FindControl("事業名CD2_" & i.ToString("00")), TextBox).Visible = False
                CType(Me.Page.FindControl("調整率CD1_" & i.ToString("00")), TextBox).Visible = False
                CType(Me.Page.FindControl("調整率CD2_" & i.ToString("00")), TextBox).Visible = False

                CType(Me.Page.FindControl("事業名1_" & i.ToString("00")), DropDownList).Enabled = False
                CType(Me.Page.FindControl("事業名2_" & i.ToString("00")), DropDownList).Enabled = False
                CType(Me.Page.FindControl("調整率1_" & i.ToString("00")), DropDownList).Enabled = False
                CType(Me.Page.FindControl("調整率2_" & i.ToString("00")), DropDownList).Enabled = False
            Next i

            実行.OnClientClick = "return confirm('「事業名・調整率」の更新を行いますか？');"
            ' gikbn1 is 0 unless a save has just happened. Only then does leaving the page ask for
            ' confirmation, and 終了_Click uses that same OnClientClick value to choose which log
            ' entry to write.
            If gikbn1 = 0 Then
                終了.OnClientClick = "return confirm('事業名が登録されていません。よろしいですか？');"
            End If

            ' Both lists must be filled before the selection is restored below, because
            ' SelectedIndex refers to positions in 様式名 and ChgYoshikiList selects "0000" in the
            ' business-name lists.
            Yoshiki_Set() : Jigyo_Set()

            ' gikbn1 = 1 means this load follows a redirect from 実行_Click. gikbn2 holds the form's
            ' list index, and ChgYoshikiList reloads its rows as if the user had picked it.
            If gikbn1 = 1 Then
                様式名.SelectedIndex = gikbn2 : ChgYoshikiList()
            End If

        End If
    End Sub

    ''' <summary>
    ''' The value of each item drives every Select Case on the form in this page. The item order
    ''' matters because the saved index in gikbn2 is restored by position.
    ''' </summary>
    Private Function Yoshiki_Set() As Boolean
        様式名.Items.Add(New ListItem("", "000000"))
        様式名.Items.Add(New ListItem("様式第７－１（その１）附表", "070101"))
        ' Only HCD 1 to 299 get the continuation entry. That shifts every later item down by one,
        ' so a restored index is correct only for the same HCD range.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Then
            様式名.Items.Add(New ListItem("様式第７－１（その１）附表（続紙）", "070101Z"))
        End If
        様式名.Items.Add(New ListItem("様式第７－２（その１）附表", "070201"))
        様式名.Items.Add(New ListItem("様式第７－２（その１）附表（続紙）", "070201Z"))
        様式名.Items.Add(New ListItem("様式第７－２（その２）附表", "070202"))
        様式名.Items.Add(New ListItem("様式第７－３（その１）附表", "070301"))
        様式名.Items.Add(New ListItem("様式第７－３（その２）附表", "070302"))
        様式名.Items.Add(New ListItem("様式第７－４（その１）附表", "070401"))

        ' Always True, and no caller reads the result.
        Return True
    End Function

    ''' <summary>
    ''' Fills all 30 business-name dropdowns from the master table. Each one gets a leading blank
    ''' item with value "0000", which other methods select to mean "no business".
    ''' </summary>
    Private Function Jigyo_Set() As Boolean
        Dim OdRd As OdbcDataReader = Nothing

        Dim Sql As String = ""
        Dim Db1 As New OdbcDbIf

        Sql = "Select"
        Sql &= " CD"
        Sql &= ",事業名"
        Sql &= " From 地単名称ﾏｽﾀ"
        ' From this year onward, four blocks of codes are excluded. BETWEEN compares the CD
        ' strings, so the bounds cover every code inside each range.
        If gﾈﾝﾄﾞ >= "2022/01/01" Then
            Sql &= " Where CD Not Between '010200' And '010800'"
            Sql &= "   And CD Not Between '020200' And '021100'"
            Sql &= "   And CD Not Between '030200' And '031600'"
            Sql &= "   And CD Not Between '060200' And '061600'"
        End If
        Sql &= " Order By CD"
        Sql &= ";"

        Dim x As Integer

        ' The blank "0000" item goes first in each list, so it is the default selection and the
        ' value that ChgYoshikiList and the loaders can always select.
        For x = 1 To 15
            CType(Me.Page.FindControl("事業名1_" & x.ToString("00")), DropDownList).Items.Add(New ListItem("", "0000"))
            CType(Me.Page.FindControl("事業名2_" & x.ToString("00")), DropDownList).Items.Add(New ListItem("", "0000"))
        Next x

        Try
            Db1.Connect("kokuho", "kokuho", "kokuho")
            OdRd = Db1.ExecuteSql2(Sql)
            If OdRd.HasRows Then
                Do While OdRd.Read

                    ' Every master row is added to all 30 lists, so all rows offer the same
                    ' choices.
                    For x = 1 To 15
                        ' The first four characters of CD become the item value and the text
                        ' prefix. For example, CD "010100" gives value "0101" and text "0101 :
                        ' <name>".
                        CType(Me.Page.FindControl("事業名1_" & x.ToString("00")), DropDownList).Items.Add(New ListItem(OdRd.Item("CD").Substring(0, 4) & " : " & OdRd.Item("事業名"), OdRd.Item("CD").Substring(0, 4)))
                        CType(Me.Page.FindControl("事業名2_" & x.ToString("00")), DropDownList).Items.Add(New ListItem(OdRd.Item("CD").Substring(0, 4) & " : " & OdRd.Item("事業名"), OdRd.Item("CD").Substring(0, 4)))
                    Next x

                Loop
            End If
            Db1.Disconnect()
            OdRd.Dispose()

        Catch ex As Exception
            ' The error is shown as an alert instead of being thrown. The lists keep the blank
            ' item plus any rows that were read before the failure.
            JMsgBox("Jigyo_Set", ex.Message)

        Finally
            Db1.Dispose()

        End Try

        Return True
    End Function

    Protected Sub 様式名_SelectedIndexChanged(sender As Object, e As EventArgs) Handles 様式名.SelectedIndexChanged
        転記ボタン.OnClientClick = "return confirm('＜" & 様式名.SelectedItem.Text & "＞\n前年度の事業名を転記します。よろしいですか？');"
        ChgYoshikiList()

    End Sub

    ''' <summary>
    ''' Resets every row, then enables 15 or 9 rows depending on the form. It loads that form's rate
    ''' choices and then its saved pairs for the current year.
    ''' </summary>
    Private Sub ChgYoshikiList()
        Dim msMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name ' メソッド名称

        Try
            Dim i As Integer
            ' All 15 rows of both columns are cleared, even for 9-row forms, so nothing from the
            ' previous form remains. The rate lists are emptied because each form uses a different
            ' set of rate codes.
            For i = 1 To 15
                CType(Me.Page.FindControl("事業名CD1_" & i.ToString("00")), TextBox).Text = ""
                CType(Me.Page.FindControl("事業名1_" & i.ToString("00")), DropDownList).SelectedValue = "0000"
                CType(Me.Page.FindControl("事業名CD2_" & i.ToString("00")), TextBox).Text = ""
                CType(Me.Page.FindControl("事業名2_" & i.ToString("00")), DropDownList).SelectedValue = "0000"
                CType(Me.Page.FindControl("調整率CD1_" & i.ToString("00")), TextBox).Text = ""
                CType(Me.Page.FindControl("調整率1_" & i.ToString("00")), DropDownList).Items.Clear()
                CType(Me.Page.FindControl("調整率CD2_" & i.ToString("00")), TextBox).Text = ""
                CType(Me.Page.FindControl("調整率2_" & i.ToString("00")), DropDownList).Items.Clear()
                CType(Me.Page.FindControl("事業名1_" & i.ToString("00")), DropDownList).Enabled = False
                CType(Me.Page.FindControl("事業名2_" & i.ToString("00")), DropDownList).Enabled = False
                CType(Me.Page.FindControl("調整率1_" & i.ToString("00")), DropDownList).Enabled = False
                CType(Me.Page.FindControl("調整率2_" & i.ToString("00")), DropDownList).Enabled = False
            Next i

            ' For any form value, Chosei_Set must run before the loader. The loader selects rate
            ' values, and those values must already be in the freshly emptied rate lists.
            Select Case 様式名.SelectedItem.Value
                ' Only this form also calls Chosei_Set2, which adds the higher rate codes to the
                ' last three enabled rows.
                Case "070101"
                    被保区分.Text = "一般分"
                    備考.Visible = False
                    実行.Enabled = True : 実行.ForeColor = Drawing.Color.Navy
                    転記ボタン.Enabled = True : 転記ボタン.ForeColor = Drawing.Color.Blue
                    For i = 1 To 15
                        CType(Me.Page.FindControl("事業名1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("事業名2_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率2_" & i.ToString("00")), DropDownList).Enabled = True
                    Next i
                    Call Chosei_Set() : Call Chosei_Set2() : Call Jigyo_Set15("JISY08F121")

                ' Same 15 rows and rate range as 070101, but without Chosei_Set2, and it uses its
                ' own table.
                Case "070101Z"
                    被保区分.Text = "一般分"
                    備考.Visible = False
                    実行.Enabled = True : 実行.ForeColor = Drawing.Color.Navy
                    転記ボタン.Enabled = True : 転記ボタン.ForeColor = Drawing.Color.Blue
                    For i = 1 To 15
                        CType(Me.Page.FindControl("事業名1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("事業名2_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率2_" & i.ToString("00")), DropDownList).Enabled = True
                    Next i
                    Call Chosei_Set() : Call Jigyo_Set15("JISY08F121Z")

                Case "070201"
                    被保区分.Text = "70歳以上一般分（８割給付分）"
                    備考.Visible = True
                    実行.Enabled = True : 実行.ForeColor = Drawing.Color.Navy
                    転記ボタン.Enabled = True : 転記ボタン.ForeColor = Drawing.Color.Blue
                    For i = 1 To 15
                        CType(Me.Page.FindControl("事業名1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("事業名2_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率2_" & i.ToString("00")), DropDownList).Enabled = True
                    Next i
                    Call Chosei_Set() : Call Jigyo_Set15("JISY08F221")

                Case "070201Z"
                    被保区分.Text = "70歳以上一般分（８割給付分）"
                    備考.Visible = True
                    実行.Enabled = True : 実行.ForeColor = Drawing.Color.Navy
                    転記ボタン.Enabled = True : 転記ボタン.ForeColor = Drawing.Color.Blue
                    For i = 1 To 15
                        CType(Me.Page.FindControl("事業名1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("事業名2_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率2_" & i.ToString("00")), DropDownList).Enabled = True
                    Next i
                    Call Chosei_Set() : Call Jigyo_Set15("JISY08F21F")

                ' The 9-row forms use Jigyo_Set09, which maps DIV 1–18 onto rows 01–09 of the two
                ' columns.
                Case "070202"
                    被保区分.Text = "70歳以上一般分（７割給付分）"
                    ' 被保険者数にかかわらず7-2(その２)は１～９の項目である。
                    備考.Visible = False
                    実行.Enabled = True : 実行.ForeColor = Drawing.Color.Navy
                    転記ボタン.Enabled = True : 転記ボタン.ForeColor = Drawing.Color.Blue
                    For i = 1 To 9
                        CType(Me.Page.FindControl("事業名1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("事業名2_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率2_" & i.ToString("00")), DropDownList).Enabled = True
                    Next i
                    Call Chosei_Set() : Call Jigyo_Set09("JISY08F21C")

                Case "070301"
                    被保区分.Text = "70歳以上現役並み所得者分（７割給付分）"
                    備考.Visible = False
                    実行.Enabled = True : 実行.ForeColor = Drawing.Color.Navy
                    転記ボタン.Enabled = True : 転記ボタン.ForeColor = Drawing.Color.Blue
                    For i = 1 To 9
                        CType(Me.Page.FindControl("事業名1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("事業名2_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率2_" & i.ToString("00")), DropDownList).Enabled = True
                    Next i
                    Call Chosei_Set() : Call Jigyo_Set09("JISY08F31")

                Case "070302"
                    被保区分.Text = "70歳以上現役並み所得者分（８割給付分）"
                    備考.Visible = False
                    実行.Enabled = True : 実行.ForeColor = Drawing.Color.Navy
                    転記ボタン.Enabled = True : 転記ボタン.ForeColor = Drawing.Color.Blue
                    For i = 1 To 9
                        CType(Me.Page.FindControl("事業名1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("事業名2_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率2_" & i.ToString("00")), DropDownList).Enabled = True
                    Next i
                    Call Chosei_Set() : Call Jigyo_Set09("JISY08F111")

                Case "070401"
                    被保区分.Text = "未就学児分"
                    備考.Visible = False
                    実行.Enabled = True : 実行.ForeColor = Drawing.Color.Navy
                    転記ボタン.Enabled = True : 転記ボタン.ForeColor = Drawing.Color.Blue
                    For i = 1 To 9
                        CType(Me.Page.FindControl("事業名1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("事業名2_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率1_" & i.ToString("00")), DropDownList).Enabled = True
                        CType(Me.Page.FindControl("調整率2_" & i.ToString("00")), DropDownList).Enabled = True
                    Next i
                    Call Chosei_Set() : Call Jigyo_Set09("JISY08F41")

                ' The blank entry or an unknown value leaves all rows disabled, with the execute
                ' and transfer buttons turned off.
                Case Else
                    被保区分.Text = ""
                    備考.Visible = False
                    実行.Enabled = False : 実行.ForeColor = Drawing.Color.Gray
                    転記ボタン.Enabled = False : 転記ボタン.ForeColor = Drawing.Color.Gray

            End Select

        Catch ex As Exception
            ' Unlike the database loaders, which show an alert, this method logs the error and
            ' rethrows it, so the request fails.
            cm.LogWrite(String.Format("{0}  {1} ({2})", msMethodName, "例外が発生しました", ex.Message))
            Throw ex

        End Try
    End Sub

    ''' <summary>
    ''' Adds a blank "00" item to all 30 rate lists, then one item for each distinct (小CD, 調整率) pair
    ''' within the 小CD range that belongs to the selected form.
    ''' </summary>
    Private Function Chosei_Set() As Boolean
        Dim OdRd As OdbcDataReader = Nothing

        Dim Sql As String = ""
        Dim Db1 As New OdbcDbIf

        Sql = "Select"
        Sql &= " 小CD"
        Sql &= ",調整率"
        Sql &= " From 附表事業名"
        Sql &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        Sql &= "   And 区分 =2"
        ' HCD 1 to 299 get rows where 市組区分 is 0 or 1. Every other HCD gets rows where 市組区分 is 0 or
        ' 2.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Then
            Sql &= "   And (市組区分 = 0 Or 市組区分 = 1)"
        Else
            Sql &= "   And (市組区分 = 0 Or 市組区分 = 2)"
        End If

        ' 小CD is compared as a two-character string, so '16' to '18' matches '16', '17' and '18'.
        ' A form not listed here adds no range condition.
        Select Case 様式名.SelectedItem.Value
            Case "070101"
                Sql &= "   And 小CD >= '01' And 小CD <= '10'"
            Case "070101Z"
                Sql &= "   And 小CD >= '01' And 小CD <= '10'"
            Case "070201"
                Sql &= "   And ((小CD >= '16' And 小CD <= '18') Or (小CD >= '30' And 小CD <= '34'))"
            Case "070201Z"
                Sql &= "   And ((小CD >= '16' And 小CD <= '18') Or (小CD >= '30' And 小CD <= '34'))"
            Case "070202"
                Sql &= "   And 小CD >= '16' And 小CD <= '18'"
            Case "070301"
                Sql &= "   And 小CD >= '23' And 小CD <= '29'"
            Case "070302"
                Sql &= "   And 小CD >= '19' And 小CD <= '23'"
            Case "070401"
                Sql &= "   And 小CD >= '11' And 小CD <= '15'"
        End Select

        ' Grouping removes duplicate pairs. If one 小CD has two rates, both appear as separate
        ' items with the same value.
        Sql &= " Group By 小CD , 調整率"
        Sql &= " Order By 小CD"
        Sql &= ";"

        Dim x As Integer

        ' The blank item is added before the query runs, so each rate list has "00" even when the
        ' query fails or returns nothing.
        For x = 1 To 15
            CType(Me.Page.FindControl("調整率1_" & x.ToString("00")), DropDownList).Items.Add(New ListItem("", "00"))
            CType(Me.Page.FindControl("調整率2_" & x.ToString("00")), DropDownList).Items.Add(New ListItem("", "00"))
        Next x

        Try
            Db1.Connect("kokuho", "kokuho", "kokuho")
            OdRd = Db1.ExecuteSql2(Sql)
            If OdRd.HasRows Then
                Do While OdRd.Read

                    For x = 1 To 15
                        ' For example, 小CD "12" with rate 0.9 gives the text "12 : 0.9" and the
                        ' value "12".
                        CType(Me.Page.FindControl("調整率1_" & x.ToString("00")), DropDownList).Items.Add(New ListItem(OdRd.Item("小CD") & " : " & OdRd.Item("調整率"), OdRd.Item("小CD")))
                        CType(Me.Page.FindControl("調整率2_" & x.ToString("00")), DropDownList).Items.Add(New ListItem(OdRd.Item("小CD") & " : " & OdRd.Item("調整率"), OdRd.Item("小CD")))
                    Next x

                Loop
            End If
            Db1.Disconnect()
            OdRd.Dispose()

        Catch ex As Exception
            JMsgBox("Chosei_Set", ex.Message)

        Finally
            Db1.Dispose()

        End Try

        Return True
    End Function

    ''' <summary>
    ''' Appends every rate code from '11' upward to three rows of each column, after the items
    ''' Chosei_Set already added. It is only called for form 070101.
    ''' </summary>
    Private Function Chosei_Set2() As Boolean
        Dim OdRd As OdbcDataReader = Nothing

        Dim Sql As String = ""
        Dim Db1 As New OdbcDbIf

        Dim x As Integer
        Dim y As Integer
        ' HCD up to 299 use rows 13 to 15, and other HCD use rows 7 to 9. For example, HCD 150
        ' gives y = 13 and z = 15, while HCD 350 gives y = 7 and z = 9.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Then
            y = 13
        Else
            y = 7
        End If
        Dim z As Integer
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Then
            z = 15
        Else
            z = 9
        End If

        Sql = "Select"
        Sql &= " 小CD"
        Sql &= ",調整率"
        Sql &= " From 附表事業名"
        Sql &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        Sql &= "   And 区分 =2"
        ' The 市組区分 filter here uses the 1 to 299 test, while y and z above only test "<= 299". For
        ' HCD 0, the rows are 13 to 15 but the filter takes 市組区分 0 or 2.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Then
            Sql &= "   And (市組区分 = 0 Or 市組区分 = 1)"
        Else
            Sql &= "   And (市組区分 = 0 Or 市組区分 = 2)"
        End If

        Sql &= "   And 小CD >= '11'"

        Sql &= " Group By 小CD , 調整率"
        Sql &= " Order By 小CD"
        Sql &= ";"

        Try
            Db1.Connect("kokuho", "kokuho", "kokuho")
            OdRd = Db1.ExecuteSql2(Sql)
            If OdRd.HasRows Then
                Do While OdRd.Read
                    For x = y To z
                        CType(Me.Page.FindControl("調整率1_" & x.ToString("00")), DropDownList).Items.Add(New ListItem(OdRd.Item("小CD") & " : " & OdRd.Item("調整率"), OdRd.Item("小CD")))
                        CType(Me.Page.FindControl("調整率2_" & x.ToString("00")), DropDownList).Items.Add(New ListItem(OdRd.Item("小CD") & " : " & OdRd.Item("調整率"), OdRd.Item("小CD")))
                    Next x
                Loop
            End If
            Db1.Disconnect()
            OdRd.Dispose()

        Catch ex As Exception
            JMsgBox("Chosei_Set2", ex.Message)

        Finally
            Db1.Dispose()

        End Try

        Return True
    End Function

    ''' <summary>
    ''' Reads the saved pairs of a 15-row form from wTBL and selects them in the row controls. wZEN
    ''' = 0 reads the current NENDO, and any other value reads the previous year.
    ''' </summary>
    Private Function Jigyo_Set15(ByVal wTBL As String, Optional ByVal wZEN As Integer = 0) As Boolean
        Dim OdRd As OdbcDataReader = Nothing

        Dim Sql As String = ""
        Dim Db1 As New OdbcDbIf

        Sql = "Select"
        Sql &= " DIV"
        Sql &= ",J0001"
        Sql &= " From " & wTBL
        If wZEN = 0 Then
            Sql &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        Else
            ' The previous year comes from DateAdd moving NENDO back one year. The date is joined
            ' into the quoted SQL text with &.
            Sql &= " Where NENDO ='" & DateAdd("yyyy", -1, gﾈﾝﾄﾞ) & "'"
        End If
        Sql &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Sql &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' Only DIV 1–30 are read. Jigyo_Upd15 writes 31–60 with the same row values, so those DIVs
        ' are not needed for display.
        Sql &= "   And DIV <= 30"
        Sql &= " Order By DIV"
        Sql &= ";"

        Try
            Db1.Connect("kokuho", "kokuho", "kokuho")
            OdRd = Db1.ExecuteSql2(Sql)

            If OdRd.HasRows Then
                Do While OdRd.Read

                    ' DIV 1–15 map directly onto rows 01–15 of column 1. Rows without a DIV record
                    ' keep whatever the caller reset them to.
                    If OdRd.Item("DIV") >= 1 And OdRd.Item("DIV") <= 15 Then

                        ' A null or empty J0001 blanks the row. The null check comes first, and
                        ' OrElse stops the empty-string comparison from running on DBNull.
                        If IsDBNull(OdRd.Item("J0001")) OrElse OdRd.Item("J0001") = "" Then
                            CType(Me.Page.FindControl("事業名CD1_" & Format(OdRd.Item("DIV"), "00")), TextBox).Text = ""
                            CType(Me.Page.FindControl("事業名1_" & Format(OdRd.Item("DIV"), "00")), DropDownList).SelectedValue = "0000"
                            CType(Me.Page.FindControl("調整率CD1_" & Format(OdRd.Item("DIV"), "00")), TextBox).Text = ""
                            CType(Me.Page.FindControl("調整率1_" & Format(OdRd.Item("DIV"), "00")), DropDownList).SelectedValue = "00"
                        Else
                            ' J0001 holds the business code in characters 0–3 and the rate code in
                            ' characters 4–5. For example, "010205" selects business "0102" and
                            ' rate "05". The row is set only if the business code exists in the
                            ' list, because setting SelectedValue to a missing value throws.
                            If CType(Me.Page.FindControl("事業名1_" & Format(OdRd.Item("DIV"), "00")), DropDownList).Items.FindByValue(OdRd.Item("J0001").Substring(0, 4)) IsNot Nothing Then
                                CType(Me.Page.FindControl("事業名CD1_" & Format(OdRd.Item("DIV"), "00")), TextBox).Text = OdRd.Item("J0001").Substring(0, 4)
                                CType(Me.Page.FindControl("事業名1_" & Format(OdRd.Item("DIV"), "00")), DropDownList).SelectedValue = OdRd.Item("J0001").Substring(0, 4)
                                CType(Me.Page.FindControl("調整率CD1_" & Format(OdRd.Item("DIV"), "00")), TextBox).Text = OdRd.Item("J0001").Substring(4, 2)
                                CType(Me.Page.FindControl("調整率1_" & Format(OdRd.Item("DIV"), "00")), DropDownList).SelectedValue = OdRd.Item("J0001").Substring(4, 2)
                            Else
                                CType(Me.Page.FindControl("事業名CD1_" & Format(OdRd.Item("DIV"), "00")), TextBox).Text = ""
                                CType(Me.Page.FindControl("事業名1_" & Format(OdRd.Item("DIV"), "00")), DropDownList).SelectedValue = "0000"
                                CType(Me.Page.FindControl("調整率CD1_" & Format(OdRd.Item("DIV"), "00")), TextBox).Text = ""
                                CType(Me.Page.FindControl("調整率1_" & Format(OdRd.Item("DIV"), "00")), DropDownList).SelectedValue = "00"
                            End If

                        End If

                    End If

                    ' DIV 16–30 map onto column 2 at DIV − 15, so DIV 17 fills row 02.
                    If OdRd.Item("DIV") >= 16 And OdRd.Item("DIV") <= 30 Then

                        If IsDBNull(OdRd.Item("J0001")) OrElse OdRd.Item("J0001") = "" Then
                            CType(Me.Page.FindControl("事業名CD2_" & Format(OdRd.Item("DIV") - 15, "00")), TextBox).Text = ""
                            CType(Me.Page.FindControl("事業名2_" & Format(OdRd.Item("DIV") - 15, "00")), DropDownList).SelectedValue = "0000"
                            CType(Me.Page.FindControl("調整率CD2_" & Format(OdRd.Item("DIV") - 15, "00")), TextBox).Text = ""
                            CType(Me.Page.FindControl("調整率2_" & Format(OdRd.Item("DIV") - 15, "00")), DropDownList).SelectedValue = "00"
                        Else
                            If CType(Me.Page.FindControl("事業名2_" & Format(OdRd.Item("DIV") - 15, "00")), DropDownList).Items.FindByValue(OdRd.Item("J0001").Substring(0, 4)) IsNot Nothing Then
                                CType(Me.Page.FindControl("事業名CD2_" & Format(OdRd.Item("DIV") - 15, "00")), TextBox).Text = OdRd.Item("J0001").Substring(0, 4)
                                CType(Me.Page.FindControl("事業名2_" & Format(OdRd.Item("DIV") - 15, "00")), DropDownList).SelectedValue = OdRd.Item("J0001").Substring(0, 4)
                                CType(Me.Page.FindControl("調整率CD2_" & Format(OdRd.Item("DIV") - 15, "00")), TextBox).Text = OdRd.Item("J0001").Substring(4, 2)
                                CType(Me.Page.FindControl("調整率2_" & Format(OdRd.Item("DIV") - 15, "00")), DropDownList).SelectedValue = OdRd.Item("J0001").Substring(4, 2)
                            Else
                                CType(Me.Page.FindControl("事業名CD2_" & Format(OdRd.Item("DIV") - 15, "00")), TextBox).Text = ""
                                CType(Me.Page.FindControl("事業名2_" & Format(OdRd.Item("DIV") - 15, "00")), DropDownList).SelectedValue = "0000"
                                CType(Me.Page.FindControl("調整率CD2_" & Format(OdRd.Item("DIV") - 15, "00")), TextBox).Text = ""
                                CType(Me.Page.FindControl("調整率2_" & Format(OdRd.Item("DIV") - 15, "00")), DropDownList).SelectedValue = "00"
                            End If

                        End If

                    End If

                Loop
            End If
            Db1.Disconnect()
            OdRd.Dispose()

        Catch ex As Exception
            ' A failure shows an alert and leaves the rows loaded so far as they are. It does not
            ' rethrow.
            JMsgBox("Jigyo_Set15", ex.Message)

        Finally
            Db1.Dispose()

        End Try

        Return True
    End Function

    ''' <summary>
    ''' The 9-row version of Jigyo_Set15. It uses the same J0001 layout, the same blank handling and
    ''' the same wZEN meaning.
    ''' </summary>
    Private Function Jigyo_Set09(ByVal wTBL As String, Optional ByVal wZEN As Integer = 0) As Boolean
        Dim OdRd As OdbcDataReader = Nothing

        Dim Sql As String = ""
        Dim Db1 As New OdbcDbIf

        Sql = "Select"
        Sql &= " DIV"
        Sql &= ",J0001"
        Sql &= " From " & wTBL
        If wZEN = 0 Then
            Sql &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        Else
            Sql &= " Where NENDO ='" & DateAdd("yyyy", -1, gﾈﾝﾄﾞ) & "'"
        End If
        Sql &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Sql &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' Only DIV 1–18 are read. Jigyo_Upd09 writes 19–36 with the same values as 1–18.
        Sql &= "   And DIV <= 18"
        Sql &= " Order By DIV"
        Sql &= ";"

        Try
            Db1.Connect("kokuho", "kokuho", "kokuho")
            OdRd = Db1.ExecuteSql2(Sql)

            If OdRd.HasRows Then
                Do While OdRd.Read

                    ' DIV 1–9 fill rows 01–09 of column 1.
                    If OdRd.Item("DIV") >= 1 And OdRd.Item("DIV") <= 9 Then

                        If IsDBNull(OdRd.Item("J0001")) OrElse OdRd.Item("J0001") = "" Then
                            CType(Me.Page.FindControl("事業名CD1_" & Format(OdRd.Item("DIV"), "00")), TextBox).Text = ""
                            CType(Me.Page.FindControl("事業名1_" & Format(OdRd.Item("DIV"), "00")), DropDownList).SelectedValue = "0000"
                            CType(Me.Page.FindControl("調整率CD1_" & Format(OdRd.Item("DIV"), "00")), TextBox).Text = ""
                            CType(Me.Page.FindControl("調整率1_" & Format(OdRd.Item("DIV"), "00")), DropDownList).SelectedValue = "00"
                        Else
                            If CType(Me.Page.FindControl("事業名1_" & Format(OdRd.Item("DIV"), "00")), DropDownList).Items.FindByValue(OdRd.Item("J0001").Substring(0, 4)) IsNot Nothing Then
                                CType(Me.Page.FindControl("事業名CD1_" & Format(OdRd.Item("DIV"), "00")), TextBox).Text = OdRd.Item("J0001").Substring(0, 4)
                                CType(Me.Page.FindControl("事業名1_" & Format(OdRd.Item("DIV"), "00")), DropDownList).SelectedValue = OdRd.Item("J0001").Substring(0, 4)
                                CType(Me.Page.FindControl("調整率CD1_" & Format(OdRd.Item("DIV"), "00")), TextBox).Text = OdRd.Item("J0001").Substring(4, 2)
                                CType(Me.Page.FindControl("調整率1_" & Format(OdRd.Item("DIV"), "00")), DropDownList).SelectedValue = OdRd.Item("J0001").Substring(4, 2)
                            Else
                                CType(Me.Page.FindControl("事業名CD1_" & Format(OdRd.Item("DIV"), "00")), TextBox).Text = ""
                                CType(Me.Page.FindControl("事業名1_" & Format(OdRd.Item("DIV"), "00")), DropDownList).SelectedValue = "0000"
                                CType(Me.Page.FindControl("調整率CD1_" & Format(OdRd.Item("DIV"), "00")), TextBox).Text = ""
                                CType(Me.Page.FindControl("調整率1_" & Format(OdRd.Item("DIV"), "00")), DropDownList).SelectedValue = "00"
                            End If

                        End If

                    End If

                    ' DIV 10–18 map onto column 2 at DIV − 9, so DIV 12 fills row 03.
                    If OdRd.Item("DIV") >= 10 And OdRd.Item("DIV") <= 18 Then

                        If IsDBNull(OdRd.Item("J0001")) OrElse OdRd.Item("J0001") = "" Then
                            CType(Me.Page.FindControl("事業名CD2_" & Format(OdRd.Item("DIV") - 9, "00")), TextBox).Text = ""
                            CType(Me.Page.FindControl("事業名2_" & Format(OdRd.Item("DIV") - 9, "00")), DropDownList).SelectedValue = "0000"
                            CType(Me.Page.FindControl("調整率CD2_" & Format(OdRd.Item("DIV") - 9, "00")), TextBox).Text = ""
                            CType(Me.Page.FindControl("調整率2_" & Format(OdRd.Item("DIV") - 9, "00")), DropDownList).SelectedValue = "00"
                        Else
                            If CType(Me.Page.FindControl("事業名2_" & Format(OdRd.Item("DIV") - 9, "00")), DropDownList).Items.FindByValue(OdRd.Item("J0001").Substring(0, 4)) IsNot Nothing Then
                                CType(Me.Page.FindControl("事業名CD2_" & Format(OdRd.Item("DIV") - 9, "00")), TextBox).Text = OdRd.Item("J0001").Substring(0, 4)
                                CType(Me.Page.FindControl("事業名2_" & Format(OdRd.Item("DIV") - 9, "00")), DropDownList).SelectedValue = OdRd.Item("J0001").Substring(0, 4)
                                CType(Me.Page.FindControl("調整率CD2_" & Format(OdRd.Item("DIV") - 9, "00")), TextBox).Text = OdRd.Item("J0001").Substring(4, 2)
                                CType(Me.Page.FindControl("調整率2_" & Format(OdRd.Item("DIV") - 9, "00")), DropDownList).SelectedValue = OdRd.Item("J0001").Substring(4, 2)
                            Else
                                CType(Me.Page.FindControl("事業名CD2_" & Format(OdRd.Item("DIV") - 9, "00")), TextBox).Text = ""
                                CType(Me.Page.FindControl("事業名2_" & Format(OdRd.Item("DIV") - 9, "00")), DropDownList).SelectedValue = "0000"
                                CType(Me.Page.FindControl("調整率CD2_" & Format(OdRd.Item("DIV") - 9, "00")), TextBox).Text = ""
                                CType(Me.Page.FindControl("調整率2_" & Format(OdRd.Item("DIV") - 9, "00")), DropDownList).SelectedValue = "00"
                            End If

                        End If

                    End If

                Loop
            End If
            Db1.Disconnect()
            OdRd.Dispose()

        Catch ex As Exception
            ' The error is reported by alert and not rethrown.
            JMsgBox("Jigyo_Set09", ex.Message)

        Finally
            Db1.Dispose()

        End Try

        Return True
    End Function

    ''' <summary>
    ''' Saves the 15-row form's selections into wTBL1 for the current NENDO, TCD and HCD. It only
    ''' updates existing rows; a DIV with no row is not inserted.
    ''' </summary>
    Private Function Jigyo_Upd15(ByVal wTBL1 As String, ByVal wTBL2 As String) As Boolean
        Dim Sql As String = ""
        Dim Db1 As New OdbcDbIf
        Dim x As Integer = 0 : Dim y As String = "" : Dim i As String = ""
        Dim j As String = "" : Dim k As String = ""

        ' 前期交付金
        mae.Open()
        ' Before any update, JIS前 is called for each DIV from 1 to 60 of wTBL1, then once for
        ' wTBL2 with DIV 0. All its other arguments are fixed.
        For x = 1 To 60
            mae.JIS前(wTBL1, gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, x, 0, 1, 887)
        Next
        mae.JIS前(wTBL2, gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
        mae.Close()

        Try
            Db1.Connect("kokuho", "kokuho", "kokuho")

            ' Column 1 rows 01–15 are written to DIV 1–15.
            For x = 1 To 15
                ' The business value is split into two two-character parts. For example, "0102"
                ' gives i = "01" and j = "02". The blank item "0000" gives "00" for both parts.
                i = CType(Me.Page.FindControl("事業名1_" & x.ToString("00")), DropDownList).SelectedValue.Substring(0, 2)
                j = CType(Me.Page.FindControl("事業名1_" & x.ToString("00")), DropDownList).SelectedValue.Substring(2, 2)
                k = CType(Me.Page.FindControl("調整率1_" & x.ToString("00")), DropDownList).SelectedValue
                ' If any part is "00", all three parts are set to "". Because "" is not "00", the
                ' next check still passes, and the row is written with empty strings, which clears
                ' it.
                If i = "00" Or j = "00" Or k = "00" Then
                    y = ""
                    i = ""
                    j = "" : k = ""
                End If
                If i <> "00" And j <> "00" And k <> "00" Then
                    ' The three parts are joined in the layout the loaders read back. For example,
                    ' "01" & "02" & "05" gives J0001 = "010205".
                    y = i & j & k
                    Sql &= " Update " & wTBL1 & " Set"
                    Sql &= " J0001 ='" & y & "'"
                    Sql &= ",J0002 ='" & i & "'"
                    Sql &= ",J0003 ='" & j & "'"
                    Sql &= ",J0004 ='" & k & "'"
                    Sql &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    Sql &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Sql &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    Sql &= "   And DIV =" & x
                    Sql &= ";"
                End If
            Next x

            ' Column 2 rows 01–15 are written to DIV 16–30. For example, DIV 17 takes row 02.
            For x = 16 To 30
                i = CType(Me.Page.FindControl("事業名2_" & (x - 15).ToString("00")), DropDownList).SelectedValue.Substring(0, 2)
                j = CType(Me.Page.FindControl("事業名2_" & (x - 15).ToString("00")), DropDownList).SelectedValue.Substring(2, 2)
                k = CType(Me.Page.FindControl("調整率2_" & (x - 15).ToString("00")), DropDownList).SelectedValue
                If i = "00" Or j = "00" Or k = "00" Then
                    y = ""
                    i = "" : j = "" : k = ""
                End If
                If i <> "00" And j <> "00" And k <> "00" Then
                    y = i & j & k
                    Sql &= "Update " & wTBL1 & " Set"
                    Sql &= " J0001 ='" & y & "'"
                    Sql &= ",J0002 ='" & i & "'"
                    Sql &= ",J0003 ='" & j & "'"
                    Sql &= ",J0004 ='" & k & "'"
                    Sql &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    Sql &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Sql &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    Sql &= "   And DIV =" & x
                    Sql &= ";"
                End If
            Next x

            ' DIV 31–45 repeat column 1, so DIV 31 gets the same values as DIV 1.
            For x = 31 To 45
                i = CType(Me.Page.FindControl("事業名1_" & (x - 30).ToString("00")), DropDownList).SelectedValue.Substring(0, 2)
                j = CType(Me.Page.FindControl("事業名1_" & (x - 30).ToString("00")), DropDownList).SelectedValue.Substring(2, 2)
                k = CType(Me.Page.FindControl("調整率1_" & (x - 30).ToString("00")), DropDownList).SelectedValue
                If i = "00" Or j = "00" Or k = "00" Then
                    y = ""
                    i = "" : j = "" : k = ""
                End If
                If i <> "00" And j <> "00" And k <> "00" Then
                    y = i & j & k
                    Sql &= "Update " & wTBL1 & " Set"
                    Sql &= " J0001 ='" & y & "'"
                    Sql &= ",J0002 ='" & i & "'"
                    Sql &= ",J0003 ='" & j & "'"
                    Sql &= ",J0004 ='" & k & "'"
                    Sql &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    Sql &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Sql &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    Sql &= "   And DIV =" & x
                    Sql &= ";"
                End If
            Next x

            ' DIV 46–60 repeat column 2, so DIV 46 gets the same values as DIV 16.
            For x = 46 To 60
                i = CType(Me.Page.FindControl("事業名2_" & (x - 45).ToString("00")), DropDownList).SelectedValue.Substring(0, 2)
                j = CType(Me.Page.FindControl("事業名2_" & (x - 45).ToString("00")), DropDownList).SelectedValue.Substring(2, 2)
                k = CType(Me.Page.FindControl("調整率2_" & (x - 45).ToString("00")), DropDownList).SelectedValue
                If i = "00" Or j = "00" Or k = "00" Then
                    y = ""
                    i = "" : j = "" : k = ""
                End If
                If i <> "00" And j <> "00" And k <> "00" Then
                    y = i & j & k
                    Sql &= "Update " & wTBL1 & " Set"
                    Sql &= " J0001 ='" & y & "'"
                    Sql &= ",J0002 ='" & i & "'"
                    Sql &= ",J0003 ='" & j & "'"
                    Sql &= ",J0004 ='" & k & "'"
                    Sql &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    Sql &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Sql &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    Sql &= "   And DIV =" & x
                    Sql &= ";"
                End If
            Next x

            ' Each DIV adds one statement, so all 60 UPDATEs run together in a single ExecuteSql
            ' call. Disconnect is reached only when the batch succeeds, and Dispose in Finally
            ' covers both outcomes.
            If Sql <> "" Then
                Db1.ExecuteSql(Sql)

                Db1.Disconnect()
                JMsgBox("完了", "更新しました。")
            End If

        Catch ex As Exception
            JMsgBox("Jigyo_Upd15", ex.Message)
            ' This flag stops 実行_Click from redirecting, so the error alert registered just above
            ' is delivered with this page.
            gupderr = True

        Finally
            Db1.Dispose()

        End Try

        Return True
    End Function

    ''' <summary>
    ''' The 9-row version of Jigyo_Upd15. It uses the same splitting, blank-clearing and
    ''' single-batch execution, with 36 DIVs instead of 60.
    ''' </summary>
    Private Function Jigyo_Upd09(ByVal wTBL1 As String, ByVal wTBL2 As String) As Boolean
        Dim Sql As String = ""
        Dim Db1 As New OdbcDbIf
        Dim x As Integer = 0 : Dim y As String = "" : Dim i As String = ""
        Dim j As String = "" : Dim k As String = ""

        ' 前期交付金
        mae.Open()
        ' JIS前 is called for DIV 1 to 60 here too, the same as in the 15-row version, before the
        ' 36 DIVs are updated.
        For x = 1 To 60
            mae.JIS前(wTBL1, gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, x, 0, 1, 887)
        Next
        mae.JIS前(wTBL2, gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 1, 887)
        mae.Close()

        Try
            Db1.Connect("kokuho", "kokuho", "kokuho")

            ' Only rows 01–09 of each column are read. Rows 10–15 are not saved for these forms.
            For x = 1 To 9
                i = CType(Me.Page.FindControl("事業名1_" & x.ToString("00")), DropDownList).SelectedValue.Substring(0, 2)
                j = CType(Me.Page.FindControl("事業名1_" & x.ToString("00")), DropDownList).SelectedValue.Substring(2, 2)
                k = CType(Me.Page.FindControl("調整率1_" & x.ToString("00")), DropDownList).SelectedValue
                If i = "00" Or j = "00" Or k = "00" Then
                    y = ""
                    i = ""
                    j = "" : k = ""
                End If
                If i <> "00" And j <> "00" And k <> "00" Then
                    y = i & j & k
                    Sql &= " Update " & wTBL1 & " Set"
                    Sql &= " J0001 ='" & y & "'"
                    Sql &= ",J0002 ='" & i & "'"
                    Sql &= ",J0003 ='" & j & "'"
                    Sql &= ",J0004 ='" & k & "'"
                    Sql &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    Sql &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Sql &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    Sql &= "   And DIV =" & x
                    Sql &= ";"
                End If
            Next x

            ' Column 2 rows go to DIV 10–18 at DIV − 9. For example, DIV 12 takes row 03.
            For x = 10 To 18
                i = CType(Me.Page.FindControl("事業名2_" & (x - 9).ToString("00")), DropDownList).SelectedValue.Substring(0, 2)
                j = CType(Me.Page.FindControl("事業名2_" & (x - 9).ToString("00")), DropDownList).SelectedValue.Substring(2, 2)
                k = CType(Me.Page.FindControl("調整率2_" & (x - 9).ToString("00")), DropDownList).SelectedValue
                If i = "00" Or j = "00" Or k = "00" Then
                    y = ""
                    i = "" : j = "" : k = ""
                End If
                If i <> "00" And j <> "00" And k <> "00" Then
                    y = i & j & k
                    Sql &= "Update " & wTBL1 & " Set"
                    Sql &= " J0001 ='" & y & "'"
                    Sql &= ",J0002 ='" & i & "'"
                    Sql &= ",J0003 ='" & j & "'"
                    Sql &= ",J0004 ='" & k & "'"
                    Sql &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    Sql &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Sql &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    Sql &= "   And DIV =" & x
                    Sql &= ";"
                End If
            Next x

            ' DIV 19–27 repeat column 1, for example DIV 22 takes row 04.
            For x = 19 To 27
                i = CType(Me.Page.FindControl("事業名1_" & (x - 18).ToString("00")), DropDownList).SelectedValue.Substring(0, 2)
                j = CType(Me.Page.FindControl("事業名1_" & (x - 18).ToString("00")), DropDownList).SelectedValue.Substring(2, 2)
                k = CType(Me.Page.FindControl("調整率1_" & (x - 18).ToString("00")), DropDownList).SelectedValue
                If i = "00" Or j = "00" Or k = "00" Then
                    y = ""
                    i = "" : j = "" : k = ""
                End If
                If i <> "00" And j <> "00" And k <> "00" Then
                    y = i & j & k
                    Sql &= "Update " & wTBL1 & " Set"
                    Sql &= " J0001 ='" & y & "'"
                    Sql &= ",J0002 ='" & i & "'"
                    Sql &= ",J0003 ='" & j & "'"
                    Sql &= ",J0004 ='" & k & "'"
                    Sql &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    Sql &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Sql &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    Sql &= "   And DIV =" & x
                    Sql &= ";"
                End If
            Next x

            ' DIV 28–36 repeat column 2, for example DIV 30 takes row 03.
            For x = 28 To 36
                i = CType(Me.Page.FindControl("事業名2_" & (x - 27).ToString("00")), DropDownList).SelectedValue.Substring(0, 2)
                j = CType(Me.Page.FindControl("事業名2_" & (x - 27).ToString("00")), DropDownList).SelectedValue.Substring(2, 2)
                k = CType(Me.Page.FindControl("調整率2_" & (x - 27).ToString("00")), DropDownList).SelectedValue
                If i = "00" Or j = "00" Or k = "00" Then
                    y = ""
                    i = "" : j = "" : k = ""
                End If
                If i <> "00" And j <> "00" And k <> "00" Then
                    y = i & j & k
                    Sql &= "Update " & wTBL1 & " Set"
                    Sql &= " J0001 ='" & y & "'"
                    Sql &= ",J0002 ='" & i & "'"
                    Sql &= ",J0003 ='" & j & "'"
                    Sql &= ",J0004 ='" & k & "'"
                    Sql &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    Sql &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Sql &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    Sql &= "   And DIV =" & x
                    Sql &= ";"
                End If
            Next x

            If Sql <> "" Then
                Db1.ExecuteSql(Sql)

                Db1.Disconnect()
                JMsgBox("完了", "更新しました。")
            End If

        Catch ex As Exception
            JMsgBox("Jigyo_Upd09", ex.Message)
            ' On failure, the caller stays on this page instead of redirecting.
            gupderr = True

        Finally
            Db1.Dispose()

        End Try

        Return True
    End Function

    Protected Sub 実行_Click(sender As Object, e As EventArgs) Handles 実行.Click
        ' Each form is paired with two tables. The first table is updated and is also the one the
        ' loaders read. The second is passed only to the JIS前 call.
        Select Case 様式名.SelectedItem.Value
            Case "070101"
                Call Jigyo_Upd15("JISY08F121", "JISY08F122")
            Case "070101Z"
                Call Jigyo_Upd15("JISY08F121Z", "JISY08F122Z")
            Case "070201"
                Call Jigyo_Upd15("JISY08F221", "JISY08F222")
            Case "070201Z"
                Call Jigyo_Upd15("JISY08F21F", "JISY08F22F")
            Case "070202"
                Call Jigyo_Upd09("JISY08F21C", "JISY08F22C")
            Case "070301"
                Call Jigyo_Upd09("JISY08F31", "JISY08F32")
            Case "070302"
                Call Jigyo_Upd09("JISY08F111", "JISY08F112")
            Case "070401"
                Call Jigyo_Upd09("JISY08F41", "JISY08F42")

        End Select

        ' After a successful save, gikbn1 = 1 and the chosen index are stored in the session, and
        ' the page reloads itself. Page_Load then restores the same form and leaves 終了 without its
        ' confirm dialog.
        If Not gupderr Then
            終了.OnClientClick = String.Empty
            ' For example, if the third entry was chosen, 様式名.SelectedIndex is 2, and Page_Load
            ' sets that index again after rebuilding the list.
            pm.gikbn1 = 1 : pm.gikbn2 = 様式名.SelectedIndex
            Session("Param") = pm
            Response.Redirect("附表設定J.aspx")
        End If

    End Sub

    ''' <summary>
    ''' Replaces the on-screen selections with the previous year's saved pairs for the selected
    ''' form. Nothing is written until the execute button is pressed.
    ''' </summary>
    Protected Sub 転記ボタン_Click(sender As Object, e As EventArgs) Handles 転記ボタン.Click
        Dim msMethodName As String = System.Reflection.MethodBase.GetCurrentMethod().Name ' メソッド名称

        Try
            Dim i As Integer
            ' Resetting the rows needs the "0000" and "00" items that Jigyo_Set and Chosei_Set put
            ' in every list. Setting SelectedValue to a value missing from a list throws.
            For i = 1 To 15
                CType(Me.Page.FindControl("事業名CD1_" & i.ToString("00")), TextBox).Text = ""
                CType(Me.Page.FindControl("事業名1_" & i.ToString("00")), DropDownList).SelectedValue = "0000"
                CType(Me.Page.FindControl("事業名CD2_" & i.ToString("00")), TextBox).Text = ""
                CType(Me.Page.FindControl("事業名2_" & i.ToString("00")), DropDownList).SelectedValue = "0000"
                CType(Me.Page.FindControl("調整率CD1_" & i.ToString("00")), TextBox).Text = ""
                CType(Me.Page.FindControl("調整率1_" & i.ToString("00")), DropDownList).SelectedValue = "00"
                CType(Me.Page.FindControl("調整率CD2_" & i.ToString("00")), TextBox).Text = ""
                CType(Me.Page.FindControl("調整率2_" & i.ToString("00")), DropDownList).SelectedValue = "00"
            Next i

            ' Passing 1 as wZEN makes the loader read NENDO minus one year, using the same table
            ' as a normal load.
            Select Case 様式名.SelectedItem.Value
                Case "070101"
                    Call Jigyo_Set15("JISY08F121", 1)
                Case "070101Z"
                    Call Jigyo_Set15("JISY08F121Z", 1)
                Case "070201"
                    Call Jigyo_Set15("JISY08F221", 1)
                Case "070201Z"
                    Call Jigyo_Set15("JISY08F21F", 1)
                Case "070202"
                    Call Jigyo_Set09("JISY08F21C", 1)

                Case "070301"
                    Call Jigyo_Set09("JISY08F31", 1)

                Case "070302"
                    Call Jigyo_Set09("JISY08F111", 1)

                Case "070401"
                    Call Jigyo_Set09("JISY08F41", 1)

                Case Else
                    被保区分.Text = "" : 備考.Visible = False
                    実行.Enabled = False : 実行.ForeColor = Drawing.Color.Gray

            End Select

        Catch ex As Exception
            ' Same handling as ChgYoshikiList: the error is logged and rethrown.
            cm.LogWrite(String.Format("{0}  {1} ({2})", msMethodName, "例外が発生しました", ex.Message))
            Throw ex

        End Try

    End Sub

    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click

        ' OnClientClick is empty only when Page_Load did not set it, which means gikbn1 was 1
        ' after a save. That case logs the normal entry; otherwise the cancel entry is logged.
        If String.IsNullOrEmpty(終了.OnClientClick) Then
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "事業名設定", "")
        Else
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "実績報告", "事業名設定（キャンセル）", "")
        End If

        ' Clears the save flag and the index so the next visit starts with no form selected.
        pm.gikbn1 = 0 : pm.gikbn2 = 0 : Session("Param") = pm

        ' An empty gmenu falls back to JMENU1.aspx.
        If gmenu = "" Then
            Response.Redirect("JMENU1.aspx")

        Else
            Response.Redirect(gmenu)
        End If

    End Sub

    ''' <summary>
    ''' Registers a startup script that opens pName in a window named pTitle, with a fixed size and
    ''' scrollbars.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)
    End Sub

    ''' <summary>
    ''' Shows an alert with pMsg1 as the heading line and pMsg2 as the body. pMsg1 is also the
    ''' script key, and a second registration with the same key in one request is ignored.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Line breaks and both kinds of quote are removed so the message cannot end the
        ' single-quoted script string early.
        pMsg2 = pMsg2.Replace(Chr(13), "").Replace(Chr(10), "").Replace("'", "").Replace(Chr(34), "")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" & pMsg1 & "\n" & pMsg2 & "');", True)

    End Sub

End Class
