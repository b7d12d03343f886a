' Displays a paged grid of 3 columns by 22 rows of 報告マスタ rows for the TCD held in TCD_INI, limited
' to HCD 1 through 887, and writes the grid's checkbox ticks back to the column named by 選択列.
' GAMEN_DISP drives paging: mode 0 fills the first page, mode 1 saves the current ticks through
' GAMEN_UPDATE and then shows the rows after LAST_HCD, and mode 2 walks backward from TOP_HCD to
' find where the previous page starts before reusing the forward path. ITEM_DSP fills one cell,
' using Refer and GetValue to read the print flag from 状況F, which decides whether that cell's
' checkbox can be ticked. NOW_PAGE, TOP_HCD and LAST_HCD carry the page position from one call to
' the next, and each checkbox's change handler calls CHK_SET to keep the matching J_FPDV box in
' step with the tick.
Imports System.Data.Odbc
Imports System.Web.UI.WebControls
Partial Public Class 報告選択JF
    Inherits System.Web.UI.Page

    '共通クラス

    Private Function GAMEN_DISP(ZENGO As Integer) As Boolean
        ' ZENGO picks the action: 0 shows the first page, 1 the next page and 2 the previous page,
        ' which ends by switching ZENGO to 1. The result is True only when the previous page is
        ' requested while already on page 1; every other path returns False, and a failure is
        ' rethrown.
        Dim WTCD As Integer = 0
        Dim WSTR As String = ""
        Dim WX As Integer = 0
        Dim WY As Integer = 0
        Dim db As New OdbcDbIf
        GAMEN_DISP = False

        ' Val yields 0 when TCD_INI is empty or not numeric, so every query below then looks for
        ' TCD = 0.
        WTCD = Val(TCD_INI.Value)
        Dim WLAST_HCD As Integer = Val(LAST_HCD.Value)

        Try

            ' One connection is opened here and shared with ITEM_DSP, Refer and GAMEN_UPDATE
            ' through db. The Finally block closes it on every path, including the early Exit
            ' Function returns.
            db.Connect("kokuho", "kokuho", "kokuho", -1)

            If ZENGO = 0 Then

                '報告マスタ情報
                Dim Reader As OdbcDataReader = Nothing

                WSTR = ""
                WSTR = WSTR & "SELECT * FROM 報告マスタ"
                WSTR = WSTR & " WHERE TCD = " & WTCD
                ' Only HCD 1 through 887 are ever paged. The same bounds are repeated in the
                ' previous-page and next-page queries, so all three must change together.
                WSTR = WSTR & " AND HCD >= 1 AND HCD <= 887"
                WSTR = WSTR & " ORDER BY HCD ASC"

                Reader = db.ExecuteSql2(WSTR, -1)

                ' When the TCD has no rows, the grid and the page values keep whatever they held
                ' before.
                If Reader.HasRows = True Then

                    NOW_PAGE.Value = "1"
                    ' LAST_HCD is cleared and set again only if all 66 cells fill. If it stays
                    ' empty, the page was not full and a later next-page request is refused.
                    LAST_HCD.Value = ""

                    WX = 1
                    WY = 0

                    While Reader.Read = True

                        If WX = 1 And WY = 0 Then
                            ' The first row shown is remembered so the previous-page search can
                            ' look for rows below it.
                            TOP_HCD.Value = Reader("HCD")
                        End If

                        ' Cells fill down a column before moving right. For example, the 23rd row
                        ' finds WY at 22, resets it to 0 and moves to WX 2, then WY becomes 1, so
                        ' it lands in cell 201.
                        If WY >= 22 Then
                            WY = 0
                            WX = WX + 1
                        End If

                        WY = WY + 1

                        ITEM_DSP(WX, WY, Reader("TCD"), Reader("HCD"), Reader(選択列), db)

                        ' The 66th row lands in cell 322. Its HCD becomes the point after which
                        ' the next page starts, and reading stops even if more rows remain.
                        If WX >= 3 And WY >= 22 Then
                            LAST_HCD.Value = Reader("HCD").ToString
                            Exit While
                        End If

                    End While

                    ' Blanks every cell after the last one filled. After 5 rows (WX 1, WY 5) it
                    ' clears 106 through 122, then 201 through 322, and ends when WX reaches 4. On
                    ' a full page, the first step moves WX to 4, so nothing is cleared.
                    While WX <= 3 And WY <= 22

                        WY = WY + 1
                        If WY > 22 Then
                            WX = WX + 1
                            WY = 1
                        End If

                        If WX <= 3 And WY <= 22 Then

                            DirectCast(Me.Page.FindControl("HCD" & WX & WY.ToString("00")), TextBox).Text = ""
                            DirectCast(Me.Page.FindControl("HNM" & WX & WY.ToString("00")), TextBox).Text = ""

                            Dim WCHK As CheckBox = DirectCast(Me.Page.FindControl("J_FPD" & WX & WY.ToString("00")), CheckBox)
                            WCHK.Checked = False
                            ' Disabled and unticked cells also write 0 when GAMEN_UPDATE later
                            ' runs, but only if their HCD box is filled; blank cells are never
                            ' written.
                            WCHK.Enabled = False

                            DirectCast(Me.Page.FindControl("J_FPDV" & WX & WY.ToString("00")), TextBox).Text = ""
                            DirectCast(Me.Page.FindControl("印刷F" & WX & WY.ToString("00")), TextBox).Text = ""

                        End If

                    End While

                End If

                Reader.Dispose()

                Reader = Nothing

            End If

            '前ページ
            If ZENGO = 2 Then

                ' On page 1 there is nothing earlier, so the function returns at once. The Finally
                ' block still closes the connection.
                If NOW_PAGE.Value = "1" Then
                    GAMEN_DISP = True
                    Exit Function
                End If

                '報告マスタ情報
                Dim Reader As OdbcDataReader = Nothing

                WSTR = ""
                WSTR = WSTR & "SELECT * FROM 報告マスタ"
                WSTR = WSTR & " WHERE TCD = " & WTCD
                ' The rows before the current top are read in descending order, so the nearest
                ' earlier rows come first.
                WSTR = WSTR & " AND HCD < " & Integer.Parse(TOP_HCD.Value)
                WSTR = WSTR & " AND HCD >= 1 AND HCD <= 887"
                WSTR = WSTR & " ORDER BY HCD DESC"

                Reader = db.ExecuteSql2(WSTR, -1)

                If Reader.HasRows = True Then
                    ' The page number drops by 2 here and rises by 1 in the next-page block, so
                    ' going back one page changes it by a net 1.
                    NOW_PAGE.Value = (Integer.Parse(NOW_PAGE.Value) - 2).ToString
                    WX = 0

                    While Reader.Read = True

                        WX = WX + 1
                        ' The 66th row counted backward is the first row of the previous page. For
                        ' example, with the top at HCD 200 and rows 134 to 199 present, HCD 134 is
                        ' the 66th row. LAST_HCD becomes 133, so the next-page query, which asks
                        ' for HCD greater than 133, starts exactly at 134. With fewer than 66
                        ' earlier rows, ZENGO stays 2 and the forward block below does not run.
                        If WX = 66 Then
                            LAST_HCD.Value = Reader("HCD") - 1
                            ZENGO = 1
                            Exit While
                        End If

                    End While

                End If

                Reader.Dispose()

                Reader = Nothing

            End If

            '次ページ
            If ZENGO = 1 Then

                ' An empty LAST_HCD means the shown page was not full, so there is no next page.
                ' The function returns before the current ticks are saved.
                If LAST_HCD.Value = "" Then
                    GAMEN_DISP = False
                    Exit Function
                End If

                '入力項目を更新
                GAMEN_UPDATE(db)

                '報告マスタ情報
                Dim Reader As OdbcDataReader = Nothing

                ' The current page's ticks have already been written by GAMEN_UPDATE at this
                ' point, so rows shown again later read back the saved state.
                WSTR = ""
                WSTR = WSTR & "SELECT * FROM 報告マスタ"
                WSTR = WSTR & " WHERE TCD = " & WTCD
                WSTR = WSTR & " AND HCD > " & Integer.Parse(LAST_HCD.Value)
                WSTR = WSTR & " AND HCD >= 1 AND HCD <= 887"
                WSTR = WSTR & " ORDER BY HCD ASC"

                Reader = db.ExecuteSql2(WSTR, -1)

                If Reader.HasRows = True Then

                    ' The page number rises only when more rows exist. When the last full page
                    ' holds exactly 66 rows, this query finds nothing, and the grid and page
                    ' number stay as they were.
                    NOW_PAGE.Value = (Integer.Parse(NOW_PAGE.Value) + 1).ToString
                    LAST_HCD.Value = ""

                    WX = 1
                    WY = 0

                    While Reader.Read = True

                        If WX = 1 And WY = 0 Then
                            TOP_HCD.Value = Reader("HCD")
                        End If

                        If WY >= 22 Then
                            WY = 0
                            WX = WX + 1
                        End If

                        WY = WY + 1

                        ITEM_DSP(WX, WY, Reader("TCD"), Reader("HCD"), Reader(選択列), db)

                        If WX >= 3 And WY >= 22 Then
                            LAST_HCD.Value = Reader("HCD")
                            Exit While
                        End If

                    End While

                    While WX <= 3 And WY <= 22

                        WY = WY + 1
                        If WY > 22 Then
                            WX = WX + 1
                            WY = 1
                        End If

                        If WX <= 3 And WY <= 22 Then

                            DirectCast(Me.Page.FindControl("HCD" & WX & WY.ToString("00")), TextBox).Text = ""
                            DirectCast(Me.Page.FindControl("HNM" & WX & WY.ToString("00")), TextBox).Text = ""

                            Dim WCHK As CheckBox = DirectCast(Me.Page.FindControl("J_FPD" & WX & WY.ToString("00")), CheckBox)
                            WCHK.Checked = False
                            WCHK.Enabled = False

                            DirectCast(Me.Page.FindControl("J_FPDV" & WX & WY.ToString("00")), TextBox).Text = ""
                            DirectCast(Me.Page.FindControl("印刷F" & WX & WY.ToString("00")), TextBox).Text = ""

                        End If

                    End While

                End If

                Reader.Dispose()

                Reader = Nothing

            End If

        Catch ex As Exception
            ' Each failure is rethrown with the method name prefixed and the original kept as the
            ' inner exception.
            Throw New Exception("GAMEN_DISP " & ex.Message, ex)
        Finally
            db.Disconnect()
        End Try
        Return GAMEN_DISP
    End Function

    ''' <summary>
    ''' Fills the cell at column X and row Y. The control IDs are built as the prefix, then X, then
    ''' Y padded to two digits, for example HCD305. J_FPD is the 選択列 value read from the 報告マスタ row
    ''' and sets the initial tick. It returns True unless it throws.
    ''' </summary>
    Private Function ITEM_DSP(X As Integer, Y As Integer, TCDi As Integer, HCDi As Integer, J_FPD As Integer, db As OdbcDbIf) As Boolean
        '入力項目表示処理

        ITEM_DSP = False

        Try

            'コード表示
            Dim HCD As TextBox = DirectCast(Me.Page.FindControl("HCD" & X & Y.ToString("00")), TextBox)
            ' For example, HCD 7 is shown as 007. GAMEN_UPDATE parses this text back to 7, so the
            ' box must keep holding a number.
            HCD.Text = HCDi.ToString("000")

            '名称表示
            '保険者マスタ情報
            HCD = DirectCast(Me.Page.FindControl("HNM" & X & Y.ToString("00")), TextBox)
            HCD.Text = cm.Refer("保険者マスタ", "HNM", "TCD=" & TCDi & " AND HCD=" & HCDi, "")

            '印刷Ｆ取得
            Dim KYOF As String = Refer("状況F", "印刷F", "NENDO='" & NENDO.Value.Replace("'", "''") & "' AND TCD=" & TCDi & " AND HCD=" & HCDi & " AND DIV='J'", db, "")

            'チェックボック
            Dim WCHK As CheckBox = DirectCast(Me.Page.FindControl("J_FPD" & X & Y.ToString("00")), CheckBox)

            'J_FPD 
            HCD = DirectCast(Me.Page.FindControl("J_FPDV" & X & Y.ToString("00")), TextBox)

            ' Refer returns "0" or "" when no 状況F row matches or the value is null, so both count
            ' as no print flag. A cell without the flag gets an unticked, disabled checkbox
            ' whatever J_FPD holds.
            If KYOF <> "0" And KYOF <> "" Then

                WCHK.Enabled = True

                If J_FPD = 1 Then
                    WCHK.Checked = True
                    HCD.Text = "選択"
                Else
                    WCHK.Checked = False
                    HCD.Text = ""
                End If

            Else
                WCHK.Checked = False
                WCHK.Enabled = False
                HCD.Text = ""
            End If

            '印刷Ｆ 
            HCD = DirectCast(Me.Page.FindControl("印刷F" & X & Y.ToString("00")), TextBox)

            ' The ○ mark follows the same rule as the checkbox, so a cell shows ○ exactly when its
            ' checkbox is enabled.
            If KYOF <> "0" And KYOF <> "" Then
                HCD.Text = "○"
            Else
                HCD.Text = ""
            End If


            ITEM_DSP = True

        Catch ex As Exception
            Throw New Exception("ITEM_DSP " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Writes the tick of each displayed cell to 選択列 (j_fpd) in 報告マスタ, one UPDATE per insurer in the
    ''' region. It stops at the first empty cell.
    ''' </summary>
    Private Function GAMEN_UPDATE(db As OdbcDbIf) As Boolean

        ' Uses the connection passed in and leaves it open, because GAMEN_DISP owns it and closes
        ' it. The first empty HCD box ends the scan, which matches the way GAMEN_DISP fills cells
        ' in order and blanks the rest.
        Dim WSTR As String = ""
        Dim WTCD As Integer = 0
        Dim WX As Integer = 0
        Dim WY As Integer = 0
        Dim BRK As Boolean = False

        GAMEN_UPDATE = False

        WTCD = Val(TCD_INI.Value)

        Try

            For WX = 1 To 3

                For WY = 1 To 22

                    Dim HCD As TextBox = DirectCast(Me.Page.FindControl("HCD" & WX & WY.ToString("00")), TextBox)

                    If HCD.Text = "" Then
                        ' Exit For leaves only the inner loop, so BRK carries the stop out to the
                        ' outer loop as well.
                        BRK = True
                        Exit For
                    End If

                    Dim WCHK As CheckBox = DirectCast(Me.Page.FindControl("J_FPD" & WX & WY.ToString("00")), CheckBox)

                    WSTR = ""
                    WSTR = WSTR & "UPDATE 報告マスタ"
                    If WCHK.Checked = False Then
                        WSTR = WSTR & " SET " & 選択列 & " = 0"
                    Else
                        WSTR = WSTR & " SET " & 選択列 & " = 1"
                    End If

                    WSTR = WSTR & " WHERE TCD = " & WTCD
                    ' The 3-digit text is parsed back to a number, so 007 becomes 7. Non-numeric
                    ' text in a filled box would throw here.
                    WSTR = WSTR & "   And HCD = " & Integer.Parse(HCD.Text)

                    db.ExecuteSql5(WSTR, -1)

                Next

                If BRK = True Then
                    Exit For
                End If
            Next

            'リターン値
            GAMEN_UPDATE = True

        Catch ex As Exception
            Throw New Exception("GAMEN_UPDATE " & ex.Message, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Builds a SELECT for pItem from pTable with an optional condition and returns the first row's
    ''' value as text. When no row matches, it returns "0" for a numeric item or "" otherwise.
    ''' </summary>
    Private Function Refer(pTable As String, pItem As String, pCond As String, db As OdbcDbIf, Optional pDsn As String = "") As String
        '目的：指定した条件の値を返す
        Refer = ""
        Dim WstrFld As Boolean = False
        Dim Reader As OdbcDataReader = Nothing
        Dim WstrSQL As String = ""
        Dim WalTable As New DataTable
        Dim pType As String
        Dim pNum As Boolean = False
        ' An item containing +, -, * or / is treated as an expression: it gets the alias item and
        ' always counts as numeric.
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("*") >= 0 _
            Or pItem.IndexOf("/") >= 0 Then
            WstrFld = True
            pNum = True
            '項目名称なし→項目別名定義
            pItem = pItem & " as item"
        End If
        '検索SQL作成
        WstrSQL = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            WstrSQL = WstrSQL & " Where " & pCond
        End If
        WstrSQL = WstrSQL & ";"
        Try
            ' For a plain column, the table's schema decides the type. Any type name containing
            ' char, date or time (including varchar and timestamp) counts as text; any other
            ' matched type counts as numeric. If no schema row matches the lowercased column name,
            ' pNum stays False.
            If WstrFld = False Then '項目定義体でないとき
                WalTable = db.GetSchema(pTable.ToLower)
                For i As Integer = 0 To WalTable.Rows.Count - 1
                    If WalTable.Rows(i)("COLUMN_NAME").ToString = pItem.ToLower Then
                        pType = WalTable.Rows(i)("TYPE_NAME")
                        If pType.IndexOf("varchar", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Or pType.IndexOf("char", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Or pType.IndexOf("date", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Or pType.IndexOf("time", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Or pType.IndexOf("timestamp", StringComparison.OrdinalIgnoreCase) >= 0 Then
                            pNum = False
                        Else
                            pNum = True
                        End If
                        Exit For
                    End If
                Next
            End If
            Reader = db.ExecuteSql2(WstrSQL, -1)
            If Reader.HasRows Then
                ' Only the first row is read, so a condition matching several rows returns
                ' whichever row comes first.
                Reader.Read()
                If WstrFld = True Then
                    Refer = GetValue(Reader, "item", pNum) '値を取得
                Else
                    Refer = GetValue(Reader, pItem, pNum) '値を取得
                End If
            Else
                If pNum Then
                    Refer = "0"
                Else
                    Refer = ""
                End If
            End If
            Reader.Dispose()
        Catch ex As Exception
            ' The reader is closed before the exception is rethrown, so a failed query does not
            ' leave it open.
            If Reader IsNot Nothing Then Reader.Dispose()
            Throw New Exception("Refer " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the named column of the current row as text. A null gives "0" for a numeric column
    ''' and "" otherwise, the same defaults Refer uses for a missing row.
    ''' </summary>
    Private Function GetValue(myReader As OdbcDataReader, strName As String, pNum As Boolean) As String
        'カラムが存在する場合、値を返す
        'strName : カラム名
        Dim iOrdinal As Integer = 0

        GetValue = ""

        ' GetOrdinal throws when the reader has no column with this name, so strName must match
        ' the selected column or the item alias.
        iOrdinal = myReader.GetOrdinal(strName)

        If myReader.IsDBNull(iOrdinal) = True Then
            If pNum = True Then
                GetValue = "0"
            Else
                GetValue = ""
            End If
        Else
            '該当カラムの値を返す
            GetValue = myReader.GetValue(iOrdinal).ToString()
        End If

    End Function

    ''' <summary>
    ''' Opens and closes a connection and reports the outcome through MSG_STR and MSG_KBN: 終了 on
    ''' success, or ERR: followed by the message on failure. MSG_KBN is set to 1 on both paths.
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

        Finally
            db.Disconnect()
        End Try

    End Sub

    ''' <summary>
    ''' Each of the 66 checkbox handlers, for cells 101 through 122, 201 through 222 and 301 through
    ''' 322, passes its own control ID to CHK_SET.
    ''' </summary>
    Protected Sub J_FPD101_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD101.CheckedChanged
        CHK_SET("J_FPD101")
    End Sub

    Protected Sub J_FPD102_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD102.CheckedChanged
        CHK_SET("J_FPD102")
    End Sub

    Protected Sub J_FPD103_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD103.CheckedChanged
        CHK_SET("J_FPD103")
    End Sub

    Protected Sub J_FPD104_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD104.CheckedChanged
        CHK_SET("J_FPD104")
    End Sub

    Protected Sub J_FPD105_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD105.CheckedChanged
        CHK_SET("J_FPD105")
    End Sub

    Protected Sub J_FPD106_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD106.CheckedChanged
        CHK_SET("J_FPD106")
    End Sub

    Protected Sub J_FPD107_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD107.CheckedChanged
        CHK_SET("J_FPD107")
    End Sub

    Protected Sub J_FPD108_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD108.CheckedChanged
        CHK_SET("J_FPD108")
    End Sub

    Protected Sub J_FPD109_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD109.CheckedChanged
        CHK_SET("J_FPD109")
    End Sub

    Protected Sub J_FPD110_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD110.CheckedChanged
        CHK_SET("J_FPD110")
    End Sub

    Protected Sub J_FPD111_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD111.CheckedChanged
        CHK_SET("J_FPD111")
    End Sub

    Protected Sub J_FPD112_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD112.CheckedChanged
        CHK_SET("J_FPD112")
    End Sub

    Protected Sub J_FPD113_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD113.CheckedChanged
        CHK_SET("J_FPD113")
    End Sub

    Protected Sub J_FPD114_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD114.CheckedChanged
        CHK_SET("J_FPD114")
    End Sub

    Protected Sub J_FPD115_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD115.CheckedChanged
        CHK_SET("J_FPD115")
    End Sub

    Protected Sub J_FPD116_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD116.CheckedChanged
        CHK_SET("J_FPD116")
    End Sub

    Protected Sub J_FPD117_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD117.CheckedChanged
        CHK_SET("J_FPD117")
    End Sub

    Protected Sub J_FPD118_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD118.CheckedChanged
        CHK_SET("J_FPD118")
    End Sub

    Protected Sub J_FPD119_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD119.CheckedChanged
        CHK_SET("J_FPD119")
    End Sub

    Protected Sub J_FPD120_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD120.CheckedChanged
        CHK_SET("J_FPD120")
    End Sub

    Protected Sub J_FPD121_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD121.CheckedChanged
        CHK_SET("J_FPD121")
    End Sub

    Protected Sub J_FPD122_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD122.CheckedChanged
        CHK_SET("J_FPD122")
    End Sub

    Protected Sub J_FPD201_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD201.CheckedChanged
        CHK_SET("J_FPD201")
    End Sub

    Protected Sub J_FPD202_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD202.CheckedChanged
        CHK_SET("J_FPD202")
    End Sub

    Protected Sub J_FPD203_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD203.CheckedChanged
        CHK_SET("J_FPD203")
    End Sub

    Protected Sub J_FPD204_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD204.CheckedChanged
        CHK_SET("J_FPD204")
    End Sub

    Protected Sub J_FPD205_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD205.CheckedChanged
        CHK_SET("J_FPD205")
    End Sub

    Protected Sub J_FPD206_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD206.CheckedChanged
        CHK_SET("J_FPD206")
    End Sub

    Protected Sub J_FPD207_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD207.CheckedChanged
        CHK_SET("J_FPD207")
    End Sub

    Protected Sub J_FPD208_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD208.CheckedChanged
        CHK_SET("J_FPD208")
    End Sub

    Protected Sub J_FPD209_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD209.CheckedChanged
        CHK_SET("J_FPD209")
    End Sub

    Protected Sub J_FPD210_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD210.CheckedChanged
        CHK_SET("J_FPD210")
    End Sub

    Protected Sub J_FPD211_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD211.CheckedChanged
        CHK_SET("J_FPD211")
    End Sub

    Protected Sub J_FPD212_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD212.CheckedChanged
        CHK_SET("J_FPD212")
    End Sub

    Protected Sub J_FPD213_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD213.CheckedChanged
        CHK_SET("J_FPD213")
    End Sub

    Protected Sub J_FPD214_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD214.CheckedChanged
        CHK_SET("J_FPD214")
    End Sub

    Protected Sub J_FPD215_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD215.CheckedChanged
        CHK_SET("J_FPD215")
    End Sub

    Protected Sub J_FPD216_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD216.CheckedChanged
        CHK_SET("J_FPD216")
    End Sub

    Protected Sub J_FPD217_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD217.CheckedChanged
        CHK_SET("J_FPD217")
    End Sub

    Protected Sub J_FPD218_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD218.CheckedChanged
        CHK_SET("J_FPD218")
    End Sub

    Protected Sub J_FPD219_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD219.CheckedChanged
        CHK_SET("J_FPD219")
    End Sub

    Protected Sub J_FPD220_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD220.CheckedChanged
        CHK_SET("J_FPD220")
    End Sub

    Protected Sub J_FPD221_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD221.CheckedChanged
        CHK_SET("J_FPD221")
    End Sub

    Protected Sub J_FPD222_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD222.CheckedChanged
        CHK_SET("J_FPD222")
    End Sub

    Protected Sub J_FPD301_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD301.CheckedChanged
        CHK_SET("J_FPD301")
    End Sub

    Protected Sub J_FPD302_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD302.CheckedChanged
        CHK_SET("J_FPD302")
    End Sub

    Protected Sub J_FPD303_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD303.CheckedChanged
        CHK_SET("J_FPD303")
    End Sub

    Protected Sub J_FPD304_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD304.CheckedChanged
        CHK_SET("J_FPD304")
    End Sub

    Protected Sub J_FPD305_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD305.CheckedChanged
        CHK_SET("J_FPD305")
    End Sub

    Protected Sub J_FPD306_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD306.CheckedChanged
        CHK_SET("J_FPD306")
    End Sub

    Protected Sub J_FPD307_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD307.CheckedChanged
        CHK_SET("J_FPD307")
    End Sub

    Protected Sub J_FPD308_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD308.CheckedChanged
        CHK_SET("J_FPD308")
    End Sub

    Protected Sub J_FPD309_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD309.CheckedChanged
        CHK_SET("J_FPD309")
    End Sub

    Protected Sub J_FPD310_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD310.CheckedChanged
        CHK_SET("J_FPD310")
    End Sub

    Protected Sub J_FPD311_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD311.CheckedChanged
        CHK_SET("J_FPD311")
    End Sub

    Protected Sub J_FPD312_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD312.CheckedChanged
        CHK_SET("J_FPD312")
    End Sub

    Protected Sub J_FPD313_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD313.CheckedChanged
        CHK_SET("J_FPD313")
    End Sub

    Protected Sub J_FPD314_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD314.CheckedChanged
        CHK_SET("J_FPD314")
    End Sub

    Protected Sub J_FPD315_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD315.CheckedChanged
        CHK_SET("J_FPD315")
    End Sub

    Protected Sub J_FPD316_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD316.CheckedChanged
        CHK_SET("J_FPD316")
    End Sub

    Protected Sub J_FPD317_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD317.CheckedChanged
        CHK_SET("J_FPD317")
    End Sub

    Protected Sub J_FPD318_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD318.CheckedChanged
        CHK_SET("J_FPD318")
    End Sub

    Protected Sub J_FPD319_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD319.CheckedChanged
        CHK_SET("J_FPD319")
    End Sub

    Protected Sub J_FPD320_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD320.CheckedChanged
        CHK_SET("J_FPD320")
    End Sub

    Protected Sub J_FPD321_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD321.CheckedChanged
        CHK_SET("J_FPD321")
    End Sub

    Protected Sub J_FPD322_CheckedChanged(sender As Object, e As EventArgs) Handles J_FPD322.CheckedChanged
        CHK_SET("J_FPD322")
    End Sub

    ''' <summary>
    ''' Mirrors one checkbox's tick into its J_FPDV text box: ticked shows 選択 and unticked shows
    ''' empty. This matches how ITEM_DSP first sets the box. It always returns True.
    ''' </summary>
    Private Function CHK_SET(NM As String) As Boolean

        'チェックボック
        Dim WCHK As CheckBox = DirectCast(Me.Page.FindControl(NM), CheckBox)

        'J_FPD 
        Dim HCD As TextBox = DirectCast(Me.Page.FindControl("J_FPDV" & NM.Substring(5, 3)), TextBox)
        ' The ID from CHK_SET's argument has the 5-character prefix J_FPD, so Substring(5, 3)
        ' takes the cell number. For example, J_FPD214 gives 214, and the target box is J_FPDV214.
        If WCHK.Checked = True Then
            HCD.Text = "選択"
        Else
            HCD.Text = ""
        End If

        Return True

    End Function

End Class
