' Rebuilds the 'G' rows of the ﾈｯﾄﾜｰｸＦ table for the month range held in TUKIS and TUKIE, then
' lets the user mark rows for reading. FSEARCH2 does the rebuild inside one transaction. It first
' makes sure every insurer master row has one row per month. It then clears the file details of
' the rows in range. Finally it scans the upload folder for dg* .lzh/.zip archives, whose names
' carry TCD, HCD and a month span, and writes each archive onto the rows for its months. The other
' functions are shared helpers for date shifting, month counting, single-value lookups and era
' conversion, while the checkbox and 全選択 handlers only change selection state.
Imports System.IO
Imports System.Data.Odbc

Partial Public Class NET読選G
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' ネットワークＦＩＲＳＴメソッド
    ''' </summary>
    Private Function FSEARCH2() As Boolean
        ' Reused for splitting "yyyy/MM/dd" strings: first the requested range, later each
        ' archive's start and end months.
        Dim strSp As String() = Nothing
        Dim strEp As String() = Nothing
        Dim strSQL As String = ""
        ' bolConnect records that Connect succeeded, so the Finally block only disconnects an open
        ' connection; msdr is reused for two separate readers.
        Dim dbAccess As New OdbcDbIf : Dim bolConnect As Boolean = False : Dim msdr As OdbcDataReader = Nothing
        ' The result is not assigned again below; failure is reported to the page through MSG_STR
        ' and MSG_KBN in the Catch block.
        FSEARCH2 = False
        ' Reused as the index of the last filled element, first of NETWK and then of NETWK2, with
        ' -1 meaning nothing filled yet.
        Dim intIdx As Integer = 0 '件数
        ' Root folder for uploaded archives from the UpPath app setting; subfolders are searched
        ' too.
        Dim pathInfo As String = System.Configuration.ConfigurationManager.AppSettings("UpPath")
        Dim dirInfo As New DirectoryInfo(pathInfo)
        ' EnumerateFiles is lazy, so the folder is actually read when the For Each below runs,
        ' inside the Try block; the extension is filtered there.
        Dim UpFiles As IEnumerable(Of FileInfo) = dirInfo.EnumerateFiles("dg*.*", SearchOption.AllDirectories)
        ' Both arrays start with one initialized element; if no archive passes the extension test,
        ' that blank element of NETWK is still carried into NETWK2.
        Dim NETWK() As tag_NETWK2 = Nothing : ReDim NETWK(0)
        Dim NETWK2() As tag_NETWK2 = Nothing : ReDim NETWK2(0)              '読込ファイル一覧
        NETWK(0).Initialize() : NETWK2(0).Initialize()
        Try
            ' Every insert and update below shares this transaction, so an exception anywhere
            ' rolls back the whole rebuild.
            dbAccess.Connect("kokuho", "kokuho", "kokuho", -1) : bolConnect = True : dbAccess.BeginTransaction()
            '-- 読込ファイルの作成 --
            strSQL = ""
            ' Each insurer master row supplies one TCD/HCD pair that must have a row for every
            ' month in range.
            strSQL &= " SELECT * FROM 保険者マスタ"
            msdr = dbAccess.ExecuteSql2(strSQL, -1)
            If msdr.HasRows Then
                ' TUKIS and TUKIE must be "yyyy/MM/dd" strings; any other shape makes CInt or New
                ' Date throw, which ends in the rollback path.
                strSp = TUKIS.Value.Split("/") : strEp = TUKIE.Value.Split("/")
                Dim baseDay As Date = New Date(CInt(strSp(0)), CInt(strSp(1)), CInt(strSp(2))) : Dim day As Date = New Date(CInt(strEp(0)), CInt(strEp(1)), CInt(strEp(2)))
                ' Number of months after the start, e.g. 2020/04/01 to 2020/06/01 gives 2, so the
                ' inner loop runs for i = 0, 1 and 2 (three months); an end before the start
                ' throws.
                Dim dp As Integer = GetElapsedMonths(baseDay, day)
                Do Until msdr.Read = False
                    For i As Integer = 0 To dp
                        ' HIdukeWA returns Date.ToString, so the TUKI value used here follows the
                        ' current culture's default date format.
                        Dim WaDate As String = HIdukeWA(TUKIS.Value, i, "M")
                        '-- 指定された月のネットワークＦが存在するとき更新、しないとき登録 --
                        strSQL = "" : strSQL &= " UPDATE ﾈｯﾄﾜｰｸＦ" : strSQL &= "   SET TCD = " & msdr.Item("TCD")
                        strSQL &= " WHERE TCD = " & msdr.Item("TCD") : strSQL &= "   AND HCD = " & msdr.Item("HCD") : strSQL &= "   AND DIV = 'G'"
                        strSQL &= "   AND TUKI = '" & WaDate & "'"
                        '-- 処理分けチェック --
                        If dbAccess.ExecuteSql5(strSQL, -1) = 0 Then        '更新件数がゼロの時INSERT処理を行う
                            ' Inserts an empty placeholder row with no archive, all flags 0 and
                            ' blank era fields, so every master pair has a row for this month.
                            strSQL = "" : strSQL &= "INSERT INTO ﾈｯﾄﾜｰｸＦ" : strSQL &= "(NENDO" : strSQL &= ",TUKI"
                            strSQL &= ",TCD" : strSQL &= ",HCD" : strSQL &= ",DIV"
                            strSQL &= ",存在有無" : strSQL &= ",圧縮ファイル" : strSQL &= ",圧縮有無"
                            strSQL &= ",読込Ｆ" : strSQL &= ",読込SEQ"

                            strSQL &= ",NENDOW"
                            strSQL &= ",TUKIW"

                            strSQL &= ") VALUES ("
                            strSQL &= "null" : strSQL &= ",'" & WaDate & "'"
                            strSQL &= "," & msdr.Item("TCD") : strSQL &= "," & msdr.Item("HCD") : strSQL &= ",'G'"
                            strSQL &= "," & "0" : strSQL &= "," & "''" : strSQL &= "," & "0"
                            strSQL &= "," & "0" : strSQL &= "," & "0"

                            strSQL &= "," & "''"
                            strSQL &= "," & "''"

                            strSQL &= ")"
                            '-- データベース更新処理実行 --
                            dbAccess.ExecuteSql5(strSQL, -1)
                        End If
                    Next
                Loop
            End If
            ' The first reader must be released before msdr is reused for the next query.
            msdr.Dispose()

            '-- ファイル情報取得 --
            intIdx = -1
            ' Each candidate archive becomes one NETWK entry; entries that do not fit the
            ' requested range are dropped again straight after being added.
            For Each UpFile As FileInfo In UpFiles
                ' Double negative: the branch runs when the name ends in ".lzh" or ".zip",
                ' compared case-insensitively.
                If Not (UpFile.Name.Substring(UpFile.Name.Length - 4, 4).ToLower.Equals(".lzh") = False And UpFile.Name.Substring(UpFile.Name.Length - 4, 4).ToLower.Equals(".zip") = False) Then
                    ' Grows the array by one while keeping earlier entries.
                    intIdx += 1 : ReDim Preserve NETWK(intIdx) : NETWK(intIdx).Initialize()
                    NETWK(intIdx).FULL_PATH = UpFile.FullName : NETWK(intIdx).LZH_NAME = UpFile.Name
                    ' The creation time is round-tripped through its string form and stored as
                    ' yyyy/MM/dd.
                    NETWK(intIdx).FILE_DATE = Date.Parse(UpFile.CreationTime).ToString("yyyy/MM/dd")
                    '-- ファイル名から対象期間を取得 --
                    With NETWK(intIdx)
                        ' Names are read by position: chars 2-3 TCD, 4-6 HCD, 7-10 year and 11-12
                        ' month of the start. For example, "dg01123202004.zip" (17 chars) gives
                        ' TCD "01", HCD "123" and STUKI "2020/04/01".
                        .TUKI = TUKIS.Value : .STUKI = .LZH_NAME.Substring(7, 4) & "/" & .LZH_NAME.Substring(11, 2) & "/01"
                        ' Only 23-character names carry an end month at chars 13-18; otherwise, or
                        ' if that text is not a date, the end equals the start.
                        .ETUKI = .STUKI : If .LZH_NAME.Length = 23 Then : If .LZH_NAME.Length <> 0 Then : .ETUKI = .LZH_NAME.Substring(13, 4) & "/" & .LZH_NAME.Substring(17, 2) & "/01" : If IsDate(.ETUKI) = False Then : .ETUKI = .STUKI : End If : End If : End If
                        strSp = .STUKI.Split("/") : strEp = .ETUKI.Split("/")
                        Dim sDt As Date = New Date(CInt(strSp(0)), CInt(strSp(1)), CInt(strSp(2))) : Dim eDt As Date = New Date(CInt(strEp(0)), CInt(strEp(1)), CInt(strEp(2)))
                        ' Months the archive covers beyond its first, which is 0 for a
                        ' single-month name.
                        .SUU = GetElapsedMonths(sDt, eDt)
                        .TCD = NETWK(intIdx).LZH_NAME.Substring(2, 2) : .HCD = NETWK(intIdx).LZH_NAME.Substring(4, 3)
                        With NETWK(intIdx)
                            ' For a one-month request, only 17-character names whose start month
                            ' equals TUKIS are kept. Shrinking the array by one drops the element
                            ' just added, and dropping the first one leaves an empty array.
                            If TUKIS.Value = TUKIE.Value And (.LZH_NAME.Length <> 17 Or .STUKI <> TUKIS.Value) Then
                                intIdx -= 1 : ReDim Preserve NETWK(intIdx)
                            End If
                            ' For a range request, only 23-character names whose start and end
                            ' match TUKIS and TUKIE exactly are kept; the two tests cannot both
                            ' apply to one file.
                            If TUKIS.Value <> TUKIE.Value And (.LZH_NAME.Length <> 23 Or .STUKI <> TUKIS.Value Or .ETUKI <> TUKIE.Value) Then
                                intIdx -= 1 : ReDim Preserve NETWK(intIdx)
                            End If
                        End With
                    End With
                End If
            Next UpFile

            ' Expands each kept archive into one NETWK2 entry per month it covers, because ﾈｯﾄﾜｰｸＦ
            ' holds one row per month.
            intIdx = -1
            For i1 As Integer = 0 To NETWK.Length - 1
                ' The first copy keeps TUKI as the raw TUKIS string set when the entry was built.
                intIdx += 1 : ReDim Preserve NETWK2(intIdx) : NETWK2(intIdx).Initialize() : NETWK2(intIdx) = NETWK(i1)
                If NETWK(i1).SUU > 0 Then
                    For mmn As Integer = 1 To NETWK(i1).SUU
                        intIdx += 1 : ReDim Preserve NETWK2(intIdx) : NETWK2(intIdx).Initialize() : NETWK2(intIdx) = NETWK(i1)
                        ' The offset is applied to the copied start month, not to the previous
                        ' entry. For example, a 2020/04–2020/06 file (SUU 2) yields months +1 and
                        ' +2 from 2020/04/01.
                        NETWK2(intIdx).TUKI = HIdukeWA(NETWK2(intIdx).TUKI, mmn, "M")
                    Next
                End If
            Next
            '-- 現在のネットワークＦに存在しない項目を削除 --
            strSQL = ""
            strSQL &= "SELECT * FROM ﾈｯﾄﾜｰｸＦ"
            strSQL &= " WHERE DIV = 'G'"
            ' BETWEEN compares text here, so it works only while TUKI values sort like dates;
            ' single quotes in the range values are doubled.
            strSQL &= "   AND TUKI BETWEEN '" & TUKIS.Value.Replace("'", "''") & "' AND '" & TUKIE.Value.Replace("'", "''") & "'"
            msdr = dbAccess.ExecuteSql2(strSQL, -1)
            If msdr.HasRows Then
                Do Until msdr.Read = False
                    Dim AR As Integer = 0
                    strSQL = "" : strSQL &= "UPDATE ﾈｯﾄﾜｰｸＦ" : strSQL &= " SET 存在有無 = "
                    ' 存在有無 takes TOTAL from 月年有無表 for the same month, TCD and HCD with DIV=1. When
                    ' no row matches, Refer returns "0" if the schema reports TOTAL as non-text.
                    AR = CInt(Refer("月年有無表", "TOTAL", "TUKI='" & msdr.Item("TUKI") & "' AND TCD=" & msdr.Item("TCD") & " AND HCD=" & msdr.Item("HCD") & " AND DIV=1", dbAccess))
                    strSQL &= AR
                    ' Clears archive details on every row in range, so only rows that match a
                    ' current archive in the next loop show a file again.
                    strSQL &= ",圧縮ファイル  = ''" : strSQL &= ",圧縮有無      = 0" : strSQL &= ",読込Ｆ        = 0" : strSQL &= ",読込SEQ       = 0"


                    strSQL &= ",NENDOW        = ''"
                    strSQL &= ",TUKIW        = ''"


                    strSQL &= " WHERE TCD  = " & msdr.Item("TCD")
                    strSQL &= "   AND HCD  = " & msdr.Item("HCD")
                    strSQL &= "   AND TUKI = '" & msdr.Item("TUKI") & "'"
                    strSQL &= "   AND DIV = 'G'"
                    dbAccess.ExecuteSql5(strSQL, -1)
                Loop
            End If
            msdr.Dispose()
            '-- 読込ファイル情報を更新 --
            For i1 As Integer = 0 To NETWK2.Length - 1
                ' Only entries for the configured TCD (TCD_INI) with HCD from 1 to 887 are
                ' written; the comment after the loop says the rest are deliberately left out.
                If NETWK2(i1).TCD = Val(TCD_INI.Value) And NETWK2(i1).HCD >= 1 And NETWK2(i1).HCD <= 887 Then
                    strSQL = ""
                    strSQL &= "UPDATE ﾈｯﾄﾜｰｸＦ"
                    strSQL &= " SET NENDO = null"
                    Dim AR As String = "" : strSQL &= ",存在有無 = " : AR = Refer("月年有無表", "TOTAL", "TUKI='" & NETWK2(i1).TUKI & "' AND TCD=" & NETWK2(i1).TCD & " AND HCD=" & NETWK2(i1).HCD & " AND DIV=1", dbAccess) : strSQL &= AR : strSQL &= ",圧縮ファイル  = '" & NETWK2(i1).LZH_NAME & "'"
                    strSQL &= ",圧縮有無      = 1"
                    strSQL &= ",読込Ｆ        = "
                    ' 読込Ｆ is preset to 1 only when 月年有無表 reports a TOTAL of "0" for that month, so
                    ' those archives start selected for reading.
                    If AR = "0" Then
                        strSQL &= "1"
                    Else
                        strSQL &= "0"
                    End If

                    strSQL &= ",NENDOW        = ''"
                    ' GetWarekiYM returns era + two-digit year + month, and chars 2-5 are kept. An
                    ' empty result (no GENGO row) makes Substring throw, which rolls back
                    ' everything.
                    strSQL &= ",TUKIW        = '" & GetWarekiYM(dbAccess, NETWK2(i1).TUKI).Substring(2, 4) & "'"

                    strSQL &= " WHERE TCD  = " & NETWK2(i1).TCD
                    strSQL &= "   AND HCD  = " & NETWK2(i1).HCD
                    strSQL &= "   AND TUKI = '" & NETWK2(i1).TUKI & "'"
                    strSQL &= "   AND DIV = 'G'"
                    ' No row matched, e.g. the pair is absent from the insurer master or the month
                    ' string differs from the stored TUKI, so a full row is inserted instead.
                    If dbAccess.ExecuteSql5(strSQL, -1) = 0 Then
                        '-- 更新件数がゼロの時INSERT処理を行う --
                        strSQL = ""
                        strSQL &= "INSERT INTO ﾈｯﾄﾜｰｸＦ"
                        strSQL &= "(NENDO"
                        strSQL &= ",TUKI"
                        strSQL &= ",TCD"
                        strSQL &= ",HCD"
                        strSQL &= ",DIV"
                        strSQL &= ",存在有無"
                        strSQL &= ",圧縮ファイル"
                        strSQL &= ",圧縮有無"
                        strSQL &= ",読込Ｆ"
                        strSQL &= ",読込SEQ"
                        strSQL &= ",NENDOW"
                        strSQL &= ",TUKIW"

                        strSQL &= ") VALUES ("
                        strSQL &= "null"
                        strSQL &= ",'" & NETWK2(i1).TUKI & "'"
                        strSQL &= "," & NETWK2(i1).TCD
                        strSQL &= "," & NETWK2(i1).HCD
                        strSQL &= ",'G'"
                        ' Same lookup as for the update above, repeated so the insert path has its
                        ' own value.
                        AR = Refer("月年有無表", "TOTAL", "TUKI='" & NETWK2(i1).TUKI & "' AND TCD=" & NETWK2(i1).TCD & " AND HCD=" & NETWK2(i1).HCD & " AND DIV=1", dbAccess)
                        strSQL &= "," & AR
                        strSQL &= ",'" & NETWK2(i1).LZH_NAME & "'"
                        strSQL &= "," & "1"
                        ' Appends only the comma; the 1 or 0 that follows becomes the 読込Ｆ value.
                        strSQL &= "," & ""
                        If AR = "0" Then
                            strSQL &= "1"
                        Else
                            strSQL &= "0"
                        End If
                        strSQL &= "," & "0"
                        strSQL &= "," & "''"
                        strSQL &= ",'" & GetWarekiYM(dbAccess, NETWK2(i1).TUKI).Substring(2, 4) & "'"
                        strSQL &= ")"
                        '-- データベース更新処理実行 --
                        dbAccess.ExecuteSql5(strSQL, -1)
                    End If
                End If
            Next
            '-- （保険者番号で振れないものは、ファイル名をそのまま使用するため、ネットワークＦには登録しない） --

            dbAccess.CommitTransaction()
        Catch ex As Exception
            ' Undoes all placeholder inserts, resets and archive updates together; MSG_KBN "1"
            ' marks the message as an error for the page.
            dbAccess.RollbackTransaction()
            MSG_STR.Value = "読込ファイル情報の作成に失敗しました。:" & ex.Message
            MSG_KBN.Value = "1"

        Finally
            ' Disconnects only if Connect succeeded.
            If bolConnect = True Then dbAccess.Disconnect()
        End Try
    End Function


    ''' <summary>
    ''' 和暦年月日を求める
    ''' </summary>
    Private Function GetWarekiYM(ByVal db As OdbcDbIf,
                             ByVal pDate As String) As String
        '--------------------------------------------------------
        '   和暦を求める
        '--------------------------------------------------------
        GetWarekiYM = ""
        Dim wGengo As String

        Dim msdr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim StrYear As String

        ' Finds the era whose SDATE..EDATE span contains pDate by text comparison, so pDate and
        ' the stored dates must share a sortable format.
        strSQL = "Select * FROM GENGO Where SDATE <= '" & pDate & "' AND EDATE >= '" & pDate & "';"

        Try
            msdr = db.ExecuteSql2(strSQL, -1)
            If msdr.HasRows Then
                ' Only the first matching era row is used.
                Call msdr.Read()
                wGengo = msdr.Item("GENGO")
                StrYear = msdr.Item("SDATE")
                StrYear = StrYear.Substring(0, 4)
                ' Era year = calendar year − era start year + 1, e.g. pDate 2020/04/01 with SDATE
                ' 2019/05/01 gives 2.
                StrYear = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(StrYear) + 1).ToString

                ' Era name, two-digit year and the month from chars 5-6 of pDate; with no matching
                ' era the result stays "".
                GetWarekiYM = wGengo & Val(StrYear).ToString("00") & pDate.Substring(5, 2)
            End If

        Catch ex As Exception
            ' Wraps the error with the function name while keeping the original as the inner
            ' exception.
            Throw New Exception("GetWareki " & ex.Message, ex)
        Finally
            If msdr IsNot Nothing Then msdr.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Shifts a date string by KAZU years ("Y"), months ("M") or days ("D") and returns it as
    ''' Date.ToString under the current culture. An empty input is returned unchanged, and any other
    ''' pYM only reformats the date.
    ''' </summary>
    Private Function HIdukeWA(ByVal pDate As String,
                             ByVal KAZU As String,
                             ByVal pYM As String) As String
        '--------------------------------------------------------
        '   日付計算
        '            KAZU = 加算する日付
        '            pYM  = Y→年での加算 M→月単位での加算 D→日単位での加算
        '--------------------------------------------------------
        Dim wStr As String = pDate

        Try
            '--- 日付が無いなら計算処理を行わない ---
            If pDate = "" Then Return wStr
            ' An 8-character "yyyyMMdd" value gets slashes first, e.g. "20200401" becomes
            ' "2020/04/01", so Date.Parse can read it.
            If Len(pDate) = 8 Then
                pDate = modString.Mid(pDate, 1, 4) & "/" & modString.Mid(pDate, 5, 2) & "/" & modString.Mid(pDate, 7, 2)
            End If
            ' Parsed with the current culture; an unreadable date throws and is wrapped below.
            Dim wDate As Date = Date.Parse(pDate)
            '年の計算
            If pYM = "Y" Then
                ' KAZU is a String and is converted implicitly to the numeric argument; a
                ' non-numeric value throws.
                wDate = wDate.AddYears(KAZU)
            End If
            '月の計算
            If pYM = "M" Then
                wDate = wDate.AddMonths(KAZU)
            End If
            '日の計算
            If pYM = "D" Then
                wDate = wDate.AddDays(CInt(KAZU))
            End If
            wStr = wDate.ToString
            Return wStr

        Catch ex As Exception
            Throw New Exception("HizukeWa " & ex.Message, ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' 指定日付間の経過月数を求める
    ''' </summary>
    ''' <param name="baseDay">経過月数だけ月をインクリメントされる時の初期日付となる</param>
    ''' <param name="day">日付</param>
    ''' <returns>指定日付間の経過月数</returns>
    Private Overloads Function GetElapsedMonths(ByVal baseDay As Date, ByVal day As Date) As Integer
        ' An end date earlier than the base date is rejected with ArgumentException, which callers
        ' here receive as a general exception.
        If day < baseDay Then Throw New ArgumentException

        ' Raw calendar-month difference, before the day-of-month correction.
        Dim months As Integer = (day.Year - baseDay.Year) * 12 + (day.Month - baseDay.Month)

        ' A month counts only when the day of month has been reached. For example, 2020/01/15 to
        ' 2020/02/10 gives 1 − 1 = 0.
        If baseDay.Day <= day.Day Then
            Return months
        ElseIf day.Day = Date.DaysInMonth(day.Year, day.Month) AndAlso day.Day <= baseDay.Day Then
            Return months
        Else
            Return months - 1
        End If
    End Function

    ''' <summary>
    ''' 指定日付間の経過年数を求める
    ''' </summary>
    ''' <param name="baseDay">経過年数だけ年をインクリメントされる時の初期日付となる</param>
    ''' <param name="day">日付(GetElapsedMonths を見たほうが理解しやすい)</param>
    ''' <returns>指定日付間の経過年数</returns>
    Private Overloads Function GetElapsedYears(ByVal baseDay As Date, ByVal day As Date) As Integer
        ' Integer division of whole months, e.g. 23 months gives 1 year.
        Return GetElapsedMonths(baseDay, day) \ 12
    End Function

    ''' <summary>
    ''' テーブルより条件にあった項目を一つ求める
    ''' </summary>
    ''' <param name="pTable">テーブル名</param>
    ''' <param name="pItem">項目名（'+','-','*','/'があれば、演算結果を返す）</param>
    ''' <param name="pCond">条件（無ければ、""を指定）</param>
    ''' <param name="db">使用済DBオブジェクト</param>
    ''' <param name="pDsn">使用するデータソース(ref)の場合、ここに指定（withの場合、ブランク）</param>
    Private Function Refer(ByVal pTable As String,
                             ByVal pItem As String,
                             ByVal pCond As String,
                             ByVal db As OdbcDbIf,
                             Optional ByVal pDsn As String = "") As String
        '--------------------------------------------------------
        '   テーブルから条件優先で検索する
        '--------------------------------------------------------
        Refer = ""
        Dim wComp As Boolean = False

        Dim msdr As OdbcDataReader = Nothing
        Dim strSQL2 As String = ""
        Dim myDBSc As DataTable = New DataTable
        Dim IsNum As Boolean = False
        Dim msg As String

        ' Any +, -, * or / makes pItem an expression: it is aliased "item" and its result is
        ' treated as numeric.
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            wComp = True : IsNum = True : pItem &= " as item"
        End If

        ' Table, item and condition are placed into the SQL text exactly as given.
        strSQL2 = "SELECT " & pItem : strSQL2 &= " FROM " & pTable
        If pCond <> "" Then
            strSQL2 &= " Where " & pCond
        End If
        strSQL2 &= ";"

        Try
            If wComp = False Then
                ' For a plain column, the table schema decides whether a missing value becomes "0"
                ' or ""; column names are matched in lower case.
                myDBSc = db.GetSchema(pTable.ToLower)
                For mx As Integer = 0 To myDBSc.Rows.Count - 1
                    If myDBSc.Rows(mx)("COLUMN_NAME").ToString = pItem.ToLower Then
                        msg = myDBSc.Rows(mx)("TYPE_NAME")
                        ' A type name containing char, date or time counts as text; any other type
                        ' found counts as numeric, and a column not found in the schema stays
                        ' text.
                        If msg.IndexOf("varchar", StringComparison.OrdinalIgnoreCase) >= 0 Or _
                            msg.IndexOf("char", StringComparison.OrdinalIgnoreCase) >= 0 Or _
                            msg.IndexOf("date", StringComparison.OrdinalIgnoreCase) >= 0 Or _
                            msg.IndexOf("time", StringComparison.OrdinalIgnoreCase) >= 0 Or _
                            msg.IndexOf("timestamp", StringComparison.OrdinalIgnoreCase) >= 0 Then
                            IsNum = False : Exit For
                        Else : IsNum = True : Exit For
                        End If
                    End If
                Next
            End If
            msdr = db.ExecuteSql2(strSQL2, -1)
            ' Only the first returned row is used.
            If msdr.HasRows Then
                msdr.Read()
                If wComp = True Then
                    Refer = GetValue(msdr, "item", IsNum)
                Else
                    Refer = GetValue(msdr, pItem, IsNum)
                End If
            Else
                ' With no row at all, the result is "0" for numeric items and "" for text.
                If IsNum = True Then
                    Refer = "0"
                Else
                    Refer = ""
                End If
            End If
            msdr.Dispose()

        Catch ex As Exception
            Throw New Exception("Refer " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' 指定フィールドの値を変換し取り出す
    ''' </summary>
    ''' <param name="myReader">読み込んでいるデータリーダー</param>
    ''' <param name="strName">欲しいフィールド名</param>
    ''' <returns>返納文字列</returns>
    Private Function GetValue(ByVal myReader As OdbcDataReader,
                              ByVal strName As String,
                              ByVal pNum As Boolean) As String
        GetValue = "" : Dim intIdx As Integer = 0

        ' GetOrdinal throws if the reader has no field with that name.
        intIdx = myReader.GetOrdinal(strName)

        ' A database null becomes "0" for numeric fields and "" for text, so callers never get
        ' Nothing.
        If myReader.IsDBNull(intIdx) Then
            If pNum = True Then
                GetValue = "0"
            Else
                '文字でnullを許している場合には、空白が入って来るようにしないと、他ので報作成する時に困るため
                GetValue = ""
            End If
            Exit Function
        End If
        ' Any other value is returned as its ToString form.
        GetValue = myReader.GetValue(intIdx).ToString
    End Function

    ''' <summary>
    ''' Each 読込Ｆ checkbox handler passes its own control name to CHK_SET, which updates the matching
    ''' SELNM text box.
    ''' </summary>
    Protected Sub 読込Ｆ101_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ101.CheckedChanged
        CHK_SET("読込Ｆ101")
    End Sub
    Protected Sub 読込Ｆ102_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ102.CheckedChanged
        CHK_SET("読込Ｆ102")
    End Sub

    Protected Sub 読込Ｆ103_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ103.CheckedChanged
        CHK_SET("読込Ｆ103")
    End Sub

    Protected Sub 読込Ｆ104_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ104.CheckedChanged
        CHK_SET("読込Ｆ104")
    End Sub

    Protected Sub 読込Ｆ105_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ105.CheckedChanged
        CHK_SET("読込Ｆ105")
    End Sub

    Protected Sub 読込Ｆ106_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ106.CheckedChanged
        CHK_SET("読込Ｆ106")
    End Sub

    Protected Sub 読込Ｆ107_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ107.CheckedChanged
        CHK_SET("読込Ｆ107")
    End Sub

    Protected Sub 読込Ｆ108_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ108.CheckedChanged
        CHK_SET("読込Ｆ108")
    End Sub

    Protected Sub 読込Ｆ109_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ109.CheckedChanged
        CHK_SET("読込Ｆ109")
    End Sub

    Protected Sub 読込Ｆ110_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ110.CheckedChanged
        CHK_SET("読込Ｆ110")
    End Sub

    Protected Sub 読込Ｆ111_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ111.CheckedChanged
        CHK_SET("読込Ｆ111")
    End Sub

    Protected Sub 読込Ｆ112_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ112.CheckedChanged
        CHK_SET("読込Ｆ112")
    End Sub

    Protected Sub 読込Ｆ113_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ113.CheckedChanged
        CHK_SET("読込Ｆ113")
    End Sub

    Protected Sub 読込Ｆ114_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ114.CheckedChanged
        CHK_SET("読込Ｆ114")
    End Sub

    Protected Sub 読込Ｆ115_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ115.CheckedChanged
        CHK_SET("読込Ｆ115")
    End Sub

    Protected Sub 読込Ｆ116_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ116.CheckedChanged
        CHK_SET("読込Ｆ116")
    End Sub

    Protected Sub 読込Ｆ117_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ117.CheckedChanged
        CHK_SET("読込Ｆ117")
    End Sub

    Protected Sub 読込Ｆ118_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ118.CheckedChanged
        CHK_SET("読込Ｆ118")
    End Sub

    Protected Sub 読込Ｆ119_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ119.CheckedChanged
        CHK_SET("読込Ｆ119")
    End Sub

    Protected Sub 読込Ｆ120_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ120.CheckedChanged
        CHK_SET("読込Ｆ120")
    End Sub

    ''' <summary>
    ''' The 201–220 checkboxes follow the same pattern as 101–120.
    ''' </summary>
    Protected Sub 読込Ｆ201_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ201.CheckedChanged
        CHK_SET("読込Ｆ201")
    End Sub

    Protected Sub 読込Ｆ202_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ202.CheckedChanged
        CHK_SET("読込Ｆ202")
    End Sub

    Protected Sub 読込Ｆ203_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ203.CheckedChanged
        CHK_SET("読込Ｆ203")
    End Sub

    Protected Sub 読込Ｆ204_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ204.CheckedChanged
        CHK_SET("読込Ｆ204")
    End Sub

    Protected Sub 読込Ｆ205_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ205.CheckedChanged
        CHK_SET("読込Ｆ205")
    End Sub

    Protected Sub 読込Ｆ206_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ206.CheckedChanged
        CHK_SET("読込Ｆ206")
    End Sub

    Protected Sub 読込Ｆ207_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ207.CheckedChanged
        CHK_SET("読込Ｆ207")
    End Sub

    Protected Sub 読込Ｆ208_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ208.CheckedChanged
        CHK_SET("読込Ｆ208")
    End Sub

    Protected Sub 読込Ｆ209_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ209.CheckedChanged
        CHK_SET("読込Ｆ209")
    End Sub

    Protected Sub 読込Ｆ210_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ210.CheckedChanged
        CHK_SET("読込Ｆ210")
    End Sub

    Protected Sub 読込Ｆ211_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ211.CheckedChanged
        CHK_SET("読込Ｆ211")
    End Sub

    Protected Sub 読込Ｆ212_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ212.CheckedChanged
        CHK_SET("読込Ｆ212")
    End Sub

    Protected Sub 読込Ｆ213_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ213.CheckedChanged
        CHK_SET("読込Ｆ213")
    End Sub

    Protected Sub 読込Ｆ214_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ214.CheckedChanged
        CHK_SET("読込Ｆ214")
    End Sub

    Protected Sub 読込Ｆ215_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ215.CheckedChanged
        CHK_SET("読込Ｆ215")
    End Sub

    Protected Sub 読込Ｆ216_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ216.CheckedChanged
        CHK_SET("読込Ｆ216")
    End Sub

    Protected Sub 読込Ｆ217_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ217.CheckedChanged
        CHK_SET("読込Ｆ217")
    End Sub

    Protected Sub 読込Ｆ218_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ218.CheckedChanged
        CHK_SET("読込Ｆ218")
    End Sub

    Protected Sub 読込Ｆ219_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ219.CheckedChanged
        CHK_SET("読込Ｆ219")
    End Sub

    Protected Sub 読込Ｆ220_CheckedChanged(sender As Object, e As EventArgs) Handles 読込Ｆ220.CheckedChanged
        CHK_SET("読込Ｆ220")
    End Sub
    ''' <summary>
    ''' Chars 3-5 of the checkbox name select the text box, e.g. "読込Ｆ101" leads to "SELNM101". Both
    ''' controls are looked up on the page by ID, and the result is always True.
    ''' </summary>
    Private Function CHK_SET(ByVal NM As String) As Boolean
        Dim TCTL As System.Web.UI.WebControls.CheckBox = Nothing
        Dim SCTL As System.Web.UI.WebControls.TextBox = Nothing
        TCTL = Me.Page.FindControl(NM)
        SCTL = Me.Page.FindControl("SELNM" & NM.Substring(3, 3))

        ' Writes "選択" while checked and clears the text otherwise.
        If TCTL.Checked = True Then
            SCTL.Text = "選択"
        Else
            SCTL.Text = ""
        End If
        Return True
    End Function

    Protected Sub 全選択_Click(sender As Object, e As EventArgs) Handles 全選択.Click
        Dim strSQL As String = "" : Dim iTCD As Integer = 0
        Dim dbAccess As New OdbcDbIf : Dim bolConnect As Boolean = False
        ' Val turns a non-numeric TCD_INI into 0.
        iTCD = Val(TCD_INI.Value)
        Try
            dbAccess.Connect("kokuho", "kokuho", "kokuho", -1) : bolConnect = True
            strSQL = "" : strSQL &= "UPDATE ﾈｯﾄﾜｰｸＦ"
            strSQL &= " SET 読込Ｆ = 1"
            strSQL &= " WHERE TCD = " & iTCD
            ' Uses the same HCD bounds (1 to 887) that FSEARCH2 uses when writing archive rows.
            strSQL &= " AND HCD >= 1 AND HCD <= 887"
            strSQL &= " AND TUKI BETWEEN '" & TUKIS.Value.Replace("'", "''") & "' AND '" & TUKIE.Value.Replace("'", "''") & "'"
            strSQL &= " AND DIV='G'"
            ' Only rows with an archive recorded (圧縮有無 = 1) are selected; placeholder rows stay
            ' unselected.
            strSQL &= " AND 圧縮有無 = 1"
            dbAccess.ExecuteSql5(strSQL, -1) : If bolConnect = True Then dbAccess.Disconnect()
            ' Runs only after the update has succeeded.
            GAMEN_DISP(0)
        Catch ex As Exception
            ' Any failure is shown through MSG_STR with MSG_KBN "1", and GAMEN_DISP is skipped.
            MSG_STR.Value = "全選択 " & ex.Message
            MSG_KBN.Value = "1"
        Finally
            If bolConnect = True Then dbAccess.Disconnect()
        End Try
    End Sub
End Class
