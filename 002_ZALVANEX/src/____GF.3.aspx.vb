' Code-behind for a page that lists 報告マスタ rows for the TCD held in TCD_INI, 66 at a time, in a
' grid of 3 columns by 22 rows. Each grid cell is a set of controls whose IDs are a prefix, the
' column digit and a two-digit row, such as HCD205 or G_FPD205. GAMEN_DISP moves to the first,
' previous or next page. It keeps the paging state in NOW_PAGE, TOP_HCD and LAST_HCD across
' requests. Before it loads a following page, it writes each shown checkbox back to g_fpd through
' GAMEN_UPDATE. ITEM_DSP fills one cell, using Refer on 状況F to decide whether its checkbox is
' enabled. The checkbox handlers keep the G_FPDV text in step through CHK_SET.
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class 報告選択GF
    Inherits System.Web.UI.Page

#Region "画面制御"
    ''' <summary>
    ''' ZENGO selects the move: 0 loads the first page, 1 the next page and 2 the previous page. A
    ''' previous-page request is turned into ZENGO = 1 and then runs through the next-page block as
    ''' well. The result is True only when a previous-page request is made while on page 1; every
    ''' other path leaves it False, including the ones that do redraw the grid.
    ''' </summary>
    Private Function GAMEN_DISP(ByVal ZENGO As Integer) As Boolean
        Dim pSTR As String      'sql文格納用
        Dim TCD As Integer = 0
        Dim LAST_HCD_WK As Integer = 0
        Dim X As Integer = 0
        Dim Y As Integer = 0

        Dim db As New OdbcDbIf          'DB接続用

        GAMEN_DISP = False

        ' Val reads the leading number of the text, so an empty TCD_INI gives TCD 0.
        TCD = Val(TCD_INI.Value)
        LAST_HCD_WK = Val(LAST_HCD.Value)
        Try
            ' The connection is opened on every call and closed in the Finally block. The early
            ' Exit Function returns below still pass through that Finally.
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            '最初のページの取得
            If ZENGO = 0 Then
                Dim READER As OdbcDataReader = Nothing
                pSTR = ""
                pSTR &= "SELECT * FROM 報告マスタ"
                pSTR &= " WHERE TCD = " & TCD
                ' Only HCD values from 1 to 887 are ever paged. The same bounds appear in the
                ' previous-page and next-page queries, so page boundaries line up.
                pSTR &= " AND HCD >= 1 AND HCD <= 887"
                pSTR &= " ORDER BY HCD ASC"
                READER = db.ExecuteSql2(pSTR, -1)
                If READER.HasRows Then
                    NOW_PAGE.Value = "1"
                    LAST_HCD.Value = ""
                    X = 1
                    Y = 0
                    ' Rows fill column 1 top to bottom, then column 2, then column 3. Trace: the
                    ' 1st row lands at X=1,Y=1 and the 22nd at X=1,Y=22. The 23rd row wraps to
                    ' X=2,Y=1, and the 66th lands at X=3,Y=22, where reading stops.
                    Do Until Not READER.Read
                        '頭のHCDの取得
                        If X = 1 And Y = 0 Then TOP_HCD.Value = READER("HCD")
                        '行の制御
                        If Y >= 22 Then
                            Y = 0
                            X = X + 1
                        End If
                        '列情報の更新
                        Y = Y + 1
                        ' The TCD, HCD and g_fpd values of the current row are handed to ITEM_DSP,
                        ' which writes them into the cell at column X, row Y.
                        Call ITEM_DSP(X, Y, READER("TCD"), READER("HCD"), READER("g_fpd"), db)
                        '最後のレコード数とディスプレイに表示されているレコード数のチェック
                        If X >= 3 And Y >= 22 Then
                            ' LAST_HCD is set only when all 66 cells are filled. If fewer rows
                            ' exist, it stays "", which the next-page block reads as "no further
                            ' page". If exactly 66 rows exist, it is still set, and a later
                            ' next-page query then finds no rows and leaves the grid as it is.
                            LAST_HCD.Value = READER("HCD").ToString
                            Exit Do
                        End If
                    Loop

                    ''残りのアイテムをクリア
                    Do Until X > 3 Or Y > 22
                        ' X and Y still point at the last filled cell, so this loop steps forward
                        ' from there and blanks every cell to X=3,Y=22. Example: with 30 rows, the
                        ' last cell is X=2,Y=8, and cells 209 to 222 and 301 to 322 are cleared.
                        ' With a full page, the first step moves to X=4 and the loop ends at once.
                        Y = Y + 1
                        If Y > 22 Then
                            X = X + 1
                            Y = 1
                        End If
                        If X > 3 Or Y > 22 Then
                            Exit Do
                        End If

                        DirectCast(Me.Page.FindControl("HCD" & X & Y.ToString("00")), TextBox).Text = ""
                        DirectCast(Me.Page.FindControl("HNM" & X & Y.ToString("00")), TextBox).Text = ""
                        ' Cleared checkboxes are also disabled, so an empty cell cannot be ticked.
                        With DirectCast(Me.Page.FindControl("G_FPD" & X & Y.ToString("00")), CheckBox)
                            .Checked = False
                            .Enabled = False
                        End With
                        DirectCast(Me.Page.FindControl("G_FPDV" & X & Y.ToString("00")), TextBox).Text = ""
                        DirectCast(Me.Page.FindControl("印刷F" & X & Y.ToString("00")), TextBox).Text = ""
                    Loop

                End If
                ' When the query returns no rows, the grid and NOW_PAGE are left exactly as they
                ' were.
                READER.Dispose()
            End If

            '前のページの取得
            If ZENGO = 2 Then
                ' Page 1 has nothing before it, so the method returns at once without touching the
                ' grid or saving the checkboxes.
                If NOW_PAGE.Value = "1" Then
                    GAMEN_DISP = True
                    Exit Function
                End If

                Dim READER As OdbcDataReader = Nothing
                pSTR = ""
                pSTR &= "SELECT * FROM 報告マスタ"
                pSTR &= " WHERE TCD = " & TCD
                ' TOP_HCD holds the first HCD of the page now shown; Integer.Parse throws on an
                ' empty value, and that error is rethrown by the Catch below. Sorting descending
                ' lets the loop count backward from that row.
                pSTR &= " AND HCD < " & Integer.Parse(TOP_HCD.Value)
                pSTR &= " AND HCD >= 1 AND HCD <= 887"
                pSTR &= " ORDER BY HCD DESC"

                READER = db.ExecuteSql2(pSTR, -1)
                ' NOW_PAGE is lowered by 2 because the next-page block will add 1, for a net move
                ' of one page back. The 66th row counted backward is the first row of the previous
                ' page. Its HCD minus 1 is stored so that "HCD > LAST_HCD" starts exactly there.
                ' Example: if the 66th row has HCD 70, LAST_HCD becomes 69 and the next query
                ' begins at 70.
                If READER.HasRows Then
                    '画面のディスプレイの件数66件分遡り、66件目のHCDのマイナス1がLAST_HCD
                    NOW_PAGE.Value = (Integer.Parse(NOW_PAGE.Value) - 2).ToString
                    X = 0
                    Do Until Not READER.Read
                        X = X + 1
                        If X = 66 Then
                            LAST_HCD.Value = READER("HCD") - 1
                            ' Switching ZENGO to 1 lets the next-page block below redraw the grid
                            ' from the new LAST_HCD. If fewer than 66 earlier rows exist, ZENGO
                            ' stays 2 and that block does not run.
                            ZENGO = 1
                            Exit Do
                        End If
                    Loop
                End If
                READER.Dispose()

            End If

            '次のページの取得
            If ZENGO = 1 Then
                ' An empty LAST_HCD means the current page was not full, so there is no following
                ' page. The method returns without saving the checkboxes.
                If LAST_HCD.Value = "" Then
                    GAMEN_DISP = False
                    Exit Function
                End If
                ' The checkbox states are written back while the grid still shows the current
                ' page. Running this after the fill below would store the new page's states under
                ' the wrong rows.
                Call GAMEN_UPDATE(db)

                Dim READER As OdbcDataReader = Nothing
                pSTR = ""
                pSTR &= "SELECT * FROM 報告マスタ"
                pSTR &= " WHERE TCD = " & TCD
                ''最後のHCDから取得した場合
                pSTR &= " AND HCD > " & Integer.Parse(LAST_HCD.Value)
                pSTR &= " AND HCD >= 1 AND HCD <= 887"
                pSTR &= " ORDER BY HCD ASC"
                READER = db.ExecuteSql2(pSTR, -1)
                If READER.HasRows Then
                    ' NOW_PAGE is raised only when rows were found, so a query past the end leaves
                    ' the page number unchanged.
                    NOW_PAGE.Value = (Integer.Parse(NOW_PAGE.Value) + 1).ToString
                    LAST_HCD.Value = ""
                    X = 1
                    Y = 0
                    Do Until Not READER.Read
                        '頭のHCDの取得
                        If X = 1 And Y = 0 Then TOP_HCD.Value = READER("HCD")
                        '行の制御
                        If Y >= 22 Then
                            Y = 0
                            X = X + 1
                        End If
                        '列情報の更新
                        Y = Y + 1
                        Call ITEM_DSP(X, Y, READER("TCD"), READER("HCD"), READER("g_fpd"), db)
                        '最後のレコード数とディスプレイに表示されているレコード数のチェック
                        If X >= 3 And Y >= 22 Then
                            ' This is the same fill and clear logic as the first-page block; only
                            ' the starting HCD and the page number differ.
                            LAST_HCD.Value = READER("HCD")
                            Exit Do
                        End If
                    Loop

                    ''残りのアイテムをクリア
                    Do Until X > 3 Or Y > 22
                        Y = Y + 1
                        If Y > 22 Then
                            X = X + 1
                            Y = 1
                        End If
                        If X > 3 Or Y > 22 Then
                            Exit Do
                        End If

                        DirectCast(Me.Page.FindControl("HCD" & X & Y.ToString("00")), TextBox).Text = ""
                        DirectCast(Me.Page.FindControl("HNM" & X & Y.ToString("00")), TextBox).Text = ""
                        With DirectCast(Me.Page.FindControl("G_FPD" & X & Y.ToString("00")), CheckBox)
                            .Checked = False
                            .Enabled = False
                        End With
                        DirectCast(Me.Page.FindControl("G_FPDV" & X & Y.ToString("00")), TextBox).Text = ""
                        DirectCast(Me.Page.FindControl("印刷F" & X & Y.ToString("00")), TextBox).Text = ""

                    Loop

                End If
                READER.Dispose()

            End If


        Catch ex As Exception
            ' The message is prefixed with the method name. The original exception is kept as the
            ' inner exception.
            Throw New Exception("GAMEN_DISP " & ex.Message, ex)
        Finally
            db.Disconnect()
        End Try

        Return GAMEN_DISP
    End Function
    ''' <summary>
    ''' 1つのコントロールにデータをセットする
    ''' </summary>
    ''' <param name="X">列</param>
    ''' <param name="Y">行</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ITEM_DSP(ByVal X As Integer, ByVal Y As Integer, _
                                ByVal TCDi As Integer, ByVal HCDi As Integer, _
                                ByVal g_fpd As Integer, ByVal db As OdbcDbIf) As Boolean

        ' The result becomes True only after every control of the cell has been set; any failure
        ' is rethrown instead of returning False.
        ITEM_DSP = False
        Try
            'HCD
            With DirectCast(Me.Page.FindControl("HCD" & X & Y.ToString("00")), TextBox)
                ' HCD is shown zero-padded to three digits, so 7 becomes "007". GAMEN_UPDATE later
                ' parses it back to 7.
                .Text = HCDi.ToString("000")
            End With
            'HCD_NAME
            With DirectCast(Me.Page.FindControl("HNM" & X & Y.ToString("00")), TextBox)
                .Text = cm.Refer("保険者マスタ", "HNM", "TCD=" & TCDi & " AND HCD=" & HCDi, "")
            End With
            '状況Fの参照を行い０でも空でもないものをｸﾘｯｸ可能にしコメントをセット
            Dim 印刷F As String = Refer("状況F", "印刷F", "TUKI='" & TUKI.Value.Replace("'", "''") & "' AND TCD=" & TCDi & " AND HCD=" & HCDi & " AND DIV='G'", db)
            Dim CK_WK As CheckBox = DirectCast(Me.Page.FindControl("G_FPD" & X & Y.ToString("00")), CheckBox)
            Dim CMN_WK As TextBox = DirectCast(Me.Page.FindControl("G_FPDV" & X & Y.ToString("00")), TextBox)

            ' A checkbox is usable only when 印刷F holds something other than "0" or "". Its ticked
            ' state then comes from g_fpd, where only the value 1 counts as ticked.
            If 印刷F <> "0" And 印刷F <> "" Then
                CK_WK.Enabled = True
                'g_fpdの値がTRUEならコメントをセット
                If g_fpd = 1 Then
                    CK_WK.Checked = True
                    ' The "選択" text follows the same rule that CHK_SET applies when the user
                    ' toggles the box.
                    CMN_WK.Text = "選択"
                Else
                    CK_WK.Checked = False
                    CMN_WK.Text = ""
                End If
            Else
                CK_WK.Checked = False
                CK_WK.Enabled = False
                CMN_WK.Text = ""
            End If

            '印刷Ｆの参照を行い０でも空でもないものを○にする
            With DirectCast(Me.Page.FindControl("印刷F" & X & Y.ToString("00")), TextBox)
                ' The ○ mark uses the same 印刷F test as the checkbox, so a cell shows ○ exactly
                ' when its checkbox is enabled.
                If 印刷F <> "0" And 印刷F <> "" Then
                    .Text = "○"
                Else
                    .Text = ""
                End If
            End With

            ITEM_DSP = True

        Catch ex As Exception
            Throw New Exception("ITEM_DSP " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Writes the ticked state of every shown cell to g_fpd for the TCD in TCD_INI. It uses the
    ''' caller's open connection and issues one UPDATE per cell. The result is True once all cells
    ''' are written; errors are rethrown with the method name.
    ''' </summary>
    Private Function GAMEN_UPDATE(ByVal db As OdbcDbIf) As Boolean
        Dim pSTR As String = ""
        Dim TCD As Integer = 0
        Dim X As Integer = 0
        Dim Y As Integer = 0
        Dim FLGwk As Boolean = False
        GAMEN_UPDATE = False

        TCD = Val(TCD_INI.Value)

        Try
            ' The walk goes column by column, in the same order the grid is filled, so empty cells
            ' only ever trail the filled ones. The first empty HCD therefore marks the end of the
            ' data.
            For X = 1 To 3
                For Y = 1 To 22
                    With DirectCast(Me.Page.FindControl("HCD" & X & Y.ToString("00")), TextBox)
                        '更新対象の表示がなくなった時点でループを離れる
                        If .Text = "" Then
                            FLGwk = True
                            ' Exit For leaves only the inner row loop; FLGwk then stops the outer
                            ' column loop as well.
                            Exit For
                        End If
                        Dim CK_WK As CheckBox = DirectCast(Me.Page.FindControl("G_FPD" & X & Y.ToString("00")), CheckBox)
                        pSTR = ""
                        pSTR &= "UPDATE 報告マスタ"
                        If CK_WK.Checked = False Then
                            pSTR &= " SET g_fpd = 0"
                        Else
                            pSTR &= " SET g_fpd = 1"
                        End If
                        pSTR &= " WHERE TCD = " & TCD
                        ' The displayed HCD text, such as "007", is parsed back to the number 7 to
                        ' match the stored row.
                        pSTR &= "   And HCD = " & Integer.Parse(.Text)
                    End With
                    db.ExecuteSql5(pSTR, -1)
                Next
                ' Without this check, the remaining columns would still be walked after the data
                ' has ended.
                If FLGwk = True Then Exit For
            Next
            GAMEN_UPDATE = True

        Catch ex As Exception
            Throw New Exception("GAMEN_UPDATE " & ex.Message, ex)
        Finally

        End Try

    End Function

