' Holds shared helpers used by every page: the structures kept in the session, string and rounding
' helpers, Japanese era conversion, single-value and existence lookups, and log output. Era
' conversion turns any date text into yyyyMMdd with ToYmd, then FindEra looks up the era and its
' year in the GENGO table. Each database helper opens its own OdbcDbIf to the kokuho DSN and
' disposes it in Finally, so calls never share a transaction with their caller. Log_Put2 is the
' exception: it writes through the connection the caller passes in.
Imports System.Data.Odbc
Imports System.IO

''' <summary>
''' 共通クラス：画面・クラスで共通に使う機能と構造体。
''' データベースを使う機能は、呼ぶたびに自分で接続して切断する。
''' 各パートのルート名前空間でコンパイルされる（NORRABEX.ClsCommon, ZALVANEX.ClsCommon, TALBETRA.ClsCommon）。
''' </summary>
Public Class ClsCommon

#Region " 構造体・列挙型 "

    ''' <summary>セッション("Param")に保持する起動パラメタ</summary>
    <Serializable()>
    Public Structure Param_Struct
        ''' <summary>
        ''' Param_Struct is a value type, so reading it from the session gives a copy; a page that
        ''' changes a field must store it back, as HCD選択 and HT022画 do.
        ''' </summary>
        Dim guserid As String           'ユーザーID
        Dim gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer   '都道府県番号
        Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer     '保険者番号
        Dim gﾈﾝｹﾞﾂ As Date              '年月(西暦)
        Dim gﾈﾝﾄﾞ As Date               '年度(西暦)
        Dim gdiv As Integer             '処理ステイタス
        Dim gmenu As String             '戻り先メニュー
        Dim gmenu1 As String
        Dim gmenu2 As String
        Dim gmenu3 As String
        ''' <summary>
        ''' BPRINT copies gikbn1-3 and gskbn1-3 into ClsPrint; BSCK1 uses gskbn1 as the 状況F DIV
        ''' value; HT022画 sets gikbn1 to 2 before the error print.
        ''' </summary>
        Dim gikbn1 As Integer
        Dim gikbn2 As Integer
        Dim gikbn3 As Integer
        Dim gskbn1 As String
        Dim gskbn2 As String
        Dim gskbn3 As String
        Dim gLock As Integer            'データ作成済ロック 0:無 1:有
        Dim gklpara As String           'パラメタ文字列
        Dim gken As String
        Dim ggap As String
        Dim gopt1 As String
        Dim gopt2 As String
        Dim gopt3 As String
        Dim gkis As String
        ''' <summary>
        ''' HT022画 deletes its rows on cancel only when gB22 is 0.
        ''' </summary>
        Dim gB2 As Integer
        Dim gB22 As Integer
        Dim gﾈﾝｹﾞﾂS As Date             '印刷開始年月
        Dim gﾈﾝｹﾞﾂE As Date             '印刷終了年月
    End Structure

    ''' <summary>メニューの状態</summary>
    <Serializable()>
    Public Structure MenuF
        Dim 処理F As Integer
        Dim 県計F As Integer
        Dim 複保F As Integer
        Dim 継続F As String
        Dim 再設F As Integer
        Dim 選択F() As Integer
    End Structure

    ''' <summary>印刷選択（添字 1 から）</summary>
    <Serializable()>
    Public Structure PriSel_Struct
        ''' <summary>
        ''' Index 0 is not read by PrintSel, which uses Sel(1) to Sel(4).
        ''' </summary>
        Dim Sel() As Integer
    End Structure

    ''' <summary>様式７－４１の印刷選択番号</summary>
    Public Enum Li
        様式７ー４１ー２附表 = 118
        様式７ー４１ー２ = 119
        様式７ー４１ー３附表 = 120
        様式７ー４１ー３ = 121
        様式７ー４１ー４附表 = 122
        様式７ー４１ー４ = 123
        様式７ー４１ー５附表 = 124
        様式７ー４１ー５ = 125
        様式７ー４１ー６附表 = 126
    End Enum

    ''' <summary>Round の端数処理区分（0 は銀行型丸め）</summary>
    Public Enum Roundkbn
        四捨五入 = 1
        五捨六入 = 2
    End Enum

    Public Enum ENM_端数処理
        四捨五入 = 1
    End Enum

    ''' <summary>Round の切捨て区分（clsKeisan.enumHasuu.ROUNDDOWN と同じ値）</summary>
    Public Const RoundDown As Integer = 3

#End Region

#Region " 文字列 "

    ''' <summary>SQL の文字列定数に入れる値の ' を '' にする</summary>
    Public Function SanitizeSQL(ByVal s As String) As String
        ' Nothing becomes "", so the result can always be concatenated.
        If s Is Nothing Then Return ""
        Return s.Replace("'", "''")
    End Function

    ''' <summary>Shift_JIS のバイト数で maxLen までに切る（２バイト文字は分けない）</summary>
    Public Function StrCut(ByVal s As String, ByVal maxLen As Integer) As String
        If s Is Nothing Then Return ""
        ' Code page 932 is Shift_JIS, where full-width characters take 2 bytes and ASCII or
        ' half-width katakana take 1.
        Dim sjis As Encoding = Encoding.GetEncoding(932)
        ' A maxLen of zero or less, or a string that already fits, is returned unchanged.
        If maxLen <= 0 OrElse sjis.GetByteCount(s) <= maxLen Then Return s
        Dim cnt As Integer = 0
        Dim i As Integer = 0
        ' The loop adds whole characters until the next one would go over the limit, so a 2-byte
        ' character is never split. For example, "ｱイ" with maxLen 2 gives 1 byte for ｱ, then 3 > 2
        ' stops the loop, giving "ｱ".
        Do While i < s.Length
            Dim w As Integer = sjis.GetByteCount(s.Substring(i, 1))
            If cnt + w > maxLen Then Exit Do
            cnt += w
            i += 1
        Loop
        Return s.Substring(0, i)
    End Function

    ''' <summary>割合区分（負担割合）の表示文字列。事業コードの 5～6 文字目が 16～18 なら「１」、30～34 なら「２」</summary>
    Public Function 割合区分表示(ByVal code As Object) As String
        ' Nothing, DBNull or a code shorter than 6 characters gives an empty display.
        If code Is Nothing OrElse IsDBNull(code) OrElse CStr(code).Length < 6 Then Return ""
        ' Substring(4, 2) takes the 5th and 6th characters: "12341699" gives 16, which maps to
        ' "１". Non-digits make Val return 0, which maps to "".
        Select Case Val(CStr(code).Substring(4, 2))
            Case 16, 17, 18
                Return "１"
            Case 30, 31, 32, 33, 34
                Return "２"
            Case Else
                Return ""
        End Select
    End Function

