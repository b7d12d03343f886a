' Connects to a database through dbj and provides the lookups used by the checks: date shifting,
' Gregorian-to-era conversion via the GENGO table, single-value reads, existence tests, loading
' the insurer master into an array, and writing check results to GNERR. Open must run first,
' because it creates dbj and connects it, and every query helper goes through dbj. Close
' disconnects it. GERRW削 empties GNERR and GETUERRW before a run, and GNERR作 later copies the
' filled GETUERRW into GNERR. Because dbj is typed Object, its calls are late-bound, which Option
' Strict Off permits.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsCheck
    '---------------------------------------------------------------------------------------------------------
    ' プロパティー
    '---------------------------------------------------------------------------------------------------------
    Public dbj As Object
    '---------------------------------------------------------------------------------------------------------
    Public gBack As Boolean = False
    ''' <summary>
    ''' GERRW削 resets this to -1.
    ''' </summary>
    Public OUTCNT As Integer = 0

    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer = 0
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer = 0
    Public gﾈﾝﾄﾞ As Date = Nothing
    Public gﾈﾝｹﾞﾂ As Date = Nothing
    Public gdiv As Integer = 0
    Private gchkkey As String = ""
    '---------------------------------------------------------------------------------------------------------
    Private ConFlg As Boolean = False
    Private errmast As New DataTable("errmast")
    Private INIT_FLG As Boolean = False
    '---------------------------------------------------------------------------------------------------------
    Public GETUERRW(,) As String = Nothing '-- 最下層のカッコは「変更後」の配列数 --
    ''' <summary>
    ''' Indexed as (field, HCD) after 保険者マスタ_READ sizes it to 21 by 1001, so the insurer code itself
    ''' is the row index.
    ''' </summary>
    Public 保険者マスタ(,) As String = Nothing
    Public JISCNT As Integer = 0

    '＜ ジャーナル用変数 ＞
    Private FDWFLD(20, 5) As Object


    '****************************************
    '　文字返還関数（日付型→和暦）
    '****************************************
    Public Function HIdukeWA(ByVal pDate As String, ByVal KAZU As String, ByVal pYM As String) As String

        '***** 初期処理 *****
        HIdukeWA = pDate

        ' An empty pDate is returned unchanged. Any other input ends up as yyyy/MM/dd text, even
        ' when no unit is added.
        Try
            '***** ﾌﾞﾗﾝｸは処理しない *****
            If pDate = "" Then Exit Function

            '***** ８桁の場合/に変換する *****
            If Len(pDate) = 8 Then
                ' Eight-character yyyyMMdd text gets slashes inserted so that Date.Parse can read
                ' it. Input of any other length goes to Date.Parse as it is.
                pDate = Mid(pDate, 1, 4) & "/" & Mid(pDate, 5, 2) & "/" & Mid(pDate, 7, 2)
            End If

            '***** 月、年を加算する *****
            Dim wDate As Date = Date.Parse(pDate)
            ' pYM chooses the unit, and KAZU may be negative to go backwards. Any other pYM leaves
            ' the date unshifted. Non-numeric KAZU makes CInt throw, and that error is wrapped
            ' below.
            If pYM = "Y" Then wDate = wDate.AddYears(CInt(KAZU))
            If pYM = "M" Then wDate = wDate.AddMonths(CInt(KAZU))
            If pYM = "D" Then wDate = wDate.AddDays(CInt(KAZU))

            HIdukeWA = wDate.ToString("yyyy/MM/dd")

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("HizukeWa " & ex.Message, ex)
        Finally

        End Try

    End Function


    '****************************************
    '　文字返還関数（YYYYMM→和暦）
    '****************************************
    Public Function GetWareki(pDate As String) As String
        Dim Wareki As String = ""
        Dim Gengo As String = ""
        Dim Sdate As String
        Dim wdate As String

        ' The date is rewritten as eight-digit yyyyMMdd text, so it can be bounded by the SDATE
        ' and EDATE columns in the query text.
        wdate = Date.Parse(pDate).ToString("yyyyMMdd")

        Dim dbRecord As OdbcDataReader = Nothing
        Dim msql As String = ""

        msql = "Select * FROM GENGO Where SDATE <= '" & wdate & "' AND EDATE >= '" & wdate & "';"

        Try
            dbRecord = dbj.ExecuteSql2(msql)
            If dbRecord.HasRows Then
                dbRecord.Read()
                Gengo = dbRecord("GENGO")
                Sdate = dbRecord("SDATE")
                Sdate = Sdate.Substring(0, 4)
                ' Era year = input year − era start year + 1, padded to two digits. For example,
                ' an era starting in 1989 and an input year of 1995 give 1995 − 1989 + 1 = 7,
                ' written as "07". The year comes from the first four characters of pDate, so
                ' pDate must start with a four-digit year.
                Sdate = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(Sdate) + 1).ToString("00")
                ' Two leading spaces, the era name, a space and the two-digit year. If no GENGO
                ' row covers the date, the result stays "".
                Wareki = "  " & Gengo & " " & Sdate
            End If
            dbRecord.Dispose()
        Catch ex As Exception
            Throw New Exception("GetWareki " & ex.Message, ex)
        Finally
            If dbRecord IsNot Nothing Then dbRecord.Dispose()
        End Try

        Return Wareki
    End Function

    '****************************************
    '　文字返還関数（YYYYMM→和暦）
    '****************************************
    Public Function GetWarekiYM(pDate As String) As String
        Dim Wareki As String = ""
        Dim Gengo As String = ""
        Dim Sdate As String
        Dim wdate As String

        wdate = Date.Parse(pDate).ToString("yyyyMMdd")

        Dim dbRecord As OdbcDataReader = Nothing
        Dim msql As String = ""

        msql = "Select * FROM GENGO Where SDATE <= '" & wdate & "' AND EDATE >= '" & wdate & "';"

        Try
            dbRecord = dbj.ExecuteSql2(msql)
            If dbRecord.HasRows Then
                dbRecord.Read()
                Gengo = dbRecord("GENGO")
                Sdate = dbRecord("SDATE")
                Sdate = Sdate.Substring(0, 4)
                ' Computed the same way as in GetWareki: the first four characters of pDate minus
                ' the era's start year, plus one.
                Sdate = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(Sdate) + 1).ToString("00")
                ' The month is taken straight from characters 6 and 7 of pDate. This assumes a
                ' form like yyyy/MM with one separator at index 4.
                Wareki = "  " & Gengo & " " & Sdate & pDate.Substring(5, 2)
            End If
        Catch ex As Exception
            Throw New Exception("GetWarekiYM " & ex.Message, ex)
        Finally
            If dbRecord IsNot Nothing Then dbRecord.Dispose()
        End Try

        Return Wareki
    End Function
    '****************************************
    '　文字返還関数（YYYYMMDD→和暦）
    '****************************************
    Public Function GetWareki2(pDate As String, FMT As String) As String
        Dim Wareki As String = ""
        Dim Gengo As String = ""
        Dim Sdate As String
        Dim wdate As String = ""
        Dim wFORM As String = ""
        Dim dbRecord As OdbcDataReader = Nothing
        Dim msql As String = ""
        wdate = Date.Parse(pDate).ToString("yyyyMMdd")
        ' Upper-casing the format means lower-case mm or dd in FMT are also replaced below.
        wFORM = FMT.ToUpper

        msql = "Select * FROM GENGO Where SDATE <= '" & wdate & "' AND EDATE >= '" & wdate & "';"

        Try
            dbRecord = dbj.ExecuteSql2(msql)
            If dbRecord.HasRows Then
                dbRecord.Read()
                Gengo = dbRecord("GENGO")
                Sdate = dbRecord("SDATE")
                Sdate = Sdate.Substring(0, 4)
                ' The integer difference is stored back into a String by implicit conversion. Val
                ' then turns it back into a number for "00" padding.
                Sdate = Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(Sdate) + 1
                Wareki = wFORM
                Wareki = Wareki.Replace("gg", Gengo)
                Wareki = Wareki.Replace("JJ", Val(Sdate).ToString("00"))
                ' Month and day come from the parsed date, not the raw text. Only the year depends
                ' on pDate's first four characters.
                Wareki = Wareki.Replace("MM", wdate.Substring(4, 2))
                Wareki = Wareki.Replace("DD", wdate.Substring(6, 2))

            End If
        Catch ex As Exception
            Throw New Exception("GetWarekiYM " & ex.Message, ex)
        Finally
            If dbRecord IsNot Nothing Then dbRecord.Dispose()
        End Try

        Return Wareki
    End Function
    ''' <summary>
    ''' Returns the named array itself, not a copy, because arrays are reference types. Any other
    ''' name yields a new plain Object.
    ''' </summary>
    Private Function OBJ_SET(CNAME As String) As Object
        Dim WK As New Object
        Select Case CNAME
            Case "GETUERRW"
                WK = GETUERRW
            Case "保険者マスタ"
                WK = 保険者マスタ
        End Select
        OBJ_SET = WK
    End Function
    '****************************************
    '　レコード選択関数
    '****************************************
    Public Function Refer(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As String
        Dim bCalc As Boolean = False
        Dim dbRecord As OdbcDataReader = Nothing
        Dim msql As String = ""
        Dim dt As DataTable = New DataTable
        Dim i As Integer

        Dim sType As String
        Dim bNum As Boolean = False

        Refer = ""

        '演算タイプか判定
        If (pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("* ") >= 0 Or pItem.IndexOf("/ ") >= 0) Then
            ' A pItem containing +, -, "* " or "/ " is treated as an expression. It is aliased as
            ' item and always read as numeric. A bare * with no following space does not count.
            bCalc = True
            bNum = True
            pItem += " As item"
        End If

        'SQL発行
        msql = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then msql += " Where " & pCond
        msql += ";"
        Try
            '演算しない場合テーブル定義から文字かを判定
            If bCalc = False Then
                ' For a plain column, TYPE_NAME decides the NULL/no-row default: types containing
                ' char, date or time are text, and all others are numeric. If no schema row
                ' matches pItem in lower case, bNum stays False and "" is the default.
                dt = dbj.GetSchema(pTable.ToLower)
                For i = 0 To dt.Rows.Count - 1
                    If dt.Rows(i)("COLUMN_NAME").ToString = pItem.ToLower Then
                        sType = dt.Rows(i)("TYPE_NAME")
                        If sType.IndexOf("varchar", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Or sType.IndexOf("char", StringComparison.OrdinalIgnoreCase) >= 0 _
                           Or sType.IndexOf("Date", StringComparison.OrdinalIgnoreCase) >= 0 _
                           Or sType.IndexOf("time", StringComparison.OrdinalIgnoreCase) >= 0 _
                           Or sType.IndexOf("timestamp", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Then
                            bNum = False
                        Else
                            bNum = True
                        End If
                        Exit For
                    End If
                Next i
            End If

            ' Only the first returned row is read, even if pCond matches several.
            dbRecord = dbj.ExecuteSql2(msql)
            If dbRecord.HasRows Then
                dbRecord.Read()
                If bCalc Then
                    Refer = GetValue(dbRecord, "item", bNum)
                Else
                    Refer = GetValue(dbRecord, pItem, bNum)
                End If
            Else
                ' No rows gives the same "0" or "" that GetValue gives for NULL, so callers cannot
                ' tell a missing row from a NULL value.
                If bNum Then
                    Refer = "0"
                Else
                    Refer = ""
                End If
            End If
            dbRecord.Dispose()

        Catch ex As Exception
            Throw New Exception("Refer", ex)
        Finally
            If dbRecord IsNot Nothing Then dbRecord.Dispose()
        End Try
    End Function
    '****************************************
    Public Function Refer2(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Decimal
        Dim dbRecord As OdbcDataReader = Nothing
        Dim msql As String = ""
        Dim adp As OdbcDataAdapter
        Dim dt As DataTable = New DataTable
        Dim i As Integer

        Refer2 = Nothing

        '***** 演算タイプか判定 *****
        If (pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("* ") >= 0 Or pItem.IndexOf("/ ") >= 0) Then
            ' The alias makes no difference here, because the value is read by ordinal 0 below.
            pItem += " As item"
        End If

        'SQL発行
        msql = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then msql += " Where " & pCond
        msql += ";"
        Try
            dbRecord = dbj.ExecuteSql2(msql)
            If dbRecord.HasRows Then
                dbRecord.Read()
                ' A missing row or a NULL leaves Refer2 as Nothing, which for Decimal is 0.
                ' Otherwise the value is converted implicitly to Decimal, and non-numeric text
                ' throws and is wrapped.
                If Not dbRecord.IsDBNull(0) Then Refer2 = dbRecord(0)
            End If
            dbRecord.Dispose()

        Catch ex As Exception
            Throw New Exception("Refer2 " & ex.Message, ex)
        Finally
            If dbRecord IsNot Nothing Then dbRecord.Dispose()
        End Try
    End Function
    '****************************************
    '　リーダーから文字を取得する関数
    '****************************************
    Public Function GetValue(myReader As OdbcDataReader, strName As String, pNum As Boolean) As String
        Dim Value As String = ""
        Dim Index As Integer = 0
        ' レコードにデータは存在しているか
        Index = myReader.GetOrdinal(strName)    'インデックス取得

        ' GetOrdinal throws when strName is not a column of the result. A non-NULL value is
        ' rendered with ToString, so numbers and dates follow the current culture's formatting.
        If (myReader.IsDBNull(Index)) Then
            '未入力の場合(NULL)、0を返す
            If pNum Then
                Value = "0"
            Else
                Value = ""
            End If
        Else
            Value = myReader.GetValue(Index).ToString()
        End If

        Return Value
    End Function
    '****************************************
    '　カンマカット関数
    '****************************************
    Private Function CNM_CUT(ByVal inSTR As String) As String
        ' bytes ends as the character count to keep. An empty input skips the loop and returns "".
        Dim i As Integer = 0
        Dim bytes As Integer = inSTR.Length
        Dim Sstr As String
        ' Scans from the end while characters are commas. For example, "a,b,,," stops at 'b'
        ' (position 3) and returns "a,b". An all-comma string keeps its first character, because
        ' bytes stops at 1.
        For i = inSTR.Length To 1 Step -1
            bytes = i
            Sstr = Mid(inSTR, i, 1)
            If Sstr = "," Then
            Else
                Exit For
            End If
        Next i
        Return Mid(inSTR, 1, bytes)

    End Function

    '****************************************
    '　データ存在チェック関数
    '****************************************
    Public Function Exist(ByVal pKbn As Int32, ByVal pData As String, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean

        Dim dbRecord As OdbcDataReader = Nothing
        Dim msql As String = ""

        Exist = False

        'SQL発行
        msql = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & "= '" & If(pData, "").Replace("'", "''") & "'"
        ' pCond is joined with AND, so it narrows the match on pItem. In this overload, pData
        ' Nothing is treated as "", and its single quotes are doubled.
        If pCond <> "" Then msql += " AND " & pCond
        msql += ";"
        Try
            dbRecord = dbj.ExecuteSql2(msql)
            ' pKbn = 1 returns True when a matching row exists. Any other pKbn reverses this and
            ' returns True only when no row matches.
            If dbRecord.HasRows Then
                dbRecord.Read()
                If pKbn = 1 Then
                    Exist = True
                Else
                    Exist = False
                End If
            Else
                If pKbn = 1 Then
                    Exist = False
                Else
                    Exist = True
                End If
            End If
        Catch ex As Exception
            Throw New Exception("Exist1 " & ex.Message, ex)
        Finally
            If dbRecord IsNot Nothing Then dbRecord.Dispose()
        End Try
    End Function
    '****************************************
    Public Function Exist(ByVal pKbn As Int32, ByVal pData As Int64, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Dim dbRecord As OdbcDataReader = Nothing
        Dim msql As String = ""

        Exist = False

        'SQL発行
        msql = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & "= " & pData
        ' pData is written unquoted as a number, so pItem must be a numeric column. Otherwise this
        ' works exactly like the string overload, including the pKbn reversal.
        If pCond <> "" Then msql += " AND " & pCond
        msql += ";"
        Try
            dbRecord = dbj.ExecuteSql2(msql)
            If dbRecord.HasRows Then
                dbRecord.Read()
                If pKbn = 1 Then
                    Exist = True
                Else
                    Exist = False
                End If
            Else
                If pKbn = 1 Then
                    Exist = False
                Else
                    Exist = True
                End If
            End If
        Catch ex As Exception
            Throw New Exception("Exist2 " & ex.Message, ex)
        Finally
            If dbRecord IsNot Nothing Then dbRecord.Dispose()
        End Try
    End Function
    '****************************************
    Public Function Exist(ByVal pKbn As Int32, ByVal pData As Decimal, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Dim dbRecord As OdbcDataReader = Nothing
        Dim msql As String = ""

        Exist = False

        'SQL発行
        msql = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & "= " & pData
        If pCond <> "" Then msql += " AND " & pCond
        msql += ";"
        Try
            dbRecord = dbj.ExecuteSql2(msql)
            If dbRecord.HasRows Then
                dbRecord.Read()
                If pKbn = 1 Then
                    Exist = True
                Else
                    Exist = False
                End If
            Else
                If pKbn = 1 Then
                    Exist = False
                Else
                    Exist = True
                End If
            End If
        Catch ex As Exception
            Throw New Exception("Exist3 " & ex.Message, ex)
        Finally
            If dbRecord IsNot Nothing Then dbRecord.Dispose()
        End Try
    End Function

    Function 選択解除() As Boolean
        Dim msql As String = ""

        選択解除 = False
        ' Clears SEL on every row of the insurer master. The result is True only when
        ' dbj.ExecuteSql5 reports more than zero, so an empty table returns False.
        Try
            msql = ""
            msql += "UPDATE 保険者マスタ"
            msql += " SET SEL = 0"
            '日書のクリア
            If dbj.ExecuteSql5(msql) > 0 Then
                選択解除 = True
            End If


        Catch ex As Exception
            Throw New Exception("選択解除エラー " & ex.Message, ex)
        Finally
        End Try
    End Function
    Public Function 保険者マスタ_READ() As Boolean
        ' ReDim drops any previously loaded contents before reading again.
        ReDim 保険者マスタ(20, 1000)

        Dim msql As String = ""
        Dim dbRecord As OdbcDataReader = Nothing
        Dim wHCD As Integer = 0

        保険者マスタ_READ = False

        Try
            'SQL発行
            msql = "SELECT * FROM 保険者マスタ"
            dbRecord = dbj.ExecuteSql2(msql)
            If dbRecord.HasRows Then
                Do Until dbRecord.Read() = False
                    ' HCD is used directly as the array row. A code outside 0 to 1000 raises an
                    ' index error, which is wrapped below. If HCD values repeat, the last row read
                    ' wins.
                    wHCD = dbRecord("HCD")
                    保険者マスタ(0, wHCD) = Decimal.Parse(dbRecord("TCD")).ToString("00")
                    保険者マスタ(1, wHCD) = Decimal.Parse(dbRecord("HCD")).ToString("000")
                    保険者マスタ(2, wHCD) = 0
                    保険者マスタ(3, wHCD) = 0
                    保険者マスタ(4, wHCD) = dbRecord("DIV")
                    保険者マスタ(5, wHCD) = 0
                    保険者マスタ(6, wHCD) = dbRecord("TNM")
                    保険者マスタ(7, wHCD) = dbRecord("HNM")
                    保険者マスタ(8, wHCD) = ""
                    保険者マスタ(9, wHCD) = ""
                    保険者マスタ(10, wHCD) = ""
                    保険者マスタ(11, wHCD) = dbRecord("SEL")
                    保険者マスタ(12, wHCD) = 0
                    保険者マスタ(13, wHCD) = 0
                    保険者マスタ(14, wHCD) = 0
                    ' OLDHCD and NEWHCD are stored only when not NULL. Otherwise slots 15 and 16
                    ' stay Nothing. TCD and HCD above are zero-padded, so 7 becomes "07" and
                    ' "007".
                    If IsDBNull(dbRecord("OLDHCD")) = False Then
                        保険者マスタ(15, wHCD) = dbRecord("OLDHCD")   '退避保険者
                    End If
                    If IsDBNull(dbRecord("NEWHCD")) = False Then
                        保険者マスタ(16, wHCD) = dbRecord("NEWHCD")   '合併保険者
                    End If
                Loop
            End If
            保険者マスタ_READ = True
        Catch ex As Exception
            Throw New Exception("保険者マスタ取得エラー " & ex.Message, ex)
        Finally
            If dbRecord IsNot Nothing Then dbRecord.Dispose()
        End Try
    End Function
    Public Function ERRCD削() As Boolean
        ' Always returns True and does nothing else.
        ERRCD削 = True
    End Function

    Public Function Open() As Boolean
        ' gBack decides which connection type dbj becomes. Close checks the same flag, so it
        ' should not change between Open and Close.
        If gBack Then
            dbj = New OdbcDbIf2
        Else
            dbj = New OdbcDbIf
        End If

        Dim bRet As Boolean = False
        Try
            ' Returns True on success. A connect failure is rethrown rather than returned as
            ' False.
            dbj.Connect()
            ConFlg = True
            bRet = True
        Catch ex As Exception
            Throw New Exception("Open " & ex.Message, ex)
        End Try

        Open = bRet
    End Function
    Public Function Open(ByVal pDsn As String) As Boolean
        If gBack Then
            dbj = New OdbcDbIf2
        Else
            dbj = New OdbcDbIf
        End If

        Dim bRet As Boolean = False
        Try
            ' Same as the parameterless Open, but the DSN is passed to Connect.
            dbj.Connect(pDsn)
            ConFlg = True
            bRet = True
        Catch ex As Exception
            Throw New Exception("Open " & ex.Message, ex)
        End Try

        Open = bRet
    End Function

    Public Function Close() As Boolean
        Dim bRet As Boolean = False
        Try
            dbj.Disconnect()
            ' The object is disposed only when gBack is False. With gBack True it is just
            ' disconnected.
            If gBack = False Then
                dbj.Dispose()
            End If
            ConFlg = False
            bRet = True
        Catch ex As Exception
            Throw New Exception("Close " & ex.Message, ex)
        End Try

        Close = bRet
    End Function

    '****************************************
    '　ワーク用テーブル初期化処理
    '****************************************
    Public Function GERRW削() As Boolean

        GERRW削 = False

        Try
            ' Deletes every GNERR row and clears GETUERRW. Until GETUERRW is filled again, GNERR作
            ' exits at once with False.
            OUTCNT = -1

            'ワークテーブル初期化
            Dim msql As String = " Delete From GNERR "
            dbj.ExecuteSql(msql)
            GETUERRW = Nothing
            GERRW削 = True
        Catch ex As Exception
            Throw New Exception("GERRW削 " & ex.Message, ex)
        Finally
        End Try
    End Function

    '****************************************
    '　ｴﾗｰ作成（GETUERRW → GNERR）
    '****************************************
    ''' <summary>
    ''' GETUERRW のチェック結果を GNERR に書く（同じ接続 dbj、１つのトランザクション）。行ごとに 84 の枠があり、
    ''' 枠 i のｴﾗｰｺｰﾄﾞは 5+i、左辺は 89+i、右辺は 173+i、正誤は 257+i（特殊チェックの ClsTokuCheck.CHKGN作 と同じ並び）。
    ''' ｴﾗｰｺｰﾄﾞは GETUERRW のものを書き、ﾁｪｯｸ内容は GNERRMST2 にあればその内容（HJERR作 と同じく、なければ空）。
    ''' 差額は ×・△・▲ の行だけ（左辺 − 右辺）。CNT は呼び出し元の件数区分（使わない）。
    ''' </summary>
    Public Function GNERR作(ByVal CNT As Integer) As Boolean
        GNERR作 = False
        If GETUERRW Is Nothing Then Exit Function
        ' Messages are loaded before the transaction starts. If エラー values repeat, the last row
        ' read wins.
        Dim 内容 As New Dictionary(Of String, String)
        For Each r As DataRow In dbj.ExecuteParam("SELECT エラー, 内容 FROM GNERRMST2").Rows
            内容(r("エラー").ToString) = r("内容").ToString
        Next
        Dim BeginFlg As Boolean = False
        Try
            dbj.BeginTransaction()
            BeginFlg = True
            ' Every row of the array is visited, and empty check slots are skipped by the
            ' blank-code test.
            For ii As Integer = 0 To GETUERRW.GetLength(1) - 1
                For i As Integer = 1 To 84
                    Dim cd As String = Trim(GETUERRW(5 + i, ii))
                    If cd = "" Then Continue For
                    Dim 左辺 As String = If(GETUERRW(89 + i, ii), "")
                    Dim 右辺 As String = If(GETUERRW(173 + i, ii), "")
                    Dim 正誤 As String = If(GETUERRW(257 + i, ii), "")
                    Dim 差額 As String = ""
                    ' Commas are stripped before Val, and the result is formatted with thousands
                    ' separators. For example, 左辺 "12,500" and 右辺 "1,000" give "11,500". A
                    ' non-numeric 右辺 counts as 0 through Val.
                    If (正誤 = "×" Or 正誤 = "△" Or 正誤 = "▲") And IsNumeric(左辺) Then
                        差額 = Format(Val(左辺.Replace(",", "")) - Val(右辺.Replace(",", "")), "#,0")
                    End If
                    ' NENDO and TUKI become Nothing when slots 0 and 1 are not dates. Slots 2 to 4
                    ' go through CInt, so blank or non-numeric text throws, and the whole batch is
                    ' rolled back. 対象項目 is always written as an empty string.
                    dbj.ExecuteParam("INSERT INTO GNERR (NENDO, TUKI, TCD, HCD, KBN, ERRCD, 様式, 対象項目, ﾁｪｯｸ内容, 左辺, 右辺, 正誤, 差額) VALUES (?, ?, ?, ?, ?, ?, ?, '', ?, ?, ?, ?, ?)",
                        If(IsDate(GETUERRW(0, ii)), CDate(GETUERRW(0, ii)), Nothing), If(IsDate(GETUERRW(1, ii)), CDate(GETUERRW(1, ii)), Nothing),
                        CInt(GETUERRW(2, ii)), CInt(GETUERRW(3, ii)), CInt(GETUERRW(4, ii)), cd, If(GETUERRW(5, ii), ""),
                        If(内容.ContainsKey(cd), 内容(cd), ""), 左辺, 右辺, 正誤, 差額)
                Next
            Next
            dbj.CommitTransaction()
            ' Clearing BeginFlg after the commit ensures the Finally block rolls back only when
            ' the commit was not reached.
            BeginFlg = False
            GNERR作 = True
        Catch ex As Exception
            Throw New Exception("GNERR作 " & ex.Message, ex)
        Finally
            If BeginFlg Then dbj.RollbackTransaction()
        End Try
    End Function

End Class
