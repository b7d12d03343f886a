' Handles the report upload on this page. The file name is checked against a fixed pattern, the
' file is saved under the configured upload folder, and then ClsJan routines are called with the
' year, TCD and HCD values from the ClsCommon.Param_Struct held in Session("Param"). The outcome
' is reported through MSG_STR and MSG_KBN. SysLock_Get reads a lock row from the common database
' and compares its year with gﾈﾝﾄﾞ. HIdukeWA shifts a date string, and the two structures hold
' work buffers and menu parameters.
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Configuration
Imports KLCS_koIF
Imports KLCS_Log

Partial Public Class JFDMENU1
    Inherits System.Web.UI.Page

    '---------------------------------------------------------------------------
    '   宣言
    '---------------------------------------------------------------------------

    Protected Sub 報告ボタン_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 報告ボタン.Click
        ' The checks run in order and stop at the first failure. Each one sets a message with
        ' MSG_KBN "1" and leaves before anything is saved.
        If FileUp市.FileName.Length = 0 Then
            MSG_STR.Value = "報告ファイルを選択して下さい。"
            MSG_KBN.Value = "1"
            Exit Sub
        ElseIf FileUp市.FileName.Length <> 15 Then
            MSG_STR.Value = "正しい入力ファイルを選択して下さい。"
            MSG_KBN.Value = "1"
            Exit Sub
        ElseIf FileUp市.FileName.Substring(FileUp市.FileName.Length - 4, 4).ToLower() <> ".lzh" Then
            '拡張子がlzhでない
            MSG_STR.Value = "正しい報告ファイルを選択して下さい。"
            MSG_KBN.Value = "1"
            Exit Sub
        ElseIf FileUp市.FileName.Substring(0, 2).ToLower() <> "dj" Then
            '先頭の２桁がDJでない
            MSG_STR.Value = "正しい報告ファイルを選択して下さい。"
            MSG_KBN.Value = "1"
            Exit Sub
        ElseIf IsNumeric(FileUp市.FileName.Substring(2, 9)) = False Then
            '続く9桁が数値でない
            MSG_STR.Value = "正しい報告ファイルを選択して下さい。"
            MSG_KBN.Value = "1"
            Exit Sub
        End If

        Dim strFileName As String

        Dim strPath As String = ConfigurationManager.AppSettings("UpPath")

        strFileName = ""
        ' Any exception, from the save or from any ClsJan call, replaces the message with the
        ' failure text and skips the log entry, which comes after the calls.
        Try
            strFileName = "/" & FileUp市.FileName
            FileUp市.PostedFile.SaveAs(strPath & strFileName)

            Dim cf As New ClsJan
            ' The year is formatted as "yyyy/MM/dd" and turned back into a Date with CDate for
            ' each call. The session value is read as ClsCommon.Param_Struct, not as the
            ' Param_Struct declared in this class.
            Dim strNENDO As String = CType(Session("Param"), ClsCommon.Param_Struct).gﾈﾝﾄﾞ.ToString("yyyy/MM/dd")
            Dim iPrefCode As Integer = CType(Session("Param"), ClsCommon.Param_Struct).gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            Dim iFlatCode As Integer = CType(Session("Param"), ClsCommon.Param_Struct).gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            ' When 提出1 is checked, JS画 runs before JSFD1事前, and iFlatCode is passed three times
            ' with two zeros. Otherwise JSFD1 runs, then JTFD1.
            If 提出1.Checked = True Then
                cf.JS画(CDate(strNENDO), iPrefCode, iFlatCode, 0, 0, iFlatCode, iFlatCode)
                cf.JSFD1事前(CDate(strNENDO), iPrefCode, iFlatCode)
            Else
                cf.JSFD1(CDate(strNENDO), iPrefCode, iFlatCode)
                cf.JTFD1(CDate(strNENDO), iPrefCode, iFlatCode)
            End If
            ' This line is reached only when every call above succeeded. Only then is the log
            ' written, 終了's client click script cleared and the success message set.
            cm.Log_Put(userid.Value, strNENDO, strNENDO, HNAME.Text, "実績報告", "都道府県への報告（成功）", "")

            終了.OnClientClick = ""
            MSG_STR.Value = "県への報告を行いました。"
            MSG_KBN.Value = "1"
        Catch ex As Exception
            MSG_STR.Value = "県への報告に失敗しました。"
            MSG_KBN.Value = "1"
            Exit Sub
        End Try
    End Sub

    '---------------------------------------------------------------------------
    '   システムロック状態取得
    '       return  0 : ロックなし
    '               1 : ロック中
    '---------------------------------------------------------------------------
    Protected Function SysLock_Get() As Integer

        ' SysLock_Get returns 1 (locked) when the matching KLSYSLOCK row has a TALBETRA_YM that,
        ' read as 1 January of that value, falls on or after gﾈﾝﾄﾞ. It returns 0 when there is no
        ' row, the value is null or the value is not a date.
        Dim odbSQL As New OdbcDbIf
        Dim odbReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim l_SVﾈﾝﾄﾞ As String = ""

        ' The result starts at 0, so paths that set nothing mean not locked.
        SysLock_Get = 0

        Try
            odbSQL.ConnectKyo("klkyo", "kokuho", "DB_PASSWORD", -1)             '共通ＤＢに接続

            strSQL = ""
            strSQL = strSQL & " select"
            strSQL = strSQL & " TALBETRA_YM"
            strSQL = strSQL & " from KLSYSLOCK"
            strSQL = strSQL & " where TALBETRA = 1"
            strSQL = strSQL & "   and TCD = " & CType(Session("Param"), ClsCommon.Param_Struct).gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
            ' Single quotes in the user ID are doubled for the SQL literal, so O'Neil becomes
            ' 'O''Neil'. TCD is joined in directly from the session integer.
            strSQL = strSQL & "   and HCD = (select HCD from KLUSER where ID = '" & Replace(guserid, "'", "''") & "')"
            strSQL = strSQL & ";"
            odbReader = odbSQL.ExecuteSql2(strSQL, -1)

            ' Only the first returned row is read.
            If odbReader.HasRows = True AndAlso odbReader.Read() Then
                If IsDBNull(odbReader("TALBETRA_YM")) = False Then
                    l_SVﾈﾝﾄﾞ = odbReader("TALBETRA_YM") & "/01/01"
                Else
                    l_SVﾈﾝﾄﾞ = ""
                End If
                ' For example, a value of "2024" becomes "2024/01/01". A null value gives "",
                ' which fails IsDate and returns 0.
                If IsDate(l_SVﾈﾝﾄﾞ) = False Then
                    SysLock_Get = 0
                ElseIf Date.Parse(l_SVﾈﾝﾄﾞ) >= gﾈﾝﾄﾞ Then
                    SysLock_Get = 1
                Else
                    SysLock_Get = 0
                End If
            Else
                SysLock_Get = 0
            End If

        Catch ex As Exception
            ' Any failure returns 1, the same as a lock, and puts the exception text, prefixed
            ' with the function name, into MSG_STR.
            SysLock_Get = 1
            MSG_STR.Value = "SysLock_Get " & ex.Message
            MSG_KBN.Value = "1"
        Finally
            ' This runs on both success and failure. The reader is released first, then the
            ' connection object.
            If odbReader IsNot Nothing Then
                odbReader.Dispose()
            End If

            odbSQL.Dispose()                                                    'インスタンス解放
            odbSQL.Disconnect()                                                 'クローズ

        End Try

    End Function

    ''' <summary>
    ''' An empty pDate is returned as it is. pYM "Y", "M" or "D" adds KAZU years, months or days,
    ''' and any other value leaves the date unchanged but still reformats it.
    ''' </summary>
    Public Function HIdukeWA(ByVal pDate As String, ByVal KAZU As String, ByVal pYM As String) As String
        Dim strDate As String = pDate
        Try
            If pDate = "" Then
                Return strDate
            End If
            ' An 8-character input is read as yyyymmdd. For example, "20240131" becomes
            ' "2024/01/31". With KAZU "1" and pYM "M", AddMonths clamps the result to 2024/02/29.
            If Len(pDate) = 8 Then
                pDate = modString.Mid(pDate, 1, 4) & "/" & modString.Mid(pDate, 5, 2) & "/" & modString.Mid(pDate, 7, 2)
            End If
            Dim dtDate As Date = Date.Parse(pDate)
            If pYM = "Y" Then
                dtDate = dtDate.AddYears(CInt(KAZU))
            End If
            If pYM = "M" Then
                dtDate = dtDate.AddMonths(CInt(KAZU))
            End If
            If pYM = "D" Then
                dtDate = dtDate.AddDays(CInt(KAZU))
            End If
            ' Date.ToString() uses the current culture's general format, including the time part,
            ' so the output layout differs from the input layout.
            strDate = dtDate.ToString()
            Return strDate
        Catch ex As Exception
            ' Parse and CInt errors are rethrown with the prefix "HizukeWa " and the original
            ' exception kept as the inner exception.
            Throw New Exception("HizukeWa " & ex.Message, ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Work buffers are grouped here. Initialize empties the arrays and zeroes the counters, but it
    ''' leaves wPath unchanged.
    ''' </summary>
    Private Structure tag_FD
        Dim gPath As String               '台帳 フルパス
        Dim wPath As String               '作業ファイル フルパス
        Dim gFold As String               ' Perlで使用するCSV出力用フォルダ
        Dim 保険者マスタ(,) As String
        Dim KILLBUF() As String
        Dim JISKEY() As String            ' 保険者
        Dim SHI As Integer               ' 支部
        Dim KUMI As Integer               ' 組合
        Dim IN_CNT As Integer               'データ件数（被保険者)
        Dim JISK04W1(,) As String
        Dim JISK04BW1(,) As String
        Dim JISK042W1(,) As String
        Dim JISK042BW1(,) As String
        Dim JISY01W1(,) As String
        Dim JISY05W1(,) As String
        Dim JISY05W2(,) As String
        Dim JISY05W3(,) As String
        Dim JISY05W4(,) As String
        Dim JISYFDW2(,) As String            ' 示談書データワーク
        Public Sub Initialize()
            gFold = ""
            gPath = ""
            保険者マスタ = Nothing
            KILLBUF = Nothing
            JISKEY = Nothing
            SHI = 0
            KUMI = 0
            IN_CNT = 0
            JISK04W1 = Nothing
            JISK04BW1 = Nothing
            JISK042W1 = Nothing
            JISK042BW1 = Nothing
            JISY01W1 = Nothing
            JISY05W1 = Nothing
            JISY05W2 = Nothing
            JISY05W3 = Nothing
            JISY05W4 = Nothing
            JISYFDW2 = Nothing
        End Sub
    End Structure

    ''---------------------------------------------------------------------------
    ''   メニュー画面から切替があり、反映すべきパラメータ項目
    ''---------------------------------------------------------------------------
    Structure Param_Struct
        Dim p年度 As String               ' 年度
        Dim pTCD As String               ' 都道府県コード
        Dim pTNAME As String               ' 都道府県名
        Dim pHCD As String               ' 広域連合コード
        Dim pHNAME As String               ' 広域連合名


        ''' <summary>
        ''' No defaults are set in this structure, so a new value starts with False flags and
        ''' Nothing strings.
        ''' </summary>
        Dim p圧縮ファイル As Boolean
        Dim pﾈｯﾄﾜｰｸ報告 As Boolean


        Dim p処理1 As String                '-- 見出し用定義(共通部)
        '=========================================================================================================
        '  引き継ぎ項目を定義する
        '=========================================================================================================
        Dim p提出1 As Boolean
        Dim p提出2 As Boolean
        Dim p入出1 As Boolean
        Dim p入出2 As Boolean
        Dim p種別1 As Boolean
        Dim p種別2 As Boolean

        Dim p年度_SV As String
        Dim pTCD_SV As String
        Dim pHCD_SV As String
        Dim pHNM_SV As String

        Dim p運用 As String
        Dim p高率01 As String
        Dim p高率02 As String
        Dim p率使用 As String

        Dim pDWNAME As String
        Dim pDWPATH As String
        '   処理
        Dim p処理 As String
        Dim pYES処理 As String
        Dim pNO処理 As String
        '
        Dim pupPATH As String
        Dim pupNAME As String
        '    ﾈｯﾄﾜｰｸ対応
        Dim pﾈｯﾄ選択 As String
        Dim pNETWORK As String
        Dim pNETREPORT As String
        Dim p出力先1 As Boolean               ' ラジオボタンのON/OFF
        Dim p出力先2 As Boolean
    End Structure

End Class
