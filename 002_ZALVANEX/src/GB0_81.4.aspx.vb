' Runs the cross-field input check for this page and builds the data select for the same record.
' Data_Check copies the page's key values into a ClsCheck, calls its three steps in order, and
' then asks cm.Exist about a fixed list of EGBC codes in GNERR. For each code that hits, it writes
' "ERR" beside the fields, paints them, counts the hit and keeps the first field for focus, then
' opens the error print window. Sql_Select_Set uses four of the same page-level values
' (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ) in its where clause. Both methods therefore need
' those values set before they are called.
Imports System.Data.SqlClient
Imports System.Drawing
Imports Microsoft
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.WebControls
Partial Public Class GB0画81
    Inherits System.Web.UI.Page
    ''---------------------------------------------------------------------
    '''<summary>入力チェック（セッションエラー）</summary>
    '''<returns>STRING 入力OK=成功、NG=失敗</returns>
    ''---------------------------------------------------------------------
    Private Function Data_Check() As Boolean

        ' BkColorReset runs before any field is painted in this pass, and again in the Catch. Its
        ' effect on the page always comes before this pass's red marks, and it also runs after a
        ' pass that failed.
        Call BkColorReset()

        ' The result only becomes True at the very end of the Try. Any exception thrown along the
        ' way leaves it False, even if some fields were already marked by then.
        Data_Check = False  'とりあえず失敗にしとこ

        ' tx is opened and given its key values before the Try begins. The Finally that closes it
        ' only covers the work that comes after these lines.
        Dim tx As New ClsCheck
        tx.Open()
        ' Five page-level values are handed to the checker: the four record keys and gdiv.
        ' Sql_Select_Set below uses the same four keys, so both methods look at the same record.
        tx.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        tx.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        tx.gﾈﾝｹﾞﾂ = gﾈﾝｹﾞﾂ
        tx.gﾈﾝﾄﾞ = gﾈﾝﾄﾞ
        tx.gdiv = gdiv

        ' Holds the first field marked by a hit. It stays Nothing when no check hits, and the
        ' focus call near the end only runs when it is set.
        Dim SetFocus As TextBox = Nothing   ''20140512
        ' Counts matching checks, not marked fields. One check can mark up to four fields and
        ' still adds only 1, while several checks can mark the same field and each one adds 1.
        Dim kensuu As Integer = 0        ''20141006

        Try
            kensuu = 0       ''件数カウント

            ''エラーマーククリア
            B21MK.Text = ""
            ' Every marker label is blanked first, so only this pass's hits show. The list is
            ' wider than the labels the checks below write: B41MK, B42MK, B43MK, B74MK, B80MK and
            ' others are cleared here but never set to "ERR" in this method.
            B22MK.Text = ""
            B41MK.Text = ""
            B42MK.Text = ""
            B43MK.Text = ""
            B72MK.Text = ""
            B73MK.Text = ""
            B74MK.Text = ""
            B75MK.Text = ""
            B80MK.Text = ""
            B81MK.Text = ""
            B82MK.Text = ""
            B83MK.Text = ""
            B85MK.Text = ""
            B95MK.Text = ""
            B96MK.Text = ""
            B102MK.Text = ""
            B108MK.Text = ""
            B109MK.Text = ""
            B110MK.Text = ""
            B111MK.Text = ""
            B112MK.Text = ""
            B113MK.Text = ""
            B114MK.Text = ""
            B119MK.Text = ""
            B123MK.Text = ""
            B124MK.Text = ""
            B129MK.Text = ""
            B133MK.Text = ""
            B134MK.Text = ""
            B139MK.Text = ""
            B140MK.Text = ""
            B152MK.Text = ""
            B156MK.Text = ""
            B159MK.Text = ""
            B175MK.Text = ""
            B176MK.Text = ""
            B177MK.Text = ""
            B186MK.Text = ""
            B187MK.Text = ""
            B188MK.Text = ""
            B189MK.Text = ""
            B220MK.Text = ""
            B221MK.Text = ""
            B231MK.Text = ""
            B233MK.Text = ""
            B247MK.Text = ""
            B305MK.Text = ""
            B306MK.Text = ""
            B310MK.Text = ""
            B311MK.Text = ""
            B312MK.Text = ""
            B313MK.Text = ""
            B318MK.Text = ""
            B319MK.Text = ""
            B320MK.Text = ""
            B322MK.Text = ""
            SetFocus = Nothing

            ' These three calls run in a fixed order before any lookup. The cm.Exist lookups that
            ' follow all read the GNERR table, so these calls must stay ahead of them.
            tx.GERRW削()
            tx.GB0CHK81(0)
            tx.GNERR作(41)

            ''エラー表示・件数カウント
            If cm.Exist(1, "EGBC155", "GNERR", "ERRCD", "正誤 = '×'") Then
                B220MK.Text = "ERR"
                B231MK.Text = "ERR"
                kensuu = kensuu + 1
                ' Focus goes to the first hit in this code order, not the order of fields on
                ' screen. If both EGBC155 and EGBC035 hit, B220 gets focus, not B108.
                If SetFocus Is Nothing Then SetFocus = B220
                B220.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B231.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' This check and EGBC155 above both mark a pair of fields. Each hit still adds only
            ' one to kensuu.
            If cm.Exist(1, "EGBC129", "GNERR", "ERRCD", "正誤 = '×'") Then
                B175MK.Text = "ERR"
                B186MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B175
                B175.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B186.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC135", "GNERR", "ERRCD", "正誤 = '×'") Then
                B176MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B176
                B176.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' B81 is also marked by EGBC024 and EGBC025 further down. If all three hit, B81 shows
            ' a single "ERR" but kensuu rises by 3.
            If cm.Exist(1, "EGBC157", "GNERR", "ERRCD", "正誤 = '×'") Then
                B81MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B81
                B81.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' When this check and EGBC155 both hit, four fields are marked (B220, B231, B221,
            ' B233), but kensuu goes up by only 2.
            If cm.Exist(1, "EGBC156", "GNERR", "ERRCD", "正誤 = '×'") Then
                B221MK.Text = "ERR"
                B233MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B221
                B221.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B233.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC130", "GNERR", "ERRCD", "正誤 = '×'") Then
                B177MK.Text = "ERR"
                B188MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B177
                B177.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B188.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' B72, B73, B75 and B152 are each checked twice: by EGBC136 to EGBC139 here, and by
            ' EGBC158 to EGBC161 later. One field can therefore add 2 to the count.
            If cm.Exist(1, "EGBC136", "GNERR", "ERRCD", "正誤 = '×'") Then
                B72MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B72
                B72.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC137", "GNERR", "ERRCD", "正誤 = '×'") Then
                B73MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B73
                B73.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC138", "GNERR", "ERRCD", "正誤 = '×'") Then
                B75MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B75
                B75.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC139", "GNERR", "ERRCD", "正誤 = '×'") Then
                B152MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B152
                B152.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' This block and the next mark the same field as EGBC157. The marker text does not
            ' change on a repeat hit, but the count does.
            If cm.Exist(1, "EGBC024", "GNERR", "ERRCD", "正誤 = '×'") Then
                B81MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B81
                B81.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC025", "GNERR", "ERRCD", "正誤 = '×'") Then
                B81MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B81
                B81.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC026", "GNERR", "ERRCD", "正誤 = '×'") Then
                B82MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B82
                B82.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' EGBC163 and EGBC164 both point at B305, and EGBC165 and EGBC166 both point at B306.
            ' If all four hit, kensuu rises by 4 for two fields.
            If cm.Exist(1, "EGBC163", "GNERR", "ERRCD", "正誤 = '×'") Then
                B305MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B305
                B305.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC164", "GNERR", "ERRCD", "正誤 = '×'") Then
                B305MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B305
                B305.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC165", "GNERR", "ERRCD", "正誤 = '×'") Then
                B306MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B306
                B306.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC166", "GNERR", "ERRCD", "正誤 = '×'") Then
                B306MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B306
                B306.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' These four checks, EGBC167 to EGBC170, each mark a pair of fields: B310 with B318,
            ' B311 with B319, B312 with B320, and B313 with B322.
            If cm.Exist(1, "EGBC167", "GNERR", "ERRCD", "正誤 = '×'") Then
                B310MK.Text = "ERR"
                B318MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B310
                B310.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B318.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC168", "GNERR", "ERRCD", "正誤 = '×'") Then
                B311MK.Text = "ERR"
                B319MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B311
                B311.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B319.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC169", "GNERR", "ERRCD", "正誤 = '×'") Then
                B312MK.Text = "ERR"
                B320MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B312
                B312.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B320.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC170", "GNERR", "ERRCD", "正誤 = '×'") Then
                B313MK.Text = "ERR"
                B322MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B313
                B313.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B322.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' Single-field checks from here on follow the same pattern as above. Only the error
            ' code and the target field change.
            If cm.Exist(1, "EGBC151", "GNERR", "ERRCD", "正誤 = '×'") Then
                B247MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B247
                B247.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC051", "GNERR", "ERRCD", "正誤 = '×'") Then
                B156MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B156
                B156.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' B140 is marked here with "ERR". The later EGBC162 block only writes its text into an
            ' empty marker, so this check decides what B140MK shows when both hit.
            If cm.Exist(1, "EGBC148", "GNERR", "ERRCD", "正誤 = '×'") Then
                B140MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B140
                B140.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC019", "GNERR", "ERRCD", "正誤 = '×'") Then
                B21MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B21
                B21.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC020", "GNERR", "ERRCD", "正誤 = '×'") Then
                B22MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B22
                B22.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC027", "GNERR", "ERRCD", "正誤 = '×'") Then
                B83MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B83
                B83.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC146", "GNERR", "ERRCD", "正誤 = '×'") Then
                B123MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B123
                B123.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC147", "GNERR", "ERRCD", "正誤 = '×'") Then
                B133MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B133
                B133.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' This starts the second round of checks on B72, B73, B75 and B152. On a repeat hit,
            ' the marker and colour end up the same as before.
            If cm.Exist(1, "EGBC158", "GNERR", "ERRCD", "正誤 = '×'") Then
                B72MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B72
                B72.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC159", "GNERR", "ERRCD", "正誤 = '×'") Then
                B73MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B73
                B73.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC160", "GNERR", "ERRCD", "正誤 = '×'") Then
                B75MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B75
                B75.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            If cm.Exist(1, "EGBC161", "GNERR", "ERRCD", "正誤 = '×'") Then
                B152MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B152
                B152.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' This is the only check that looks for '△' instead of '×'. It writes "CHK", but it
            ' still adds to kensuu and colours the field. It runs after EGBC148; if both hit,
            ' B140 keeps "ERR".
            If cm.Exist(1, "EGBC162", "GNERR", "ERRCD", "正誤 = '△'") Then
                If B140MK.Text = "" Then B140MK.Text = "CHK"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B140
                B140.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' The widest single check marks four fields (B108, B109, B111, B112) but adds only 1
            ' to kensuu. It is the last check, so it only gets focus when nothing above hit.
            If cm.Exist(1, "EGBC035", "GNERR", "ERRCD", "正誤 = '×'") Then
                B108MK.Text = "ERR"
                B109MK.Text = "ERR"
                B111MK.Text = "ERR"
                B112MK.Text = "ERR"
                kensuu = kensuu + 1
                If SetFocus Is Nothing Then SetFocus = B108
                B108.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B109.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B111.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
                B112.BackColor = System.Drawing.ColorTranslator.FromHtml("0xFF0000")
            End If

            ' This is reached only when the Try has not thrown. Focus lands on the first marked
            ' field; with no hits, focus is left unchanged.
            If Not SetFocus Is Nothing Then SetFocus.Focus()

            エラー表示.Visible = True
            エラー数.Text = kensuu
            ' The error class is set on pm before pm is stored in the session. Reversing these two
            ' lines would store pm before the new class is set.
            pm.gikbn1 = 1  ''エラー区分=1（エラー＆警告）
            Session("Param") = pm
            ' The print window opens on every completed pass, even when kensuu is 0. The query
            ' string P=ERR1 is the only value passed in the URL.
            Call Window_Open("GPRINT.aspx?P=ERR1", "エラー印刷")
            エラー表示.Text = "エラー　" & kensuu.ToString("#0") & " 件"
            ' True means the pass finished without an exception, not that the input is clean. It
            ' is returned even when kensuu is greater than 0, so callers must look at the count or
            ' the markers to know whether errors were found.
            Data_Check = True

        Catch ex As Exception
            ' The exception message goes to JMsgBox under the name Data_Check. The result stays
            ' False, and any markers already written in this pass stay on the page.
            Call JMsgBox("Data_Check", ex.Message)
            Call BkColorReset()
        Finally
            ' This always runs once the Try is entered, whether the checks finished or threw, so
            ' tx is closed on both paths.
            tx.Close()
        End Try

    End Function
    ''---------------------------------------------------------------------
    '''<summary> SQL 文生成,データ取得処理</summary>
    '''<returns>STRING SQL文。</returns>
    ''---------------------------------------------------------------------
    Private Function Sql_Select_Set() As String

        ' The function name serves as the accumulator, and the finished text is what the function
        ' returns. The method only builds the SQL; it runs no query.
        Sql_Select_Set = ""
        Sql_Select_Set = "select "

        ' Each column gets an alias prefixed with its table, tb1_ or tb2_, so same-named columns
        ' stay distinct in the result. For example, tb1.UPDCHK and tb2.UPDCHK come back as
        ' tb1_UPDCHK and tb2_UPDCHK. Renaming an alias renames that result column.
        Sql_Select_Set = Sql_Select_Set & " tb1.TUKI as tb1_TUKI"
        Sql_Select_Set = Sql_Select_Set & ",tb1.NENDO as tb1_NENDO"
        Sql_Select_Set = Sql_Select_Set & ",tb1.TCD as tb1_TCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.HCD as tb1_HCD"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B033 as tb1_G0B033"
        Sql_Select_Set = Sql_Select_Set & ",tb1.GYB4_2 as tb1_GYB4_2"
        Sql_Select_Set = Sql_Select_Set & ",tb1.GYB5_2 as tb1_GYB5_2"
        Sql_Select_Set = Sql_Select_Set & ",tb1.GYB6_2 as tb1_GYB6_2"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B035 as tb1_G0B035"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B036 as tb1_G0B036"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B037 as tb1_G0B037"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B038 as tb1_G0B038"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B039 as tb1_G0B039"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B044 as tb1_G0B044"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B071 as tb1_G0B071"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B072 as tb1_G0B072"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B073 as tb1_G0B073"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B075 as tb1_G0B075"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B152 as tb1_G0B152"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B154 as tb1_G0B154"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B077 as tb1_G0B077"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B078 as tb1_G0B078"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B079 as tb1_G0B079"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B082 as tb1_G0B082"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B156 as tb1_G0B156"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B084 as tb1_G0B084"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B174 as tb1_G0B174"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B091 as tb1_G0B091"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B092 as tb1_G0B092"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B093 as tb1_G0B093"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B094 as tb1_G0B094"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B098 as tb1_G0B098"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B099 as tb1_G0B099"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B101 as tb1_G0B101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B097 as tb1_G0B097"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B096 as tb1_G0B096"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B102 as tb1_G0B102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B103 as tb1_G0B103"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B104 as tb1_G0B104"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B105 as tb1_G0B105"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B107 as tb1_G0B107"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B115 as tb1_G0B115"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B116 as tb1_G0B116"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B117 as tb1_G0B117"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B114 as tb1_G0B114"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B119 as tb1_G0B119"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B120 as tb1_G0B120"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B121 as tb1_G0B121"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B122 as tb1_G0B122"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B124 as tb1_G0B124"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B125 as tb1_G0B125"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B126 as tb1_G0B126"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B127 as tb1_G0B127"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B129 as tb1_G0B129"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B130 as tb1_G0B130"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B131 as tb1_G0B131"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B132 as tb1_G0B132"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B134 as tb1_G0B134"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B135 as tb1_G0B135"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B136 as tb1_G0B136"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B137 as tb1_G0B137"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B159 as tb1_G0B159"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B160 as tb1_G0B160"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B161 as tb1_G0B161"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B162 as tb1_G0B162"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B139 as tb1_G0B139"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B140 as tb1_G0B140"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B141 as tb1_G0B141"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B142 as tb1_G0B142"
        Sql_Select_Set = Sql_Select_Set & ",tb1.GYB7_1 as tb1_GYB7_1"
        Sql_Select_Set = Sql_Select_Set & ",tb1.GYB7_2 as tb1_GYB7_2"
        Sql_Select_Set = Sql_Select_Set & ",tb1.GYB8_1 as tb1_GYB8_1"
        Sql_Select_Set = Sql_Select_Set & ",tb1.GYB8_2 as tb1_GYB8_2"
        Sql_Select_Set = Sql_Select_Set & ",tb1.GYB9_1 as tb1_GYB9_1"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B175 as tb1_G0B175"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B176 as tb1_G0B176"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B177 as tb1_G0B177"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B186 as tb1_G0B186"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B188 as tb1_G0B188"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B208 as tb1_G0B208"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B209 as tb1_G0B209"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B201 as tb1_G0B201"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B185 as tb1_G0B185"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B210 as tb1_G0B210"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B211 as tb1_G0B211"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B030 as tb1_G0B030"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B207 as tb1_G0B207"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B090 as tb1_G0B090"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B021 as tb1_G0B021"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B187 as tb1_G0B187"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B074 as tb1_G0B074"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B022 as tb1_G0B022"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B189 as tb1_G0B189"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B023 as tb1_G0B023"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B190 as tb1_G0B190"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B080 as tb1_G0B080"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B081 as tb1_G0B081"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B083 as tb1_G0B083"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B085 as tb1_G0B085"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B040 as tb1_G0B040"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B095 as tb1_G0B095"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B041 as tb1_G0B041"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B042 as tb1_G0B042"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B043 as tb1_G0B043"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B100 as tb1_G0B100"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B106 as tb1_G0B106"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B108 as tb1_G0B108"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B109 as tb1_G0B109"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B110 as tb1_G0B110"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B111 as tb1_G0B111"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B112 as tb1_G0B112"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B113 as tb1_G0B113"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B118 as tb1_G0B118"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B123 as tb1_G0B123"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B128 as tb1_G0B128"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B133 as tb1_G0B133"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B138 as tb1_G0B138"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B163 as tb1_G0B163"
        Sql_Select_Set = Sql_Select_Set & ",tb1.G0B143 as tb1_G0B143"
        ' The RITU and MSG columns are read from tb1 like the numbered G0B fields. After this
        ' block, only the two UPDCHK columns still come from tb1.
        Sql_Select_Set = Sql_Select_Set & ",tb1.RITU01 as tb1_RITU01"
        Sql_Select_Set = Sql_Select_Set & ",tb1.RITU02 as tb1_RITU02"
        Sql_Select_Set = Sql_Select_Set & ",tb1.RITU03 as tb1_RITU03"
        Sql_Select_Set = Sql_Select_Set & ",tb1.MSG101 as tb1_MSG101"
        Sql_Select_Set = Sql_Select_Set & ",tb1.MSG102 as tb1_MSG102"
        Sql_Select_Set = Sql_Select_Set & ",tb1.MSG103 as tb1_MSG103"
        ' Columns from here on come from GETUB02. Their numbers follow the same G0B pattern, so
        ' the prefix is what keeps them apart from tb1 columns.
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B220 as tb2_G0B220"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B231 as tb2_G0B231"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B221 as tb2_G0B221"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B233 as tb2_G0B233"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B246 as tb2_G0B246"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B247 as tb2_G0B247"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B259 as tb2_G0B259"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B255 as tb2_G0B255"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B278 as tb2_G0B278"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B279 as tb2_G0B279"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B280 as tb2_G0B280"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B281 as tb2_G0B281"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B325 as tb2_G0B325"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B296 as tb2_G0B296"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B293 as tb2_G0B293"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B295 as tb2_G0B295"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B473 as tb2_G0B473"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B298 as tb2_G0B298"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B294 as tb2_G0B294"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B302 as tb2_G0B302"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B301 as tb2_G0B301"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B305 as tb2_G0B305"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B306 as tb2_G0B306"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B307 as tb2_G0B307"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B308 as tb2_G0B308"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B313 as tb2_G0B313"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B315 as tb2_G0B315"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B310 as tb2_G0B310"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B311 as tb2_G0B311"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B317 as tb2_G0B317"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B318 as tb2_G0B318"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B319 as tb2_G0B319"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B322 as tb2_G0B322"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B254 as tb2_G0B254"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B232 as tb2_G0B232"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B234 as tb2_G0B234"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B235 as tb2_G0B235"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B297 as tb2_G0B297"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B299 as tb2_G0B299"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B309 as tb2_G0B309"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B300 as tb2_G0B300"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B303 as tb2_G0B303"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B304 as tb2_G0B304"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B312 as tb2_G0B312"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B320 as tb2_G0B320"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B314 as tb2_G0B314"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B321 as tb2_G0B321"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B323 as tb2_G0B323"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B316 as tb2_G0B316"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B226 as tb2_G0B226"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B244 as tb2_G0B244"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B229 as tb2_G0B229"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B256 as tb2_G0B256"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B260 as tb2_G0B260"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B257 as tb2_G0B257"
        Sql_Select_Set = Sql_Select_Set & ",tb2.G0B282 as tb2_G0B282"
        ' Both tables' UPDCHK columns are selected side by side under separate aliases. A row
        ' carries one value from each table.
        Sql_Select_Set = Sql_Select_Set & ",tb1.UPDCHK as tb1_UPDCHK"
        Sql_Select_Set = Sql_Select_Set & ",tb2.UPDCHK as tb2_UPDCHK"

        Sql_Select_Set = Sql_Select_Set & " from GETUB0 as tb1"
        ' The inner join matches on all four keys. A record appears only when both GETUB0 and
        ' GETUB02 have a row for the same TCD, HCD, NENDO and TUKI; if either row is missing, the
        ' select returns nothing.
        Sql_Select_Set = Sql_Select_Set & " inner join GETUB02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.NENDO =  tb2.NENDO and tb1.TUKI =  tb2.TUKI"
        ' TCD and HCD are written as bare numbers through ToString, while NENDO and TUKI are
        ' wrapped in single quotes. With keys 13 and 7, the text reads "where tb1.TCD = 13  and
        ' tb1.HCD = 7  and  tb1.NENDO = '…'", followed by the TUKI condition.
        Sql_Select_Set = Sql_Select_Set & "  where tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                                        & "  and  tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                                        & "  and  tb1.NENDO = '" & gﾈﾝﾄﾞ _
                                        & "'  and  tb1.TUKI = '" & gﾈﾝｹﾞﾂ _
                                        & "'"
        ' A closing semicolon ends the statement. Anything appended after this call would follow
        ' the terminator.
        Sql_Select_Set = Sql_Select_Set & ";"

    End Function
End Class