#End Region

#Region "固有処理"

#Region "データベース関係"

    ''' <summary>
    ''' Returns one value from the first row that matches pCond, as text. pDsn is not read.
    ''' </summary>
    Private Function Refer(ByVal pTable As String, ByVal pItem As String, ByVal pCond As String, ByVal db As OdbcDbIf, Optional ByVal pDsn As String = "") As String
        Refer = ""
        Dim cal As Boolean = False
        Dim READER As OdbcDataReader = Nothing
        Dim pSTR As String = ""
        Dim dt As New DataTable
        Dim dataType As String
        Dim isNum As Boolean = False

        'チェック
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or _
           pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            cal = True
            isNum = True
            pItem &= " as item"
        End If

        '基本SQL生成
        pSTR = "SELECT " & pItem & " FROM " & pTable

        If pCond <> "" Then
            pSTR &= " Where " & pCond
        End If
        pSTR &= ";"

        Try

            If Not cal Then
                ' For a plain column, the table schema is searched for that column's type. Text,
                ' date and time types count as non-numeric, and every other type as numeric. If
                ' the column is not found, isNum stays False.
                dt = db.GetSchema(pTable.ToLower)
                Dim i As Integer
                For i = 0 To dt.Rows.Count - 1
                    If dt.Rows(i)("COLUMN_NAME").ToString() = pItem.ToLower() Then
                        dataType = dt.Rows(i)("TYPE_NAME")
                        'データ型が文字型なら0出力しない
                        If dataType.IndexOf("varchar", System.StringComparison.OrdinalIgnoreCase) >= 0 Or _
                           dataType.IndexOf("char", System.StringComparison.OrdinalIgnoreCase) >= 0 Or _
                           dataType.IndexOf("date", System.StringComparison.OrdinalIgnoreCase) >= 0 Or _
                           dataType.IndexOf("time", System.StringComparison.OrdinalIgnoreCase) >= 0 Or _
                           dataType.IndexOf("timestamp", System.StringComparison.OrdinalIgnoreCase) >= 0 Then
                            isNum = False
                        Else
                            isNum = True
                        End If
                        Exit For
                    End If
                Next
            End If

            READER = db.ExecuteSql2(pSTR, -1)
            ' Only the first returned row is read. With no rows, the result is "0" for numeric
            ' items and "" otherwise, matching how GetValue treats a database null.
            If READER.HasRows Then
                READER.Read()
                If cal Then
                    Refer = GetValue(READER, "item", isNum)

                Else
                    Refer = GetValue(READER, pItem, isNum)
                End If
            Else
                If isNum Then
                    Refer = "0"
                Else
                    Refer = ""
                End If
            End If
            READER.Dispose()

        Catch ex As Exception
            ' The reader is disposed before rethrowing, so a failed query does not leave it open.
            If READER IsNot Nothing Then READER.Dispose()
            Throw New Exception("Refer " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Looks up the column position by name, so a name missing from the result set throws. A
    ''' database null becomes "0" when pNum is set and "" otherwise; any other value is returned
    ''' through ToString.
    ''' </summary>
    Private Function GetValue(ByVal myReader As OdbcDataReader,
                       ByVal strName As String,
                       pNum As Boolean) As String
        GetValue = ""
        Dim intNo As Integer = 0

        intNo = myReader.GetOrdinal(strName)

        If myReader.IsDBNull(intNo) Then
            If pNum Then
                GetValue = "0"
            Else
                GetValue = ""
            End If
        Else
            GetValue = myReader.GetValue(intNo).ToString
        End If

    End Function


