' ASP.NET page code that exports one of several report forms to a CSV file in two postbacks and
' then streams it to the browser. CSVFILE_NAME_SET puts the form ID, the file name and 処理 = "出力処理"
' into hidden fields. The next Button3 postback runs CSV出力処理, which writes the file into a new
' timestamped folder under the WorkPath setting. It then stores the path in DWPATH and in
' Session("JMENU1_K741_DWPATH") and sets 処理 to "ダウンロード", so the following Button3 postback sends
' the file once the two paths match. The page also shows the prefecture report status, records
' checkbox selections in Session("PriSel"), reads a lock flag into Session("Param"), and saves the
' menu state before it redirects on exit.
Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU1_K741
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Integer flags plus the string 継続F and the array 選択F, whose size this structure leaves unset.
    ''' </summary>
    Private Structure MenuF
        Dim 処理F As Integer
        Dim 県計F As Integer
        Dim 複保F As Integer
        Dim 継続F As String
        Dim 再設F As Integer
        Dim 選択F() As Integer
    End Structure
    ''' <summary>
    ''' Upper bound for the SEL_ scans. SelStatus and PriSelSet build IDs from it with three digits,
    ''' so i = 7 looks for "SEL_007", and the last ID tried is "SEL_253".
    ''' </summary>
    Private Const 選択数 As Integer = 253                   '選択数                              

    ''' <summary>
    ''' 終了ボタン押下時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Sub 終了_Click(sender As Object, e As EventArgs) Handles 終了.Click
        ' The radio buttons are tested in order 1 to 6 and the last checked one wins. If none is
        ' checked, 処理F keeps its earlier value. The state goes into Session("JMENU1") before the
        ' redirect, and when gmenu1 is empty the page returns to JMENU1.aspx.
        Mn.再設F = 1             'メニューで条件指定
        If 処理1.Checked = True Then Mn.処理F = 1  '処理フラグ
        If 処理2.Checked = True Then Mn.処理F = 2
        If 処理3.Checked = True Then Mn.処理F = 3
        If 処理4.Checked = True Then Mn.処理F = 4
        If 処理5.Checked = True Then Mn.処理F = 5
        If 処理6.Checked = True Then Mn.処理F = 6
        If 複保.Checked = True Then
            Mn.複保F = 1         '複数保険者
        Else
            Mn.複保F = 0         '処理なし
        End If
        Session("JMENU1") = Mn
        If gmenu1 = "" Then
            Response.Redirect("JMENU1.aspx")
        Else
            Response.Redirect(gmenu1)
        End If
    End Sub
    ''' <summary>
    ''' 新画面起動用
    ''' </summary>
    ''' <param name="pName">画面名</param>
    ''' <param name="pTitle">ウィンドウタイトル</param>
    ''' <remarks></remarks>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")
        ' The name and title are pasted into a single-quoted JavaScript literal unescaped, so they
        ' must not contain a single quote. Every call uses the same empty key, and a startup
        ' script with a repeated type and key is registered only once per request.
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), "", "window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750');", True)
    End Sub
    ''' <summary>
    ''' メッセージボックス表示処理
    ''' </summary>
    ''' <param name="pMsg1">メッセージタイトル（警告メッセージ）</param>
    ''' <param name="pMsg2">メッセージ本体（詳細メッセージ。「'」,「"」,改行は置換される）</param>
    ''' <remarks></remarks>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)
        ' CR, LF and both quote characters are removed so that pMsg2 fits in the alert's
        ' single-quoted literal; for example "a'b" + CRLF + "c" becomes "abc". pMsg1 is not
        ' filtered, and it also serves as the script key, so each distinct title produces one
        ' alert per request.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ScriptManager.RegisterStartupScript(Me, Me.GetType(), pMsg1, "alert('" + pMsg1 + "\n" + pMsg2 + "');", True)
    End Sub

    Private Sub JMsgBox2(ByVal pMsg1 As String, ByVal pMsg2 As String)
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' Uses the fixed key "Mess1", so only the first call in a request is registered. The
        ' script tags are written out because this overload does not add them.
        ClientScript.RegisterClientScriptBlock(Me.GetType, "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")
    End Sub
    ''' <summary>
    ''' ＣＳＶファイル名設定処理
    ''' </summary>
    ''' <param name="複数様式">0：常に複数保険者の様式　1：選択で単独または複数を選択</param>
    ''' <param name="SET表識別">定型帳票ＩＤ</param>
    ''' <param name="様式名">定型帳票名</param>
    ''' <param name="ファイル名">ＣＳＶファイル名</param>
    ''' <returns>成否</returns>
    ''' <remarks></remarks>
    Private Function CSVFILE_NAME_SET(ByVal 複数様式 As String, ByVal SET表識別 As String, ByVal 様式名 As String, ByVal ファイル名 As String) As Boolean
        ' Only fills hidden fields for the next postback: the log keys, the search keys, the form
        ' ID, the file name, the form name and the 処理 step.
        Dim db As New OdbcDbIf
        Dim D_1 As Boolean = False
        Dim wkﾌｧｲﾙ名 As String = ""
        Dim wk様式名称 As String = ""
        CSVFILE_NAME_SET = False

        'ログ書込用
        userid.Value = guserid
        menu.Value = gmenu
        '検索用data
        年度_SV.Value = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        ' These hidden fields carry the search keys to the client; the later CSV出力処理 postback
        ' takes them from the session instead.
        TCD_SV.Value = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        HCD_SV.Value = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        '保険者名取得
        HNM_SV.Value = cm.Refer("保険者マスタ", "HNM", "TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "")


        Try
            D_1 = True
            wk様式名称 = 様式名

            wkﾌｧｲﾙ名 = ファイル名

            様式.Value = SET表識別
            ' This name is later joined onto WorkPath\OUT_...\ in CSV出力処理, where IsInWorkPath
            ' checks the combined path before anything is written.
            CSV.Value = wkﾌｧｲﾙ名
            様式名称.Value = wk様式名称
            処理.Value = "出力処理"
            ' True is set only after every hidden field has been assigned, so the browser sees 処理
            ' = "出力処理" only on success.
            CSVFILE_NAME_SET = True
        Catch ex As Exception
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSVFILE_NAME_SET = False
        Finally
        End Try
    End Function
    ''' <summary>
    '''ダウンロードボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' One handler serves two phases, chosen by 処理. Clearing 処理 first means a repeated postback
        ' does not repeat the step. After the download branch 処理 is empty, so the second If falls
        ' to its Else.
        If 処理.Value = "ダウンロード" Then
            処理.Value = ""
            Dim dwname As String
            Dim dwpath As String
            dwname = Me.DWNAME.Value
            dwpath = Me.DWPATH.Value
            Try
                Me.DWNAME.Value = ""
                Me.DWPATH.Value = ""
                ' DWPATH comes back from the browser and must be the path this session's export
                ' set and resolve inside WorkPath, otherwise nothing is sent.
                If Not String.Equals(dwpath, CType(Session.Item("JMENU1_K741_DWPATH"), String)) OrElse Not IsInWorkPath(dwpath) Then Exit Try
                Dim res As System.Web.HttpResponse = System.Web.HttpContext.Current.Response
                ' The response is cleared and rebuilt as a file attachment. The name is
                ' URL-encoded for the header, and the body comes from the disk file.
                res.Clear()
                res.Buffer = True
                res.ContentType = "application/octet-stream"
                res.ContentEncoding = System.Text.Encoding.GetEncoding("shift_jis") '文字化け対応
                res.AddHeader("content-disposition", "attachment; filename=" + System.Web.HttpUtility.UrlEncode(dwname))
                '↓ファイルのフルパスを指定　戻り値はVoidです
                res.TransmitFile(dwpath)
                res.Flush()
                ' Setting SuppressContent after the flush keeps the page markup from being
                ' appended to the downloaded file.
                res.SuppressContent = True
            Catch ex As Exception
                ' On failure the attachment headers are removed and the encoding is reset to
                ' UTF-8, so the page renders normally and shows MSG_STR. MSG_KBN = "1" marks an
                ' error, as it does everywhere in this class.
                System.Web.HttpContext.Current.Response.ClearHeaders()
                System.Web.HttpContext.Current.Response.ContentEncoding = System.Text.Encoding.UTF8
                MSG_STR.Value = ex.Message
                MSG_KBN.Value = "1"
            End Try
        End If

        If 処理.Value = "出力処理" Then
            処理.Value = ""
            ' 様式名称 comes from the hidden field set by CSVFILE_NAME_SET and is used only in the log
            ' text.
            CSV出力処理(Mn.複保F, 様式名称.Value)
            実行中.Hide()
        Else
            処理.Value = ""
        End If

    End Sub

    ''' <summary>
    ''' ＣＳＶ出力処理
    ''' </summary>
    ''' <param name="複数保険者">複数保険者フラグ</param>
    ''' <param name="様式名">様式名称</param>
    ''' <returns>全ての処理に成功した場合にTrueを返す</returns>
    ''' <remarks></remarks>
    Private Function CSV出力処理(ByVal 複数保険者 As Integer, ByVal 様式名 As String) As Boolean
        Dim 年度 As String = ""
        Dim 都道府県番号 As String = ""
        Dim 保険者番号 As String = ""
        Dim jcsv As New FPDCLASSjcsv
        Dim sTraceWrite As Boolean = False
        Dim sTransaction As Boolean = False
        CSV出力処理 = False
        年度 = gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
        都道府県番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        保険者番号 = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        'エラーのときにファイル名が必要なためファイル作成の最初に作成する
        Dim sWorkPath As String = System.Configuration.ConfigurationManager.AppSettings("WorkPath")
        ' The name is built as "OUT_" + 都道府県番号 + 保険者番号 + "_" + yyyyMMdd + "_" + HHmmss + a
        ' three-digit millisecond value. The millisecond suffix keeps exports started in the same
        ' second in separate folders.
        Dim OutFolder As String = "OUT_" & 都道府県番号 & 保険者番号 & "_" & System.DateTime.Now.ToString("yyyyMMdd") & "_" & System.DateTime.Now.ToString("HHmmss") & System.DateTime.Now.Millisecond.ToString("000")

        Try
            jcsv.DBJ.Connect("kokuho", "kokuho", "kokuho", -1) 'データベースに接続
            sTraceWrite = True  'データベース接続済み
            ' The path is checked before any folder is created. With "..\x.csv" the path resolves
            ' to WorkPath\x.csv and is accepted, while "..\..\x.csv" resolves above WorkPath and
            ' throws.
            If Not IsInWorkPath(sWorkPath & "\" & OutFolder & "\" & CSV.Value) Then
                Throw New ArgumentException("ファイル名が不正です。")
            End If
            '作業用フォルダを作成
            System.IO.Directory.CreateDirectory(sWorkPath + "\" + OutFolder)

            ' JISCNT is zeroed here and tested after the Select. A 様式 value that is not listed
            ' runs no export, leaves JISCNT at 0, and ends with the no-data message.
            jcsv.JISCNT = 0
            ' Each report comes in a pair. The F1 ID calls JY070411F1CV without the multi-insurer
            ' flag, and the plain ID calls JY070411CV with it. Both members of a pair pass the
            ' same four-character code; for example, "JY070415F1" and "JY070415" both pass "7415".
            Select Case 様式.Value
                Case "JY070411F1"
                    jcsv.JY070411F1CV(sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7411")
                Case "JY070411"
                    jcsv.JY070411CV(複数保険者, sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7411")
                Case "JY070412F1"
                    jcsv.JY070411F1CV(sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7412")
                Case "JY070412"
                    jcsv.JY070411CV(複数保険者, sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7412")
                Case "JY070413F1"
                    jcsv.JY070411F1CV(sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7413")
                Case "JY070413"
                    jcsv.JY070411CV(複数保険者, sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7413")
                Case "JY070414F1"
                    jcsv.JY070411F1CV(sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7414")
                Case "JY070414"
                    jcsv.JY070411CV(複数保険者, sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7414")
                Case "JY070415F1"
                    jcsv.JY070411F1CV(sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7415")
                Case "JY070415"
                    jcsv.JY070411CV(複数保険者, sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7415")
                Case "JY070416F1"
                    jcsv.JY070411F1CV(sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7416")
                Case "JY070416"
                    jcsv.JY070411CV(複数保険者, sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7416")
                Case "JY070417F1"
                    jcsv.JY070411F1CV(sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7417")
                Case "JY070417"
                    jcsv.JY070411CV(複数保険者, sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7417")
                Case "JY070418F1"
                    jcsv.JY070411F1CV(sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7418")
                Case "JY070418"
                    jcsv.JY070411CV(複数保険者, sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7418")
                Case "JY070419F1"
                    jcsv.JY070411F1CV(sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7419")
                Case "JY070419"
                    jcsv.JY070411CV(複数保険者, sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "7419")
                Case "JY07041AF1"
                    jcsv.JY070411F1CV(sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "741A")
                Case "JY07041A"
                    jcsv.JY070411CV(複数保険者, sWorkPath & "\" & OutFolder & "\" & CSV.Value, 年度, 都道府県番号, 保険者番号, "741A")
            End Select

            If jcsv.JISCNT = 0 Then
                MSG_STR.Value = "出力対象のデータが有りませんでした。"
                MSG_KBN.Value = "1"
                CSV出力処理 = False
            Else
                DWNAME.Value = CSV.Value
                DWPATH.Value = sWorkPath & "\" & OutFolder & "\" & CSV.Value
                ' This session copy is what Button3_Click compares against the DWPATH value the
                ' browser posts back. Setting 処理 to "ダウンロード" arms the next postback.
                Session.Item("JMENU1_K741_DWPATH") = DWPATH.Value
                処理.Value = "ダウンロード"
                cm.Log_Put(userid.Value, 年度, 年度, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（正常終了）", "")
                CSV出力処理 = True
            End If
        Catch ex As Exception
            cm.Log_Put(userid.Value, 年度, 年度, HNM.Text, "実績報告", "ＣＳＶ出力処理　" & 様式名 & "（失敗）", "")
            If sTransaction = True Then     'トランザクション中なら
                sTransaction = False
                jcsv.DBJ.RollbackTransaction()   '元に戻す
            End If
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
            CSV出力処理 = False
        Finally
            ' sTraceWrite becomes True only after Connect returns, so Disconnect runs only on an
            ' opened connection.
            If sTraceWrite = True Then      'データベース接続中ならば
                jcsv.DBJ.Disconnect()    'データベース接続を解除
            End If
        End Try
    End Function

    ''' <summary>
    ''' 指定パスが作業用フォルダ配下かどうか
    ''' </summary>
    ''' <param name="pPath">対象パス</param>
    ''' <returns>作業用フォルダ配下の場合True</returns>
    ''' <remarks></remarks>
    Private Function IsInWorkPath(ByVal pPath As String) As Boolean
        ' Appending "\" before resolving makes the base end in a separator, so a sibling folder
        ' such as "C:\work2" does not match a base of "C:\work\". Both paths are resolved with
        ' GetFullPath first, which collapses ".." segments before the case-insensitive prefix
        ' test.
        Dim basePath As String = System.IO.Path.GetFullPath(System.Configuration.ConfigurationManager.AppSettings("WorkPath") & "\")
        Dim fullPath As String = System.IO.Path.GetFullPath(pPath)
        Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' 県報告状態()
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function 県報告状態() As Boolean
        ' The label starts as red "未報告". If the latest successful-report log row for the year has
        ' a 日付 value, the label turns black and shows that date, prefixed according to gJizen.
        ' When the date cannot be parsed, the exception is shown through JMsgBox and the label
        ' stays "未報告".
        Dim db As New OdbcDbIf
        Dim D_1 As Boolean = False
        Dim sSQL As String = ""
        Dim odr As OdbcDataReader = Nothing
        Dim 報告日 As String = ""

        県報告状態 = False

        Try

            lbl報告.Text = "未報告"
            lbl報告.Style.Item("color") = "#FF0000"

            '本DBオープン
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            D_1 = True

            sSQL = ""

            sSQL &= "SELECT 日付 FROM log情報"
            sSQL &= " WHERE 業務     = '実績報告'"
            sSQL &= "   AND NENDO    = '" & gﾈﾝﾄﾞ & "'"
            sSQL &= "   AND 動作内容 = '県への報告（成功）'"
            sSQL &= " ORDER BY 日付 DESC"

            ' Rows are sorted by 日付 descending, so the single Read takes the newest report.
            odr = db.ExecuteSql2(sSQL, -1)

            If odr.HasRows Then
                odr.Read()
                報告日 = odr("日付")
            End If

            If 報告日 <> "" Then
                If gJizen = 1 Then
                    lbl報告.Text = "事前提出報告済 " & Date.Parse(報告日).ToString("yyyy/MM/dd")
                Else
                    lbl報告.Text = "本提出報告済 " & Date.Parse(報告日).ToString("yyyy/MM/dd")
                End If
                lbl報告.Style.Item("color") = "#000000"
            End If

            odr.Dispose()

            県報告状態 = True

        Catch ex As Exception
            JMsgBox("県報告状態 ", ex.Message)
        Finally
            ' D_1 is set only after Connect succeeds, so a failed connection is neither
            ' disconnected nor disposed.
            If D_1 Then
                db.Disconnect()
                db.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' チェックボックス変更処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SEL_CheckedChanged(sender As Object, e As EventArgs) _
        Handles SEL_116.CheckedChanged, SEL_117.CheckedChanged, SEL_118.CheckedChanged, SEL_119.CheckedChanged, SEL_120.CheckedChanged, SEL_121.CheckedChanged _
        , SEL_122.CheckedChanged, SEL_123.CheckedChanged, SEL_124.CheckedChanged, SEL_125.CheckedChanged, SEL_126.CheckedChanged _
        , SEL_127.CheckedChanged, SEL_226.CheckedChanged, SEL_227.CheckedChanged, SEL_228.CheckedChanged, SEL_229.CheckedChanged, SEL_230.CheckedChanged _
        , SEL_231.CheckedChanged, SEL_249.CheckedChanged, SEL_250.CheckedChanged

        ' Only the listed boxes raise this event, but SelStatus scans every SEL_ ID up to 選択数. The
        ' button text therefore reflects any checked box on the page.
        If SelStatus() = True Then
            '印刷対象にチェック
            一括処理.Text = "選択処理"
        Else
            '印刷対象なし
            一括処理.Text = "一括処理"
        End If
    End Sub
    ''' <summary>
    ''' SEL_○○○の状態確認
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelStatus() As Boolean
        Dim ret As Boolean = False

        ' Stops at the first checked box. A box that Page.FindControl cannot reach, or a control
        ' that is not a CheckBox, counts as unchecked.
        For i As Integer = 1 To 選択数
            If Not CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) Is Nothing Then
                If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked Then
                    ret = True
                    Exit For
                End If
            End If
        Next

        Return ret
    End Function
    ''' <summary>
    ''' 帳票印刷選択処理
    ''' </summary>
    ''' <param name="wSel">0:全部セット 999：チェック状態をセット １～：該当のみセット</param>
    ''' <remarks></remarks>
    Private Sub PriSelSet(ByVal wSel As Integer)
        ' ReDim Preserve grows Sel by one element each pass, so it ends with upper bound 選択数
        ' (253), and the loops never assign index 0. With wSel = 5 only Sel(5) is 1. A value
        ' outside 1 to 253 other than 0 or 999, such as 300 or -1, leaves every element 0.
        Dim i As Integer
        If wSel = 0 Then        '全部セット
            For i = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                Psel.Sel(i) = 1
            Next
        ElseIf wSel = 999 Then  'チェック状態をセット
            For i = 1 To 選択数
                ReDim Preserve Psel.Sel(i)
                If Not CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox) Is Nothing Then
                    If CType(Page.FindControl("SEL_" & i.ToString("000")), CheckBox).Checked Then
                        Psel.Sel(i) = 1
                    Else
                        Psel.Sel(i) = 0
                    End If
                Else
                    Psel.Sel(i) = 0
                End If
            Next
        Else
            For i = 1 To 選択数    '該当のみセット
                ReDim Preserve Psel.Sel(i)
                If i = wSel Then
                    Psel.Sel(i) = 1
                Else
                    Psel.Sel(i) = 0
                End If
            Next i
        End If
        Session("PriSel") = Psel
    End Sub

    ''' <summary>
    ''' Returns 1 when the year is locked and 0 otherwise, and writes the same value to pm.gLock and
    ''' to Session("Param"). A non-null TALBETRA_YM value Y becomes "Y/01/01", and the year counts
    ''' as locked when that date is on or after gﾈﾝﾄﾞ. A missing row, a null value or an unparsable
    ''' value counts as unlocked.
    ''' </summary>
    Protected Function SysLock_Get() As Integer


        Dim db As New OdbcDbIf
        Dim odr As OdbcDataReader = Nothing
        Dim sSQL As String = ""
        Dim str As String = ""

        SysLock_Get = 0
        ' Starts unlocked. Only the date comparison or an exception sets it to 1.
        pm.gLock = 0

        Try

            db.ConnectKyo("klkyo", "kokuho", "kokuho", -1)

            sSQL = ""
            sSQL &= " select"
            sSQL &= " TALBETRA_YM"
            sSQL &= " from KLSYSLOCK"

            sSQL &= " where TALBETRA = 1"
            sSQL &= "   and TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Doubling single quotes keeps the user ID inside the SQL string literal. Only the
            ' first row returned is read.
            sSQL &= "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            sSQL &= ";"

            odr = db.ExecuteSql2(sSQL, -1)

            If odr.HasRows Then
                odr.Read()
                If Not IsDBNull(odr("TALBETRA_YM")) Then
                    ' TALBETRA_YM becomes 1 January of that year. A null or unparsable value counts
                    ' as unlocked.
                    str = odr("TALBETRA_YM") & "/01/01"
                Else
                    str = ""
                End If

                If Not IsDate(str) Then
                    SysLock_Get = 0
                    pm.gLock = 0
                Else
                    If Date.Parse(str) >= gﾈﾝﾄﾞ Then
                        SysLock_Get = 1
                        pm.gLock = 1
                    Else
                        SysLock_Get = 0
                        pm.gLock = 0
                    End If
                End If
            Else
                SysLock_Get = 0
                pm.gLock = 0
            End If

            Session("Param") = pm

        Catch ex As Exception
            ' Any failure counts as locked, and that state is still saved to the session before
            ' the message is shown.
            SysLock_Get = 1
            pm.gLock = 1
            Session("Param") = pm
            JMsgBox("SysLock_Get ", ex.Message)
        Finally

            ' The reader is disposed only if the query returned one, and the connection object is
            ' cleaned up whether or not the query succeeded.
            If odr IsNot Nothing Then odr.Dispose()
            db.Dispose()
            db.Disconnect()

        End Try
    End Function
End Class