#End Region

#Region " 数値 "

    ''' <summary>
    ''' 端数処理。mode 0:銀行型丸め(MidpointRounding.ToEven) 1:四捨五入 2:五捨六入 3:切捨て
    ''' </summary>
    Public Function Round(ByVal value As Decimal, ByVal digits As Integer, Optional ByVal mode As Integer = 0) As Decimal
        Select Case mode
            Case Roundkbn.四捨五入
                ' The half goes away from zero: 2.5 gives 3 and -2.5 gives -3.
                Return Math.Round(value, digits, MidpointRounding.AwayFromZero)
            Case Roundkbn.五捨六入, RoundDown
                ' A negative digits value rounds to the left of the point: -1 gives a scale of
                ' 0.1, which rounds to tens.
                Dim scale As Decimal = CDec(10 ^ digits)
                Dim add As Decimal = If(mode = Roundkbn.五捨六入, 0.4D, 0D)
                ' For 五捨六入, adding 0.4 before truncating means only a digit of 6 or more rounds
                ' up: 2.6 becomes 3.0, giving 3, and 2.5 becomes 2.9, giving 2. For -2.6 the sign
                ' makes the add -0.4, giving -3. For RoundDown the add is 0, so -2.7 truncates
                ' toward zero to -2.
                Return Math.Truncate(value * scale + Math.Sign(value) * add) / scale
            Case Else
                ' Mode 0 and any unknown mode use banker's rounding: 2.5 gives 2 and 3.5 gives 4.
                Return Math.Round(value, digits, MidpointRounding.ToEven)
        End Select
    End Function

#End Region

#Region " 和暦 "

    ''' <summary>日付の和暦（"  令和 02" の形）。引数は yyyyMMdd または yyyy/MM/dd の日付文字列</summary>
    Public Function GetWareki(ByVal pDate As String) As String
        Dim ymd As String = ToYmd(pDate)
        If ymd = "" Then Return ""
        Dim era As String = ""
        Dim eraYear As Integer = 0
        If Not FindEra(ymd, era, eraYear) Then Return ""
        ' The era year is padded to two digits after two leading spaces, so era year 2 gives "
        ' <元号> 02".
        Return "  " & era & " " & Format(eraYear, "00")
    End Function

    ''' <summary>年度キーの和暦：その年の年末の元号で数える（2019 年度は令和 01）</summary>
    Public Function GetWarekiR(ByVal pDate As String) As String
        Dim ymd As String = ToYmd(pDate)
        If ymd = "" Then Return ""
        ' Only the year of the input is used; month and day are replaced by the year end.
        Return GetWareki(ymd.Substring(0, 4) & "1231")
    End Function

    ''' <summary>formats(0) に年度の和暦年、formats(1) に n 年後の和暦年を入れる</summary>
    Public Function CreateItemStringWithPeriod(ByVal formats() As String, ByVal yyyymmdd As String, ByVal n As Integer) As String()
        Dim ymd As String = ToYmd(yyyymmdd)
        ' The result has one entry per format. An unreadable date leaves d as "", and {0} is then
        ' filled with "".
        Dim result(formats.Length - 1) As String
        For i As Integer = 0 To formats.Length - 1
            Dim d As String = ""
            ' Index 0 keeps the date's year Y and every later index gets Y + n, with month and day
            ' unchanged.
            If ymd <> "" Then d = (CInt(ymd.Substring(0, 4)) + If(i = 0, 0, n)).ToString("0000") & ymd.Substring(4)
            result(i) = CreateItemStringWithYear(formats(i), d)
        Next
        Return result
    End Function

    ''' <summary>fmt の {0} に和暦の元号と年（"令和2"）を入れる</summary>
    Public Function CreateItemStringWithYear(ByVal fmt As String, ByVal yyyymmdd As String) As String
        Dim ymd As String = ToYmd(yyyymmdd)
        Dim era As String = ""
        Dim eraYear As Integer = 0
        ' An unreadable date, or a date with no GENGO row, still formats, with "" in place of the
        ' era.
        If ymd = "" OrElse Not FindEra(ymd, era, eraYear) Then Return String.Format(fmt, "")
        ' Unlike GetWareki, the year here is not padded and there is no space between era and
        ' year.
        Return String.Format(fmt, era & eraYear.ToString)
    End Function

    ''' <summary>日付・日付文字列を yyyyMMdd にする。読めなければ ""</summary>
    Private Function ToYmd(ByVal pDate As Object) As String
        If pDate Is Nothing OrElse IsDBNull(pDate) Then Return ""
        Dim s As String = CStr(pDate).Trim
        ' Any 8-digit number is taken as yyyyMMdd without checking that it is a real date.
        If s.Length = 8 AndAlso IsNumeric(s) Then Return s
        Dim d As Date
        ' Other text, such as yyyy/MM/dd, is parsed with the current culture and rewritten as
        ' yyyyMMdd.
        If Date.TryParse(s, d) Then Return d.ToString("yyyyMMdd")
        Return ""
    End Function

    ''' <summary>GENGO 表から yyyyMMdd の元号と年を引く</summary>
    Private Function FindEra(ByVal ymd As String, ByRef era As String, ByRef eraYear As Integer) As Boolean
        Dim db As New OdbcDbIf
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' yyyyMMdd is compared with SDATE and EDATE, so only the eras whose range holds the
            ' date are returned, the latest start first.
            Dim dt As DataTable = db.ExecuteParam("SELECT GENGO, SDATE FROM GENGO WHERE SDATE <= ? AND EDATE >= ? ORDER BY SDATE DESC", ymd, ymd)
            If dt.Rows.Count = 0 Then Return False
            era = CStr(dt.Rows(0)("GENGO")).Trim
            ' The start year counts as year 1: for an era starting in year Y, a date in year Y + 1
            ' gives 2.
            eraYear = CInt(ymd.Substring(0, 4)) - CInt(CStr(dt.Rows(0)("SDATE")).Substring(0, 4)) + 1
            Return True
        Finally
            db.Dispose()
        End Try
    End Function

#End Region

#Region " テーブル参照 "

    ''' <summary>SELECT pItem FROM pTable [WHERE pCond] の先頭行の値。行がなければ数値項目 "0"、文字項目 ""</summary>
    Public Function Refer(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As String
        Dim numeric As Boolean = False
        Dim item As String = pItem
        ' An item containing + - * or / is taken as an expression: it is aliased as item and its
        ' empty result is "0".
        Dim isExpr As Boolean = pItem.IndexOfAny("+-*/".ToCharArray) >= 0
        If isExpr Then
            numeric = True
            item = pItem & " as item"
        End If
        Dim db As New OdbcDbIf
        Try
            db.Connect(If(pDsn = "", "kokuho", pDsn), "kokuho", "kokuho", -1)
            Dim dt As DataTable = db.ExecuteSql(SelectSql(pTable, item, pCond), -1)
            If Not isExpr Then
                Dim col As DataColumn = dt.Columns(0)
                ' For a plain column, the empty result depends on its type. A text, date or time
                ' column gives "", and any other type gives "0".
                numeric = Not (col.DataType Is GetType(String) OrElse col.DataType Is GetType(Date) OrElse
                               col.DataType Is GetType(DateTime) OrElse col.DataType Is GetType(TimeSpan))
            End If
            If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then
                Return If(numeric, "0", "")
            End If
            Dim v As Object = dt.Rows(0)(0)
            ' Date values come back as yyyy/MM/dd and everything else through CStr.
            If TypeOf v Is Date Then Return CDate(v).ToString("yyyy/MM/dd")
            Return CStr(v)
        Catch ex As Exception
            ' Failures are rethrown with the method name in front and the original exception as
            ' the inner one.
            Throw New Exception("Refer " & ex.Message, ex)
        Finally
            db.Dispose()
        End Try
    End Function

    ''' <summary>SELECT pItem FROM pTable [WHERE pCond] の先頭行の値（Decimal）。行がなければ 0</summary>
    Public Function Refer2(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As Decimal
        Dim item As String = pItem
        If pItem.IndexOfAny("+-*/".ToCharArray) >= 0 Then item = pItem & " as item"
        Dim db As New OdbcDbIf
        Try
            db.Connect(If(pDsn = "", "kokuho", pDsn), "kokuho", "kokuho", -1)
            Dim dt As DataTable = db.ExecuteSql(SelectSql(pTable, item, pCond), -1)
            ' A missing row or a NULL gives 0, and a value CDec cannot convert throws, which is
            ' then wrapped below.
            If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) Then Return 0
            Return CDec(dt.Rows(0)(0))
        Catch ex As Exception
            Throw New Exception("Refer2 " & ex.Message, ex)
        Finally
            db.Dispose()
        End Try
    End Function

    Private Function SelectSql(ByVal pTable As String, ByVal pItem As String, ByVal pCond As String) As String
        ' The table, item and condition are joined as given; pCond must be written without the
        ' Where keyword.
        Dim sql As String = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then sql &= " Where " & pCond
        Return sql & ";"
    End Function

    ''' <summary>pItem = pData の行があるか。pKbn 1:あれば True 0:なければ True</summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As String, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        ' All three overloads share ExistRow. pData is bound as a parameter, while table, item and
        ' condition are joined into the SQL text.
        Return ExistRow(pKbn, pData, pTable, pItem, pCond)
    End Function

    Public Function Exist(ByVal pKbn As Integer, ByVal pData As Long, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Return ExistRow(pKbn, pData, pTable, pItem, pCond)
    End Function

    Public Function Exist(ByVal pKbn As Integer, ByVal pData As Decimal, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Return ExistRow(pKbn, pData, pTable, pItem, pCond)
    End Function

    Private Function ExistRow(ByVal pKbn As Integer, ByVal pData As Object, ByVal pTable As String, ByVal pItem As String, ByVal pCond As String) As Boolean
        Dim sql As String = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = ?"
        If pCond <> "" Then sql &= " AND " & pCond
        Dim db As New OdbcDbIf
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            Dim found As Boolean = db.ExecuteParam(sql, pData).Rows.Count > 0
            ' pKbn 1 returns whether a row exists, and any other value returns the opposite; for
            ' example, pKbn 0 with no row gives True.
            Return If(pKbn = 1, found, Not found)
        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        Finally
            db.Dispose()
        End Try
    End Function

    ''' <summary>集計先テーブルにキー行(NENDO, TUKI, TCD, HCD, DIV)がなければ追加する</summary>
    Public Sub Data_Insert(ByVal pTable As String, ByVal pNendo As Object, ByVal pTuki As Object, ByVal pTcd As Object, ByVal pHcd As Object, ByVal pDiv As Object)
        Dim db As New OdbcDbIf
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' NENDO and TUKI are bound as yyyy/MM/dd text and the other keys as Integer; a value
            ' that will not convert throws and is wrapped.
            Dim key() As Object = {CDate(pNendo).ToString("yyyy/MM/dd"), CDate(pTuki).ToString("yyyy/MM/dd"), CInt(pTcd), CInt(pHcd), CInt(pDiv)}
            ' The insert runs only when the SELECT finds no row, so a second call with the same
            ' key adds nothing.
            If db.ExecuteParam("SELECT 1 FROM " & pTable & " WHERE NENDO = ? AND TUKI = ? AND TCD = ? AND HCD = ? AND DIV = ?", key).Rows.Count = 0 Then
                db.ExecuteParam("INSERT INTO " & pTable & " (NENDO, TUKI, TCD, HCD, DIV) VALUES (?, ?, ?, ?, ?)", key)
            End If
        Catch ex As Exception
            Throw New Exception("Data_Insert " & ex.Message, ex)
        Finally
            db.Dispose()
        End Try
    End Sub

    ''' <summary>アップロードフォルダ(UpPath)のファイル一覧を UPLOAD一覧 に入れ直す</summary>
    Public Function FILE_LIST() As Boolean
        Dim db As New OdbcDbIf
        Try
            ' When UpPath is missing, Directory.Exists gets Nothing and returns False, so the
            ' table is only emptied.
            Dim path As String = ConfigurationManager.AppSettings("UpPath")
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The delete and the inserts share one transaction, so a failure rolls back and the
            ' previous list stays.
            db.BeginTransaction()
            db.ExecuteSql("DELETE FROM UPLOAD一覧;", -1)
            If Directory.Exists(path) Then
                For Each f As String In Directory.GetFiles(path)
                    db.ExecuteParam("INSERT INTO UPLOAD一覧 (FILENAME, TUKI) VALUES (?, ?)",
                                    System.IO.Path.GetFileName(f), File.GetLastWriteTime(f).ToString("yyyy/MM/dd HH:mm:ss"))
                Next
            End If
            db.CommitTransaction()
            Return True
        Catch ex As Exception
            ' Unlike the other helpers, this one logs the error and returns False instead of
            ' throwing.
            db.RollbackTransaction()
            LogWrite("FILE_LIST " & ex.Message)
            Return False
        Finally
            db.Dispose()
        End Try
    End Function

#End Region

#Region " ログ "

    ''' <summary>log情報 に操作の記録を入れる</summary>
    Public Sub Log_Put(ByVal pId As String, ByVal pNendo As String, ByVal pTuki As String, ByVal pHnm As String, ByVal pGyomu As String, ByVal pExp As String, Optional ByVal pDel As String = "")
        Dim db As New OdbcDbIf
        Try
            db.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Log_Put opens its own connection and reuses the insert in Log_Put2.
            Log_Put2(db, pId, pNendo, pTuki, pHnm, pGyomu, pExp, pDel)
        Finally
            db.Dispose()
        End Try
    End Sub

    ''' <summary>Log_Put を呼び出し元の接続（OdbcDbIf / OdbcDbIf2）で行う</summary>
    Public Sub Log_Put2(ByVal pDb As Object, ByVal pId As String, ByVal pNendo As String, ByVal pTuki As String, ByVal pHnm As String, ByVal pGyomu As String, ByVal pExp As String, Optional ByVal pDel As String = "")
        ' Nothing arguments are stored as "", and the date and time are taken from Now at the
        ' moment of the call.
        CType(pDb, OdbcDbIf2).ExecuteParam("INSERT INTO log情報 (id, nendo, tuki, hnm, 業務, 動作内容, 日付, 時間, 削除flg) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)",
                                            If(pId, ""), If(pNendo, ""), If(pTuki, ""), If(pHnm, ""), If(pGyomu, ""), If(pExp, ""),
                                            Now.ToString("yyyy/MM/dd"), Now.ToString("HH:mm:ss"), If(pDel, ""))
    End Sub

    ''' <summary>エラーログの書式 {0}IP {1}ブラウザ {2}ユーザー {3}画面 {4}処理 {5}発生元 {6}内容</summary>
    Public ReadOnly Property ErrorLogMessageFormat As String
        Get
            Return "USERIP={0} BROWSER={1} USER={2} {3}_{4}  {5}: {6}"
        End Get
    End Property

    ''' <summary>アプリケーションログ（WorkPath\log\yyyyMMdd.log）に１行追記する</summary>
    Public Sub LogWrite(ByVal msg As String)
        Try
            Dim dir As String = ConfigurationManager.AppSettings("WorkPath")
            ' Without a WorkPath setting, the log goes under the system temp folder.
            If String.IsNullOrEmpty(dir) Then dir = System.IO.Path.GetTempPath()
            dir = System.IO.Path.Combine(dir, "log")
            Directory.CreateDirectory(dir)
            ' The lock on the type keeps threads of this process from interleaving lines in the
            ' same daily file.
            SyncLock GetType(ClsCommon)
                File.AppendAllText(System.IO.Path.Combine(dir, Now.ToString("yyyyMMdd") & ".log"),
                                   Now.ToString("yyyy/MM/dd HH:mm:ss ") & msg & Environment.NewLine)
            End SyncLock
        Catch
            ' ログが書けなくても処理は続ける
        End Try
    End Sub

#End Region

End Class