#Region "テストデータ作成"

    ''' <summary>
    ''' Opens and closes a connection and reports the outcome through MSG_STR and MSG_KBN. MSG_KBN
    ''' is "1" on both success and failure, so only the text, which starts with "ERR:" on failure,
    ''' tells them apart. The Finally block disconnects even after Exit Sub in the Catch.
    ''' </summary>
    Private Sub TEST_ADAT_CREATE()

        Dim db As New OdbcDbIf
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            MSG_STR.Value = "終了"
            MSG_KBN.Value = "1"
        Catch ex As Exception
            MSG_STR.Value = "ERR:" & ex.Message
            MSG_KBN.Value = "1"
            Exit Sub
        Finally
            db.Disconnect()
        End Try

        Exit Sub

    End Sub

#End Region


#End Region

#End Region

#Region "汎用処理"


    ''' <summary>
    ''' Each of the 66 checkboxes, G_FPD101 to G_FPD322, has a handler like this one that passes its
    ''' own ID to CHK_SET.
    ''' </summary>
    Protected Sub G_FPD101_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD101.CheckedChanged
        Call CHK_SET("G_FPD101")
    End Sub

    Protected Sub G_FPD102_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD102.CheckedChanged
        Call CHK_SET("G_FPD102")
    End Sub

    Protected Sub G_FPD103_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD103.CheckedChanged
        Call CHK_SET("G_FPD103")
    End Sub

    Protected Sub G_FPD104_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD104.CheckedChanged
        Call CHK_SET("G_FPD104")
    End Sub

    Protected Sub G_FPD105_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD105.CheckedChanged
        Call CHK_SET("G_FPD105")
    End Sub

    Protected Sub G_FPD106_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD106.CheckedChanged
        Call CHK_SET("G_FPD106")
    End Sub

    Protected Sub G_FPD107_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD107.CheckedChanged
        Call CHK_SET("G_FPD107")
    End Sub

    Protected Sub G_FPD108_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD108.CheckedChanged
        Call CHK_SET("G_FPD108")
    End Sub

    Protected Sub G_FPD109_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD109.CheckedChanged
        Call CHK_SET("G_FPD109")
    End Sub

    Protected Sub G_FPD110_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD110.CheckedChanged
        Call CHK_SET("G_FPD110")
    End Sub

    Protected Sub G_FPD111_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD111.CheckedChanged
        Call CHK_SET("G_FPD111")
    End Sub

    Protected Sub G_FPD112_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD112.CheckedChanged
        Call CHK_SET("G_FPD112")
    End Sub

    Protected Sub G_FPD113_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD113.CheckedChanged
        Call CHK_SET("G_FPD113")
    End Sub

    Protected Sub G_FPD114_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD114.CheckedChanged
        Call CHK_SET("G_FPD114")
    End Sub

    Protected Sub G_FPD115_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD115.CheckedChanged
        Call CHK_SET("G_FPD115")
    End Sub

    Protected Sub G_FPD116_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD116.CheckedChanged
        Call CHK_SET("G_FPD116")
    End Sub

    Protected Sub G_FPD117_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD117.CheckedChanged
        Call CHK_SET("G_FPD117")
    End Sub

    Protected Sub G_FPD118_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD118.CheckedChanged
        Call CHK_SET("G_FPD118")
    End Sub

    Protected Sub G_FPD119_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD119.CheckedChanged
        Call CHK_SET("G_FPD119")
    End Sub

    Protected Sub G_FPD120_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD120.CheckedChanged
        Call CHK_SET("G_FPD120")
    End Sub

    Protected Sub G_FPD121_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD121.CheckedChanged
        Call CHK_SET("G_FPD121")
    End Sub

    Protected Sub G_FPD122_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD122.CheckedChanged
        Call CHK_SET("G_FPD122")
    End Sub

    Protected Sub G_FPD201_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD201.CheckedChanged
        Call CHK_SET("G_FPD201")
    End Sub

    Protected Sub G_FPD202_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD202.CheckedChanged
        Call CHK_SET("G_FPD202")
    End Sub

    Protected Sub G_FPD203_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD203.CheckedChanged
        Call CHK_SET("G_FPD203")
    End Sub

    Protected Sub G_FPD204_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD204.CheckedChanged
        Call CHK_SET("G_FPD204")
    End Sub

    Protected Sub G_FPD205_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD205.CheckedChanged
        Call CHK_SET("G_FPD205")
    End Sub

    Protected Sub G_FPD206_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD206.CheckedChanged
        Call CHK_SET("G_FPD206")
    End Sub

    Protected Sub G_FPD207_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD207.CheckedChanged
        Call CHK_SET("G_FPD207")
    End Sub

    Protected Sub G_FPD208_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD208.CheckedChanged
        Call CHK_SET("G_FPD208")
    End Sub

    Protected Sub G_FPD209_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD209.CheckedChanged
        Call CHK_SET("G_FPD209")
    End Sub

    Protected Sub G_FPD210_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD210.CheckedChanged
        Call CHK_SET("G_FPD210")
    End Sub

    Protected Sub G_FPD211_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD211.CheckedChanged
        Call CHK_SET("G_FPD211")
    End Sub

    Protected Sub G_FPD212_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD212.CheckedChanged
        Call CHK_SET("G_FPD212")
    End Sub

    Protected Sub G_FPD213_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD213.CheckedChanged
        Call CHK_SET("G_FPD213")
    End Sub

    Protected Sub G_FPD214_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD214.CheckedChanged
        Call CHK_SET("G_FPD214")
    End Sub

    Protected Sub G_FPD215_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD215.CheckedChanged
        Call CHK_SET("G_FPD215")
    End Sub

    Protected Sub G_FPD216_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD216.CheckedChanged
        Call CHK_SET("G_FPD216")
    End Sub

    Protected Sub G_FPD217_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD217.CheckedChanged
        Call CHK_SET("G_FPD217")
    End Sub

    Protected Sub G_FPD218_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD218.CheckedChanged
        Call CHK_SET("G_FPD218")
    End Sub

    Protected Sub G_FPD219_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD219.CheckedChanged
        Call CHK_SET("G_FPD219")
    End Sub

    Protected Sub G_FPD220_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD220.CheckedChanged
        Call CHK_SET("G_FPD220")
    End Sub

    Protected Sub G_FPD221_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD221.CheckedChanged
        Call CHK_SET("G_FPD221")
    End Sub

    Protected Sub G_FPD222_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD222.CheckedChanged
        Call CHK_SET("G_FPD222")
    End Sub

    ''' <summary>
    ''' Column 3 handlers follow the same pattern as columns 1 and 2. A new grid cell needs its own
    ''' handler here for its "選択" text to follow the box.
    ''' </summary>
    Protected Sub G_FPD301_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD301.CheckedChanged
        Call CHK_SET("G_FPD301")
    End Sub

    Protected Sub G_FPD302_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD302.CheckedChanged
        Call CHK_SET("G_FPD302")
    End Sub

    Protected Sub G_FPD303_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD303.CheckedChanged
        Call CHK_SET("G_FPD303")
    End Sub

    Protected Sub G_FPD304_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD304.CheckedChanged
        Call CHK_SET("G_FPD304")
    End Sub

    Protected Sub G_FPD305_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD305.CheckedChanged
        Call CHK_SET("G_FPD305")
    End Sub

    Protected Sub G_FPD306_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD306.CheckedChanged
        Call CHK_SET("G_FPD306")
    End Sub

    Protected Sub G_FPD307_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD307.CheckedChanged
        Call CHK_SET("G_FPD307")
    End Sub

    Protected Sub G_FPD308_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD308.CheckedChanged
        Call CHK_SET("G_FPD308")
    End Sub

    Protected Sub G_FPD309_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD309.CheckedChanged
        Call CHK_SET("G_FPD309")
    End Sub

    Protected Sub G_FPD310_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD310.CheckedChanged
        Call CHK_SET("G_FPD310")
    End Sub

    Protected Sub G_FPD311_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD311.CheckedChanged
        Call CHK_SET("G_FPD311")
    End Sub

    Protected Sub G_FPD312_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD312.CheckedChanged
        Call CHK_SET("G_FPD312")
    End Sub

    Protected Sub G_FPD313_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD313.CheckedChanged
        Call CHK_SET("G_FPD313")
    End Sub

    Protected Sub G_FPD314_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD314.CheckedChanged
        Call CHK_SET("G_FPD314")
    End Sub

    Protected Sub G_FPD315_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD315.CheckedChanged
        Call CHK_SET("G_FPD315")
    End Sub

    Protected Sub G_FPD316_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD316.CheckedChanged
        Call CHK_SET("G_FPD316")
    End Sub

    Protected Sub G_FPD317_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD317.CheckedChanged
        Call CHK_SET("G_FPD317")
    End Sub

    Protected Sub G_FPD318_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD318.CheckedChanged
        Call CHK_SET("G_FPD318")
    End Sub

    Protected Sub G_FPD319_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD319.CheckedChanged
        Call CHK_SET("G_FPD319")
    End Sub

    Protected Sub G_FPD320_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD320.CheckedChanged
        Call CHK_SET("G_FPD320")
    End Sub

    Protected Sub G_FPD321_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD321.CheckedChanged
        Call CHK_SET("G_FPD321")
    End Sub

    Protected Sub G_FPD322_CheckedChanged(sender As Object, e As EventArgs) Handles G_FPD322.CheckedChanged
        Call CHK_SET("G_FPD322")
    End Sub
    ''' <summary>
    ''' Characters 5 to 7 of the checkbox ID give the column and row. Example: "G_FPD205" yields
    ''' "205", so the matching text box is G_FPDV205. The text becomes "選択" when ticked and empty
    ''' otherwise, as ITEM_DSP sets it. Only the screen changes here; the database is written later
    ''' by GAMEN_UPDATE. The result is always True.
    ''' </summary>
    Private Function CHK_SET(ByVal NM As String) As Boolean
        Dim Ck_Wk As CheckBox = DirectCast(Me.Page.FindControl(NM), CheckBox)
        Dim CMN_WK As TextBox = DirectCast(Me.Page.FindControl("G_FPDV" & NM.Substring(5, 3)), TextBox)
        If Ck_Wk.Checked = True Then
            CMN_WK.Text = "選択"
        Else
            CMN_WK.Text = ""
        End If
        Return True
    End Function

#End Region

End Class
