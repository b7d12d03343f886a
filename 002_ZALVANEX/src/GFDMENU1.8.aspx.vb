' Exports and imports correction records (訂正報) as Shift-JIS CSV files, checks whether the chosen
' month range is locked in KLSYSLOCK, and provides date arithmetic helpers for the page.
' TEISEI_OUT reads one month of rows for the session's prefecture and insurer and writes a header
' plus one line per row, deleting the file when nothing was found. TEISEI_IN reads such a file
' back and writes each line with an update on the key columns, falling back to an insert. Both
' build SQL text by concatenation, passing values through ToSqlText and ToSqlNumber. The two month
' text boxes share SKIP_FLG so that only one change handler runs at a time.
Imports System.Web
Imports System.IO
Imports System.Data.Odbc
Imports System.Text

Partial Public Class GFDMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Groups three strings. Initialize sets all three to empty strings, because a structure's
    ''' string fields otherwise start as Nothing.
    ''' </summary>
    Private Structure tag_FILE
        Dim PATH As String
        Dim FNAME As String
        Dim MOTO As String

        Sub Initialize()
            PATH = ""
            FNAME = ""
            MOTO = ""
        End Sub
    End Structure
    ''' <summary>
    ''' Page-level parameter set of user, month, prefecture and insurer codes, plus option flags.
    ''' TEISEI_OUT and SysLock_Get read ClsCommon.Param_Struct from Session, not this structure.
    ''' </summary>
    Public Structure Param_Struct
        Public pUserId As String         'パラメータ
        Public p年月 As String           'パラメータ
        Public pTCD As String
        Public pTNAME As String
        Public pHCD As String
        Public pHNAME As String
        Public p圧縮ファイル As Boolean  'コントロール
        Public pﾈｯﾄﾜｰｸ報告 As Boolean    'コントロール

        Public p処理1 As String
        Public p開始年月 As String
        Public p終了年月 As String

        Public p入出1 As Boolean
        Public p入出2 As Boolean
        Public p形式1 As Boolean
        Public p形式2 As Boolean
        Public p保険者1 As Boolean
        Public p保険者2 As Boolean
        Public p種別1 As Boolean
        Public p種別2 As Boolean
        Public p様式1 As Boolean
        Public p様式2 As Boolean

        Public p月報Ａ表 As Boolean
        Public p月報Ｂ表 As Boolean
        Public p月報Ｃ表 As Boolean
        Public p月報Ｄ表 As Boolean
        Public p月報Ｅ表 As Boolean
        Public p月報Ｆ表 As Boolean
        Public p状況1 As Boolean
        Public p状況2 As Boolean

        Public pNETREPORT As String
        Public pNETWORK As String

        Public p出力先1 As Boolean
        Public p出力先2 As Boolean


        Public pTCD_SV As String
        Public pHCD_SV As String

    End Structure


    ''' <summary>
    ''' 訂正報を作成する
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns>作成ファイル名</returns>
    Private Function TEISEI_OUT(ByVal pPath As String, ByVal db As OdbcDbIf) As String
        Dim dcmd As OdbcDataReader = Nothing
        Dim S_SQL As String = ""
        Dim S_Date As String = ""
        Dim E_Date As String = ""
        Dim WK_CSV As String = ""
        Dim pCNT As Long = 0
        Dim writer As StreamWriter = Nothing
        ' The prefecture and insurer are the session's, not the posted hidden fields.
        Dim WK_TCD As Integer = CType(Session("Param"), ClsCommon.Param_Struct).gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Dim WK_HCD As Integer = CType(Session("Param"), ClsCommon.Param_Struct).gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Dim DQ As String = """"

        TEISEI_OUT = ""

        Try
            ' An empty result means no file was produced. Export runs only when hidden field ｽｳﾁ21
            ' holds 1.
            If ｽｳﾁ21.Value <> 1 Then
                TEISEI_OUT = ""
                Exit Try
            End If
            ' When 運用 is not 1, an insurer code must have been entered; otherwise no export is
            ' made.
            If 運用.Value <> 1 _
                AndAlso HCD.Text = "" Then
                TEISEI_OUT = ""
                Exit Try
            End If

            '開始終了年月
            S_Date = 開始年月.Text & "/01"
            E_Date = 終了年月.Text & "/01"

            ' Only a single-month range is exported. A start month followed by a later end month
            ' returns empty without touching any file.
            If S_Date <> E_Date Then
                TEISEI_OUT = ""
                Exit Try
            End If

            'CSV ファイル
            Dim fname As String = "dgt" & Date.Parse(S_Date).ToString("yyyyMM") & WK_TCD.ToString("00") & WK_HCD.ToString("000") & ".CSV"

            ' The name is "dgt", then yyyyMM, then TCD padded to two digits, then HCD padded to
            ' three; TCD 5 and HCD 12 end the name in "05012.CSV". The file is overwritten, not
            ' appended, and written in code page 932 (Shift-JIS).
            writer = New StreamWriter(pPath & "/" & fname, False, System.Text.Encoding.GetEncoding(932))   '出力ファイル作成

            'データ取得
            S_SQL = ""
            ' nengetu is compared with the first-of-month string. Rows come newest first by niti,
            ' then jikan.
            S_SQL = S_SQL & " Select * FROM 訂正報"
            S_SQL = S_SQL & " WHERE TCD     = " & WK_TCD.ToString()
            S_SQL = S_SQL & "   And HCD     = " & WK_HCD.ToString()
            S_SQL = S_SQL & "   And nengetu = '" & ToSqlText(S_Date) & "'"
            S_SQL = S_SQL & " ORDER BY niti DESC,jikan DESC"

            dcmd = db.ExecuteSql2(S_SQL, -1)

            'データを処理
            If dcmd.HasRows = True Then
                Do While dcmd.Read()
                    pCNT = pCNT + 1
                    ' The header is written only before the first row, so an empty result leaves
                    ' an empty file. It has 5 fixed columns plus 15 groups of 4, for 65 in all,
                    ' with the group numbers converted to full-width digits.
                    If pCNT = 1 Then
                        WK_CSV = ""
                        WK_CSV = WK_CSV & DQ & "訂正日" & DQ
                        WK_CSV = WK_CSV & "," & DQ & "訂正時間" & DQ
                        WK_CSV = WK_CSV & "," & DQ & "対象年月" & DQ
                        WK_CSV = WK_CSV & "," & DQ & "都道府県番号" & DQ
                        WK_CSV = WK_CSV & "," & DQ & "保険者番号" & DQ
                        For i As Integer = 1 To 15
                            WK_CSV = WK_CSV & "," & DQ & "訂正対象様式" & StrConv(CStr(i), VbStrConv.Wide) & DQ
                            WK_CSV = WK_CSV & "," & DQ & "訂正対象項目" & StrConv(CStr(i), VbStrConv.Wide) & DQ
                            WK_CSV = WK_CSV & "," & DQ & "訂正カテゴリ" & StrConv(CStr(i), VbStrConv.Wide) & DQ
                            WK_CSV = WK_CSV & "," & DQ & "訂正内容" & StrConv(CStr(i), VbStrConv.Wide) & DQ
                        Next
                        writer.WriteLine(WK_CSV)
                    End If

                    WK_CSV = ""
                    ' Each field is wrapped in double quotes. niti and nengetu are reformatted as
                    ' yyyy/MM/dd, and TCD and HCD are zero-padded to the widths used in the file
                    ' name. youshiki01 through naiyou15 follow in the same order as the header.
                    WK_CSV = WK_CSV & DQ & Date.Parse(dcmd("niti")).ToString("yyyy/MM/dd") & DQ
                    WK_CSV = WK_CSV & "," & DQ & dcmd("jikan").ToString & DQ
                    WK_CSV = WK_CSV & "," & DQ & Date.Parse(dcmd("nengetu")).ToString("yyyy/MM/dd") & DQ
                    WK_CSV = WK_CSV & "," & DQ & (Integer.Parse(dcmd("TCD"))).ToString("00") & DQ
                    WK_CSV = WK_CSV & "," & DQ & (Integer.Parse(dcmd("HCD"))).ToString("000") & DQ
                    For i As Integer = 1 To 15
                        WK_CSV = WK_CSV & "," & DQ & dcmd("youshiki" & i.ToString("00")) & DQ
                        WK_CSV = WK_CSV & "," & DQ & dcmd("koumoku" & i.ToString("00")) & DQ
                        WK_CSV = WK_CSV & "," & DQ & dcmd("kategori" & i.ToString("00")) & DQ
                        WK_CSV = WK_CSV & "," & DQ & dcmd("naiyou" & i.ToString("00")) & DQ
                    Next
                    writer.WriteLine(WK_CSV)
                Loop
            End If

            'ファイルクローズ
            writer.Close()

            dcmd.Dispose()

            '対象がなかったときは、ファイルを削除
            If pCNT > 0 Then
                TEISEI_OUT = fname
            Else
                File.Delete(pPath & "/" & fname)
                TEISEI_OUT = ""
            End If

        Catch ex As Exception
            ' On failure the reader is released and the error is rethrown with a 訂正報作成 prefix.
            ' Finally closes the writer on every path.
            If dcmd IsNot Nothing Then dcmd.Dispose()
            Throw New Exception("訂正報作成 " & ex.Message, ex)

        Finally
            If writer IsNot Nothing Then writer.Close()
        End Try
    End Function

    '
    ' 訂正報の入力
    '
    Private Function TEISEI_IN(ByVal pFname As String, ByVal db As OdbcDbIf) As String
        Dim WK_SQL As String = ""
        Dim WK_CSV1() As String = Nothing
        Dim wk() As String = Nothing

        ' The function returns String, so these Boolean assignments become the strings "False" and
        ' "True".
        TEISEI_IN = False

        Try
            ' A missing file returns "False" without raising an error.
            If File.Exists(pFname) = False Then
                TEISEI_IN = False
                Exit Try
            End If

            Dim streamReader As New StreamReader(pFname, System.Text.Encoding.GetEncoding(932))   'ファイルを読み込む
            Dim WK_CSV As String = streamReader.ReadToEnd()
            streamReader.Close()                                                '閉じる
            ' Lines are split on CRLF. The loop starts at 1 to skip the header and stops at
            ' UBound-1, dropping the last element. For example, a header, two data lines and a
            ' trailing CRLF give four elements, UBound 3, and i runs from 1 to 2.
            WK_CSV1 = Split(WK_CSV, vbCrLf)

            '
            For i As Integer = 1 To UBound(WK_CSV1) - 1
                ' Quotes are stripped and fields split on commas. The line must have 65 fields:
                ' indices 0 to 4 are fixed, and group j uses 4j+1 through 4j+4, so group 15 uses
                ' 61 to 64.
                wk = WK_CSV1(i).Replace("""", "").Split(New Char() {","c})
                WK_SQL = ""
                WK_SQL = WK_SQL & "UPDATE 訂正報"
                WK_SQL = WK_SQL & " SET "
                WK_SQL = WK_SQL & " niti    = '" & ToSqlText(wk(0)) & "'"
                WK_SQL = WK_SQL & ",jikan   = '" & ToSqlText(wk(1)) & "'"
                WK_SQL = WK_SQL & ",nengetu = '" & ToSqlText(wk(2)) & "'"
                ' ToSqlNumber throws on a non-integer code, which aborts the whole import through
                ' the Catch below.
                WK_SQL = WK_SQL & ",tcd     =  " & ToSqlNumber(wk(3))
                WK_SQL = WK_SQL & ",hcd     =  " & ToSqlNumber(wk(4))
                For j As Integer = 1 To 15
                    WK_SQL = WK_SQL & ",youshiki" & j.ToString("00") & " = '" & ToSqlText(wk(4 * j + 1)) & "'"
                    WK_SQL = WK_SQL & ",koumoku" & j.ToString("00") & " = '" & ToSqlText(wk(4 * j + 2)) & "'"
                    WK_SQL = WK_SQL & ",kategori" & j.ToString("00") & " = '" & ToSqlText(wk(4 * j + 3)) & "'"
                    WK_SQL = WK_SQL & ",naiyou" & j.ToString("00") & " = '" & ToSqlText(wk(4 * j + 4)) & "'"
                Next
                ' A row is identified by tcd, hcd, niti and jikan. nengetu is overwritten, not
                ' matched.
                WK_SQL = WK_SQL & " WHERE tcd   = " & ToSqlNumber(wk(3))
                WK_SQL = WK_SQL & "   AND hcd   = " & ToSqlNumber(wk(4))
                WK_SQL = WK_SQL & "   AND niti  = '" & ToSqlText(wk(0)) & "'"
                WK_SQL = WK_SQL & "   AND jikan = '" & ToSqlText(wk(1)) & "'"

                ' When the update reports zero rows, the same values are inserted instead, so each
                ' line acts as an upsert.
                Dim pCNT As Integer = db.ExecuteSql5(WK_SQL, -1)
                If pCNT = 0 Then
                    WK_SQL = ""
                    WK_SQL = WK_SQL & "INSERT INTO 訂正報"
                    WK_SQL = WK_SQL & "  ("
                    WK_SQL = WK_SQL & " niti"
                    WK_SQL = WK_SQL & ",jikan"
                    WK_SQL = WK_SQL & ",nengetu"
                    WK_SQL = WK_SQL & ",tcd"
                    WK_SQL = WK_SQL & ",hcd"
                    For j As Integer = 1 To 15
                        WK_SQL = WK_SQL & ",youshiki" & j.ToString("00")
                        WK_SQL = WK_SQL & ",koumoku" & j.ToString("00")
                        WK_SQL = WK_SQL & ",kategori" & j.ToString("00")
                        WK_SQL = WK_SQL & ",naiyou" & j.ToString("00")
                    Next
                    WK_SQL = WK_SQL & ") Values  ("
                    WK_SQL = WK_SQL & " '" & ToSqlText(wk(0)) & "'"
                    WK_SQL = WK_SQL & ",'" & ToSqlText(wk(1)) & "'"
                    WK_SQL = WK_SQL & ",'" & ToSqlText(wk(2)) & "'"
                    WK_SQL = WK_SQL & "," & ToSqlNumber(wk(3))          'tcd
                    WK_SQL = WK_SQL & "," & ToSqlNumber(wk(4))          'hcd
                    For j As Integer = 1 To 15
                        WK_SQL = WK_SQL & ",'" & ToSqlText(wk(4 * j + 1)) & "'"  'youshiki
                        WK_SQL = WK_SQL & ",'" & ToSqlText(wk(4 * j + 2)) & "'"  'koumoku
                        WK_SQL = WK_SQL & ",'" & ToSqlText(wk(4 * j + 3)) & "'"  'kategori
                        WK_SQL = WK_SQL & ",'" & ToSqlText(wk(4 * j + 4)) & "'"  'naiyou
                    Next
                    WK_SQL = WK_SQL & ")"
                    pCNT = db.ExecuteSql5(WK_SQL, -1)
                End If
            Next


            streamReader.Close()                                                '閉じる

            TEISEI_IN = True
        Catch ex As Exception
            ' Lines handled before the failing one have already been executed against the
            ' database. The error is rethrown with a 訂正報入力 prefix.
            Throw New Exception("訂正報入力 " & ex.Message, ex)

        Finally
        End Try
    End Function

    ' SQL 文字列リテラル用に引用符をエスケープする
    Private Shared Function ToSqlText(ByVal value As String) As String
        ' Doubles each single quote so the value can sit inside a quoted SQL literal. For example,
        ' a'b becomes a''b.
        Return Replace(value, "'", "''")
    End Function

    ' SQL 数値用に整数として検証する
    Private Shared Function ToSqlNumber(ByVal value As String) As String
        ' Parses as Long and prints it back. " 12" and "012" both become "12", and non-numeric
        ' text throws instead of reaching the SQL.
        Return Long.Parse(value).ToString()
    End Function


    '                /* 関数名 ： SysLock_Get                                       */
    '                /* 機能   ： システムロック情報（ＤＢ）取得                    */
    '                /* 備考   ：                                                   */
    Protected Function SysLock_Get() As Integer
        ' Returns 1 when the range is locked or the check failed, and 0 otherwise. It opens and
        ' closes its own connection.
        Dim db As New OdbcDbIf
        Dim DR As OdbcDataReader = Nothing
        Dim wSQL As String = ""
        Dim pDATE1 As String = ""
        Dim S_DATE As String = ""
        Dim E_DATE As String = ""
        'パラメータの取得
        SysLock_Get = 0

        ' Month text that is not a valid date leaves the bound empty, which later forces a result
        ' of 0.
        If IsDate(開始年月.Text & "/01") Then S_DATE = 開始年月.Text & "/01"
        If IsDate(終了年月.Text & "/01") Then E_DATE = 終了年月.Text & "/01"

        Try
            db.ConnectKyo("klkyo", "kokuho", "<DB_PASSWORD>", -1)
            'レセプトデータのロック状況の確認
            wSQL = ""
            wSQL = wSQL & " select"
            wSQL = wSQL & " ZALVANEX_YM"
            wSQL = wSQL & " from KLSYSLOCK"
            wSQL = wSQL & " where ZALVANEX = 1"
            ' The prefecture comes from the session Param. The insurer is looked up in KLUSER by
            ' guserid.
            wSQL = wSQL & "   and TCD = " & CType(Session("Param"), ClsCommon.Param_Struct).gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            wSQL = wSQL & "   and HCD = (select HCD from KLUSER where ID = '" & ToSqlText(guserid) & "')"
            wSQL = wSQL & ";"
            DR = db.ExecuteSql2(wSQL, -1)

            If DR.HasRows AndAlso DR.Read() Then
                If IsDBNull(DR("ZALVANEX_YM")) = False Then
                    pDATE1 = DR("ZALVANEX_YM") & "/01"
                Else
                    pDATE1 = ""
                End If
                ' If the lock month or either bound is not a valid date, the range is reported as
                ' not locked.
                If (IsDate(pDATE1) = False Or IsDate(S_DATE) = False Or IsDate(E_DATE) = False) Then
                    SysLock_Get = 0 ' 情報がない。マスタ取得未終了
                ElseIf (Date.Parse(pDATE1) >= Date.Parse(S_DATE) Or Date.Parse(pDATE1) >= Date.Parse(E_DATE)) Then
                    SysLock_Get = 1 ' ロック中
                Else
                    SysLock_Get = 0
                End If
            Else
                SysLock_Get = 0 ' 情報がない。
            End If
        Catch ex As Exception
            ' Any error counts as locked. The message is shown through MSG_STR, with MSG_KBN set
            ' to "1".
            SysLock_Get = 1
            MSG_STR.Value = ex.Message
            MSG_KBN.Value = "1"
        Finally
            If DR IsNot Nothing Then DR.Dispose()
            db.Dispose()
            db.Disconnect()
        End Try
    End Function

    Public Function HIdukeWA(ByVal pDate As String, ByVal KAZU As String, ByVal pYM As String) As String
        Dim Wa As String
        Wa = pDate

        Try
            ' An empty input is returned unchanged.
            If pDate = "" Then HIdukeWA = Wa : Exit Try
            ' An 8-character yyyyMMdd string gets slashes inserted so that DateTime.Parse can read
            ' it.
            If Len(pDate) = 8 Then pDate = Mid(pDate, 1, 4) & "/" & Mid(pDate, 5, 2) & "/" & Mid(pDate, 7, 2)

            Dim d As DateTime = DateTime.Parse(pDate)
            ' KAZU is converted implicitly from text to a number. Any other pYM leaves the date
            ' unshifted but still reformatted. AddMonths clamps the day, so adding a month to a
            ' 31st lands on the last day of a shorter month.
            If pYM = "Y" Then d = d.AddYears(KAZU)
            If pYM = "M" Then d = d.AddMonths(KAZU)
            If pYM = "D" Then d = d.AddDays(CInt(KAZU))

            ' ToString uses the current culture's default format, which includes the time.
            Wa = d.ToString

            '--------------------------戻り値(日付和暦)
            HIdukeWA = Wa

        Catch ex As Exception
            Throw New Exception("HizukeWa " & ex.Message, ex)

        Finally
        End Try
    End Function

    ' 経過月数
    Private Function GetElapsedMonths(ByVal baseDay As DateTime, ByVal day As DateTime) As Integer
        ' Counts whole months from baseDay to day, returning 0 when day is earlier.
        If day < baseDay Then Return 0

        ' 平均年数は考慮しない 
        Dim num As Integer = ((day.Year - baseDay.Year) * 12) + _
                         (day.Month - baseDay.Month)
        ' A month counts only once day reaches baseDay's day of month. For example, from the 15th
        ' to the 14th three months later, num is 3, but 14 < 15, so the result is 2.
        If baseDay.Day <= day.Day Then
            Return num
        ElseIf day.Day = DateTime.DaysInMonth( _
                             day.Year, day.Month) AndAlso _
               day.Day <= baseDay.Day Then
            Return num

        Else
            Return num - 1
        End If
    End Function

    ' 経過年数
    Private Function GetElapsedYears( _
                    ByVal baseDay As DateTime, ByVal day As DateTime) As Integer
        ' うるう年を考慮するためメソッドを再利用 (12で割る) 
        Return GetElapsedMonths(baseDay, day) \ 12
    End Function

    Private Sub 開始年月_TextChanged(sender As Object, e As EventArgs) Handles 開始年月.TextChanged
        ' SKIP_FLG makes the end-month handler a no-op while this one runs. Copying the start into
        ' the end yields the single-month range TEISEI_OUT requires.
        If SKIP_FLG = False Then
            SKIP_FLG = True
            終了年月.Text = 開始年月.Text
            HOUKOKU_CHK()
            MES_DSP()
            SKIP_FLG = False
        End If

    End Sub

    Private Sub 終了年月_TextChanged(sender As Object, e As EventArgs) Handles 終了年月.TextChanged
        ' Uses the same guard as the start-month handler, but keeps the range the user typed.
        If SKIP_FLG = False Then
            SKIP_FLG = True
            HOUKOKU_CHK()
            MES_DSP()
            SKIP_FLG = False
        End If
    End Sub

End Class
