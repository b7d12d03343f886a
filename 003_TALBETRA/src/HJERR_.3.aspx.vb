' Shows, for one prefecture and insurer number, each distinct KBN and 様式 pair found in HJERR on a
' grid of 272 numbered rows, marks each filled row ×, △ or ○, and opens an error-print popup for
' one row or for all rows. Data_Set runs the query built by Sql_Select_Set and hands the reader to
' Gamen_Set. Gamen_Set first locks the whole grid and then fills one row per record. Each print
' handler writes its choices into the shared pm structure, stores it in Session("Param") and only
' then calls Window_Open. 終了_Click picks the return menu from gmenu, gskbn2 and the print flag
' held in 状況F.
Imports System.Data.Odbc
Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports TALBETRA.modString
Partial Public Class HJERR様
    Inherits System.Web.UI.Page

    '----------------------------------------------------------------------------------
    ' グローバル定義
    '----------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------
    ' 共通クラス定義
    '----------------------------------------------------------------------------------

    '----------------------------------------------------------------------------------
    ' 　機能：データ設定関数
    ' 戻り値：Boolean
    ' 　機能：保険者マスタからデータを読込む
    ' 　　注：画面にデータをセットする
    '----------------------------------------------------------------------------------
    Private Function Data_Set() As Boolean
        ' Rs stays Nothing until ExecuteSql2 returns, which is why the Finally block checks it
        ' before disposing; Con is disconnected in Finally whether the query succeeded or failed.
        Dim Rs As OdbcDataReader = Nothing
        Dim SqlStr As String = ""
        Dim Con As OdbcDbIf = New OdbcDbIf
        Dim brt As Boolean = False

        ' ＳＱＬ文の編集
        SqlStr = Sql_Select_Set()

        ' Any exception from connecting, querying or filling the grid is shown in the browser
        ' through JMsgBox and is not rethrown to the caller.
        Try
            ' ＤＢのオープン
            Call Con.Connect("kokuho", "kokuho", "<password>", -1)
            ' データリーダーの取得
            Rs = Con.ExecuteSql2(SqlStr, -1)

            ' Gamen_Set is called only when the reader holds at least one row, so with no matching
            ' HJERR rows its reset loop never runs and the grid keeps whatever state its controls
            ' already had.
            If Rs.HasRows = True Then
                '１件以上ある場合

                ' 画面へのデータセット
                Call Gamen_Set(Rs)

            End If

        Catch ex As Exception
            ' エラー処理
            Call JMsgBox("Data_Set", ex.Message)
        Finally
            ' データリーダーの破棄
            If Not Rs Is Nothing Then Rs.Dispose()
            ' ＤＢ切断
            Con.Disconnect()
        End Try
        Return brt
    End Function

    '----------------------------------------------------------------------------------
    ' 　機能：ＳＱＬ文の編集
    ' 戻り値：ＳＱＬ文
    '----------------------------------------------------------------------------------
    ' 　　注：データを抽出するＳＱＬ文を組み立てる
    '        ヘッダーのデータを抽出するＳＱＬ
    '----------------------------------------------------------------------------------
    Private Function Sql_Select_Set() As String
        ' Grouping by KBN and 様式 returns each distinct pair once, ordered by KBN, and Gamen_Set
        ' puts the n-th record into the controls numbered n, so this order decides which row each
        ' KBN lands on; both codes are concatenated in as bare numbers, not quoted strings.
        Dim str As String = "Select"
        str = str & " KBN"
        str = str & ",様式"
        str = str & " From HJERR"
        str = str & " Where TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        str = str & "   And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        str = str & " Group By KBN,様式"
        str = str & " Order By KBN"
        str = str & ";"
        Return str
    End Function
    '----------------------------------------------------------------------------------
    ' 　機能：データ設定関数
    ' 戻り値：True=正常、False=異常
    ' 　機能：取得データを画面項目に設定する
    '----------------------------------------------------------------------------------
    ' 引き数：Rs            : データリーダー
    '----------------------------------------------------------------------------------
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' cn walks every one of the 272 rows for the reset, while i counts the records read and is
        ' the row the current record goes into.
        Dim cn As Integer = 1, i As Integer

        ' Every row is made read-only, its KBN box hidden and its 詳細 button disabled and greyed,
        ' so only rows that receive a record below become clickable; for example, cn = 7 addresses
        ' KBN007, 様式007, 正誤007 and 詳細007, and each such control must exist on the page, since
        ' FindControl returns Nothing for a missing one and the property set then throws.
        For cn = 1 To 272
            ' 入力項目の初期化
            CType(Page.FindControl("KBN" + cn.ToString("000")), TextBox).ReadOnly = True
            CType(Page.FindControl("KBN" + cn.ToString("000")), TextBox).Visible = False
            CType(Page.FindControl("様式" + cn.ToString("000")), TextBox).ReadOnly = True
            CType(Page.FindControl("正誤" + cn.ToString("000")), TextBox).ReadOnly = True
            CType(Page.FindControl("詳細" + cn.ToString("000")), Button).Enabled = False
            CType(Page.FindControl("詳細" + cn.ToString("000")), Button).ForeColor = Color.Gray
        Next
        i = 0
        ' Records are numbered from 1, so the first record fills row 001, the same suffix that
        ' 詳細_Click later reads back from the 詳細001 button ID.
        While Rd.Read()
            i = i + 1

            ' KBN項目
            CType(Page.FindControl("KBN" + i.ToString("000")), TextBox).Text = Rd("KBN")
            CType(Page.FindControl("様式" + i.ToString("000")), TextBox).Text = Rd("様式")
            CType(Page.FindControl("詳細" + i.ToString("000")), Button).Enabled = True
            CType(Page.FindControl("詳細" + i.ToString("000")), Button).ForeColor = Color.Black
            ' The filter narrows HJERR to this prefecture, insurer and the current record's KBN,
            ' covering every 様式 under that KBN.
            Dim WHERE As String = "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And KBN=" & Rd("KBN")
            ' × is checked first, so a KBN for which both checks hold shows ×; △ appears only when
            ' the × check fails, and ○ when both fail.
            If cm.Exist(1, "×", "HJERR", "正誤", WHERE) = True Then
                CType(Page.FindControl("正誤" + i.ToString("000")), TextBox).Text = "×"
            ElseIf cm.Exist(1, "△", "HJERR", "正誤", WHERE) = True Then
                CType(Page.FindControl("正誤" + i.ToString("000")), TextBox).Text = "△"
            Else
                CType(Page.FindControl("正誤" + i.ToString("000")), TextBox).Text = "○"
            End If
        End While

        ' Gamen_Set returns True on every path that completes; an exception inside it goes to the
        ' handler in Data_Set.
        Return True
    End Function

    ''----------------------------------------------------------------------------------
    '' 　機能：詳細ボタンクリック処理
    '' 戻り値：なし
    ''----------------------------------------------------------------------------------
    ' 引き数：sender     : イベント発生元
    '        ：e          : イベント引き数
    ''----------------------------------------------------------------------------------
    Private Sub 詳細_Click(sender As Object, e As EventArgs) Handles _
        詳細001.Click, 詳細002.Click, 詳細003.Click, 詳細004.Click, 詳細005.Click, 詳細006.Click, 詳細007.Click, 詳細008.Click, 詳細009.Click, 詳細010.Click _
      , 詳細011.Click, 詳細012.Click, 詳細013.Click, 詳細014.Click, 詳細015.Click, 詳細016.Click, 詳細017.Click, 詳細018.Click, 詳細019.Click, 詳細020.Click _
      , 詳細021.Click, 詳細022.Click, 詳細023.Click, 詳細024.Click, 詳細025.Click, 詳細026.Click, 詳細027.Click, 詳細028.Click, 詳細029.Click, 詳細030.Click _
      , 詳細031.Click, 詳細032.Click, 詳細033.Click, 詳細034.Click, 詳細035.Click, 詳細036.Click, 詳細037.Click, 詳細038.Click, 詳細039.Click, 詳細040.Click _
      , 詳細041.Click, 詳細042.Click, 詳細043.Click, 詳細044.Click, 詳細045.Click, 詳細046.Click, 詳細047.Click, 詳細048.Click, 詳細049.Click, 詳細050.Click _
      , 詳細051.Click, 詳細052.Click, 詳細053.Click, 詳細054.Click, 詳細055.Click, 詳細056.Click, 詳細057.Click, 詳細058.Click, 詳細059.Click, 詳細060.Click _
      , 詳細061.Click, 詳細062.Click, 詳細063.Click, 詳細064.Click, 詳細065.Click, 詳細066.Click, 詳細067.Click, 詳細068.Click, 詳細069.Click, 詳細070.Click _
      , 詳細071.Click, 詳細072.Click, 詳細073.Click, 詳細074.Click, 詳細075.Click, 詳細076.Click, 詳細077.Click, 詳細078.Click, 詳細079.Click, 詳細080.Click _
      , 詳細081.Click, 詳細082.Click, 詳細083.Click, 詳細084.Click, 詳細085.Click, 詳細086.Click, 詳細087.Click, 詳細088.Click, 詳細089.Click, 詳細090.Click _
      , 詳細091.Click, 詳細092.Click, 詳細093.Click, 詳細094.Click, 詳細095.Click, 詳細096.Click, 詳細097.Click, 詳細098.Click, 詳細099.Click, 詳細100.Click _
      , 詳細101.Click, 詳細102.Click, 詳細103.Click, 詳細104.Click, 詳細105.Click, 詳細106.Click, 詳細107.Click, 詳細108.Click, 詳細109.Click, 詳細110.Click _
      , 詳細111.Click, 詳細112.Click, 詳細113.Click, 詳細114.Click, 詳細115.Click, 詳細116.Click, 詳細117.Click, 詳細118.Click, 詳細119.Click, 詳細120.Click _
      , 詳細121.Click, 詳細122.Click, 詳細123.Click, 詳細124.Click, 詳細125.Click, 詳細126.Click, 詳細127.Click, 詳細128.Click, 詳細129.Click, 詳細130.Click _
      , 詳細131.Click, 詳細132.Click, 詳細133.Click, 詳細134.Click, 詳細135.Click, 詳細136.Click, 詳細137.Click, 詳細138.Click, 詳細139.Click, 詳細140.Click _
      , 詳細141.Click, 詳細142.Click, 詳細143.Click, 詳細144.Click, 詳細145.Click, 詳細146.Click, 詳細147.Click, 詳細148.Click, 詳細149.Click, 詳細150.Click _
      , 詳細151.Click, 詳細152.Click, 詳細153.Click, 詳細154.Click, 詳細155.Click, 詳細156.Click, 詳細157.Click, 詳細158.Click, 詳細159.Click, 詳細160.Click _
      , 詳細161.Click, 詳細162.Click, 詳細163.Click, 詳細164.Click, 詳細165.Click, 詳細166.Click, 詳細167.Click, 詳細168.Click, 詳細169.Click, 詳細170.Click _
      , 詳細171.Click, 詳細172.Click, 詳細173.Click, 詳細174.Click, 詳細175.Click, 詳細176.Click, 詳細177.Click, 詳細178.Click, 詳細179.Click, 詳細180.Click _
      , 詳細181.Click, 詳細182.Click, 詳細183.Click, 詳細184.Click, 詳細185.Click, 詳細186.Click, 詳細187.Click, 詳細188.Click, 詳細189.Click, 詳細190.Click _
      , 詳細191.Click, 詳細192.Click, 詳細193.Click, 詳細194.Click, 詳細195.Click, 詳細196.Click, 詳細197.Click, 詳細198.Click, 詳細199.Click, 詳細200.Click _
      , 詳細201.Click, 詳細202.Click, 詳細203.Click, 詳細204.Click, 詳細205.Click, 詳細206.Click, 詳細207.Click, 詳細208.Click, 詳細209.Click, 詳細210.Click _
      , 詳細211.Click, 詳細212.Click, 詳細213.Click, 詳細214.Click, 詳細215.Click, 詳細216.Click, 詳細217.Click, 詳細218.Click, 詳細219.Click, 詳細220.Click _
      , 詳細221.Click, 詳細222.Click, 詳細223.Click, 詳細224.Click, 詳細225.Click, 詳細226.Click, 詳細227.Click, 詳細228.Click, 詳細229.Click, 詳細230.Click _
      , 詳細231.Click, 詳細232.Click, 詳細233.Click, 詳細234.Click, 詳細235.Click, 詳細236.Click, 詳細237.Click, 詳細238.Click, 詳細239.Click, 詳細240.Click _
      , 詳細241.Click, 詳細242.Click, 詳細243.Click, 詳細244.Click, 詳細245.Click, 詳細246.Click, 詳細247.Click, 詳細248.Click, 詳細249.Click, 詳細250.Click _
      , 詳細251.Click, 詳細252.Click, 詳細253.Click, 詳細254.Click, 詳細255.Click, 詳細256.Click, 詳細257.Click, 詳細258.Click, 詳細259.Click, 詳細260.Click _
      , 詳細261.Click, 詳細262.Click, 詳細263.Click, 詳細264.Click, 詳細265.Click, 詳細266.Click, 詳細267.Click, 詳細268.Click, 詳細269.Click, 詳細270.Click _
      , 詳細271.Click, 詳細272.Click

        ' Index is the three-character suffix of the clicked button's ID, taken through
        ' modString.Right; for example, 詳細015 gives "015" and then 15, which selects the KBN015
        ' text box of the same row.
        Dim Index As Integer = CType(modString.Right(TryCast(sender, System.Web.UI.WebControls.Button).ID(), 3), Integer)

        ' gikbn1 becomes 1 only when gskbn1 is exactly "H", and 2 for any other value, including
        ' an empty string.
        If gskbn1 = "H" Then
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 2
        End If
        pm.gskbn1 = gskbn1
        ' The row's KBN text is converted to Integer, so this relies on Gamen_Set having filled
        ' the row; buttons of unfilled rows stay disabled.
        pm.gikbn2 = CType(CType(Page.FindControl("KBN" & Index.ToString("000")), TextBox).Text, Integer)
        pm.gskbn3 = ""


        ' pm is stored in the session before the popup script is registered, and the print page
        ' J060113Z印 likewise takes its parameters from Session("Param") when it loads.
        Session("Param") = pm

        ' The three print handlers open the same gPrint page with P=ERR2 and differ only in gikbn2
        ' and gskbn3.
        Call Window_Open(gPrint & "?P=ERR2", "エラー印刷")

        Exit Sub
    End Sub

    ''----------------------------------------------------------------------------------
    '' 　機能：終了ボタンクリック処理
    '' 戻り値：なし
    ''----------------------------------------------------------------------------------
    ' 引き数：sender     : イベント発生元
    '        ：e          : イベント引き数
    ''----------------------------------------------------------------------------------
    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        ' KeyString limits 状況F to the current 年度, prefecture, insurer and one DIV value, and the
        ' returned 印刷F compared with 1 chooses between gmenu and gmenu3.
        Dim KeyString As String = ""
        ' A gmenu other than the JMENU pages is another part's menu (Case Else).
        Select Case gmenu
            Case "JMENU1.aspx"
                KeyString = "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 'J'"
                ' When cm.Refer2 returns 1 the user goes back to the calling menu gmenu; any other
                ' value sends them to gmenu3.
                If cm.Refer2("状況F", "印刷F", KeyString, "") = 1 Then
                    Response.Redirect(gmenu)
                Else
                    Response.Redirect(gmenu3)
                End If
            Case "JMENU2.aspx"
                ' From JMENU2, an empty gskbn2 gets the same 印刷F check as JMENU1, while any
                ' non-empty gskbn2 goes straight to gmenu1.
                If gskbn2 = "" Then
                    KeyString = "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = 'J'"
                    If cm.Refer2("状況F", "印刷F", KeyString, "") = 1 Then
                        Response.Redirect(gmenu)
                    Else
                        Response.Redirect(gmenu3)
                    End If
                Else
                    Response.Redirect(gmenu1)
                End If
            Case "JMENU3.aspx"
                ' JMENU3 always returns to gmenu1 without consulting 状況F.
                Response.Redirect(gmenu1)
            Case Else
                ' 他業務のメニュー：JMENU2 と同じ戻り先（gskbn1 が状況F の DIV）
                If gskbn2 <> "" Then Response.Redirect(gmenu1)
                ' This line runs only when gskbn2 is empty, because the one-argument
                ' Response.Redirect above ends the response; the If operator then picks gmenu when
                ' the returned 印刷F is 1 and gmenu3 otherwise.
                Response.Redirect(If(cm.Refer2("状況F", "印刷F", "NENDO = '" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & " And DIV = '" & gskbn1 & "'", "") = 1, gmenu, gmenu3))

        End Select

    End Sub

    ''' <summary>
    ''' Prints errors for all KBN values: gikbn2 = 0 is sent instead of a row's KBN, together with
    ''' an empty gskbn3.
    ''' </summary>
    Protected Sub 全エラー1_Click(sender As Object, e As EventArgs) Handles 全エラー1.Click
        If gskbn1 = "H" Then
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 2
        End If
        pm.gskbn1 = gskbn1
        pm.gikbn2 = 0
        pm.gskbn3 = ""

        Session("Param") = pm

        Call Window_Open(gPrint & "?P=ERR2", "エラー印刷")

        Exit Sub
    End Sub

    ''' <summary>
    ''' Matches 全エラー1_Click except that gskbn3 is "×", the same mark Gamen_Set shows in 正誤 for rows
    ''' with a × entry.
    ''' </summary>
    Protected Sub 全エラー2_Click(sender As Object, e As EventArgs) Handles 全エラー2.Click
        If gskbn1 = "H" Then
            pm.gikbn1 = 1
        Else
            pm.gikbn1 = 2
        End If
        pm.gskbn1 = gskbn1
        pm.gikbn2 = 0
        pm.gskbn3 = "×"

        Session("Param") = pm

        Call Window_Open(gPrint & "?P=ERR2", "エラー印刷")

        Exit Sub
    End Sub

    '----------------------------------------------------------------------------------
    ' 　機能：別ウィンドウでの、子画面起動
    ' 戻り値：なし
    ' 　　注：Openタグ
    '----------------------------------------------------------------------------------
    ' 引き数：pName       :遷移先FORMのファイル名
    '       ：pTitle      :ブラウザタイトル
    '----------------------------------------------------------------------------------
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        'ポップアップ起動
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" & pName & "','" & pTitle & "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)

    End Sub

    '----------------------------------------------------------------------------------
    ' 　機能：アラート画面表示処理
    ' 戻り値：なし
    ' 　　注：Closeタグ
    '----------------------------------------------------------------------------------
    ' 引き数：pMsg1       :タイトル
    '       ：pMsg2       :メッセージ
    '----------------------------------------------------------------------------------
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        Dim Script As String
        ' Carriage returns, line feeds and both kinds of quote are removed because the message is
        ' pasted between single quotes in a JavaScript literal, so "can't open" becomes "cant
        ' open"; pMsg1 also serves as the registration key, so alerts with different titles are
        ' registered separately.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")

        '' スクリプトの設定
        Script = "alert('" & pMsg1 & "\n" & pMsg2 & "');"

        '' スクリプトの実行
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, Script, True)

    End Sub
End Class
