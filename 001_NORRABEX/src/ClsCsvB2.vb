' Converts dates to shifted or era-labelled forms, reads single values through the ODBC helper in
' dbj, and searches in-memory two-dimensional arrays by key. The era methods query GENGO for the
' row whose SDATE..EDATE range covers the date. Refer, Refer2 and the Exist overloads build SELECT
' text from caller fragments and read only the first returned row. HYOU_SEARCH_FPD, ワーク有 and
' ワーク参照1 find key columns by matching field names against the FDWFLD descriptor row for a table,
' then scan the array that OBJ_SET returns for that table, so FDWFLD and 保険者マスタ must be filled
' before these searches run.
Option Explicit On
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.SqlClient

Partial Public Class ClsCsvB2
    ''' <summary>
    ''' Every database call in this class goes through this helper's ExecuteSql2 or GetSchema.
    ''' </summary>
    Public dbj As New OdbcDbIf
    Private ary() As String = Nothing
    Private keys0() As String = Nothing
    Private keys1() As String = Nothing
    Private keys2() As String = Nothing
    Private keys3() As String = Nothing
    Private keys4() As String = Nothing
    Private keys5() As String = Nothing
    Public OUTCNT As Integer = 0
    Public inBufCnt1 As Integer = 0
    Public inBufCnt2 As Integer = 0
    Public inBufTotal As Integer = 0
    Public FILENAME(,) As String = Nothing
    ''' <summary>
    ''' The only array OBJ_SET can return. The search loops index it as (column, row), so its second
    ''' dimension counts rows.
    ''' </summary>
    Public 保険者マスタ(,) As String = Nothing
    Public BETCNT As Integer = 0

    ''' <summary>
    ''' Table descriptors, 21 rows by 6 slots. Slot 0 holds a table name, slot 1 its comma-separated
    ''' field names in the order of the array's first dimension, and slot 3 comma-separated
    ''' per-field counts read by ワーク参照1.
    ''' </summary>
    Private FDWFLD(20, 5) As Object
#Region "メソッド"
    ''' <summary>
    ''' An empty pDate comes back unchanged. An 8-character value is read as yyyyMMdd and given
    ''' slashes before parsing. pYM "Y", "M" or "D" adds KAZU years, months or days, and any other
    ''' code leaves the parsed date as is. KAZU is converted to an integer implicitly, so
    ''' non-numeric text throws, rethrown with the method name. The result uses the default
    ''' Date.ToString format, which includes a time part. Example: "20240131", "1", "M" gives
    ''' 2024/02/29, because AddMonths clamps to the month end.
    ''' </summary>
    Public Function HIdukeWA(ByVal pDate As String, ByVal KAZU As String, ByVal pYM As String) As String
        Dim ITAKU As String '委託
        Dim gDate As Date
        ITAKU = pDate
        Try
            If pDate = "" Then
                Return ITAKU
            End If
            If Len(pDate) = 8 Then
                pDate = Mid(pDate, 1, 4) & "/" & Mid(pDate, 5, 2) & "/" & Mid(pDate, 7, 2)
            End If
            ' Parsed with the current culture, so any other format must suit that culture.
            gDate = Date.Parse(pDate)
            If pYM = "Y" Then
                gDate = gDate.AddYears(KAZU)
            End If
            If pYM = "M" Then
                gDate = gDate.AddMonths(KAZU)
            End If
            If pYM = "D" Then
                gDate = gDate.AddDays(CInt(KAZU))
            End If
            ITAKU = gDate.ToString
            Return ITAKU
        Catch ex As Exception
            Throw New Exception("HizukeWa " & ex.Message, ex)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Example: pDate "2020/05/01" and a GENGO row with SDATE "20190501" give 2020 - 2019 + 1 = 2.
    ''' The result is two spaces, the era name, a space and "02". The year is cut from the first
    ''' four characters of pDate, not from the parsed date, so pDate must begin with a four-digit
    ''' year. With no covering row the result is "".
    ''' </summary>
    Public Function GetWareki(pDate As String) As String

        GetWareki = ""
        Dim gengo As String = ""
        Dim stYYYY As String
        Dim dbTmp As String = Date.Parse(pDate).ToString("yyyyMMdd")
        Dim rsG As OdbcDataReader = Nothing
        Dim sql As String
        sql = ""
        ' SDATE and EDATE are compared as text, which orders correctly because yyyyMMdd strings
        ' sort chronologically.
        sql = "Select * FROM GENGO Where SDATE <= '" & dbTmp & "' AND EDATE >= '" & dbTmp & "';"
        Try
            rsG = dbj.ExecuteSql2(sql, -1)
            If rsG.HasRows Then
                ' Only the first covering row is used.
                rsG.Read()
                gengo = rsG("GENGO")
                stYYYY = rsG("SDATE")
                stYYYY = stYYYY.Substring(0, 4)
                stYYYY = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(stYYYY) + 1).ToString("00")
                GetWareki = "  " & gengo & " " & stYYYY
            End If
            ' The reader is disposed again in Finally, so it is released on both the normal path
            ' and the error path.
            rsG.Dispose()
            Return GetWareki
        Catch ex As Exception
            Throw New Exception("GetWareki " & ex.Message, ex)
        Finally
            If rsG IsNot Nothing Then rsG.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Works like GetWareki but appends the month, cut from characters 6 and 7 of pDate. pDate must
    ''' therefore be shaped like "yyyy/MM...". For example, "2020/05/01" yields the era name
    ''' followed by " 0205".
    ''' </summary>
    Public Function GetWarekiYM(pDate As String) As String

        GetWarekiYM = ""
        Dim gengo As String = ""
        Dim stYYYY As String
        Dim dbTmp As String = Date.Parse(pDate).ToString("yyyyMMdd")
        Dim rsG As OdbcDataReader = Nothing
        Dim sql As String
        sql = ""
        sql = "Select * FROM GENGO Where SDATE <= '" & dbTmp & "' AND EDATE >= '" & dbTmp & "';"
        Try
            rsG = dbj.ExecuteSql2(sql, -1)
            If rsG.HasRows Then
                rsG.Read()
                gengo = rsG("GENGO")
                stYYYY = rsG("SDATE")
                stYYYY = stYYYY.Substring(0, 4)
                stYYYY = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(stYYYY) + 1).ToString("00")
                GetWarekiYM = "  " & gengo & " " & stYYYY & pDate.Substring(5, 2)
            End If
            Return GetWarekiYM
        Catch ex As Exception
            Throw New Exception("GetWarekiYM " & ex.Message, ex)
        Finally
            If rsG IsNot Nothing Then rsG.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' FMT is upper-cased, then GG, JJ, MM and DD are replaced with the era name, the two-digit era
    ''' year, and the month and day from the yyyyMMdd form. Example: "gg jj.mm.dd" becomes "GG
    ''' JJ.MM.DD" and then "&lt;era&gt; 02.05.01" for 2020/05/01 in an era starting in 2019. Any
    ''' other letters in FMT come out upper-cased as well. With no covering row the result is "".
    ''' </summary>
    Public Function GetWareki2(pDate As String, FMT As String) As String
        Dim gengo As String = ""
        Dim stYYYY As String
        Dim dbTmp As String = ""
        Dim strFmt As String = ""
        Dim rsG As OdbcDataReader = Nothing
        Dim sql As String
        GetWareki2 = ""
        dbTmp = Date.Parse(pDate).ToString("yyyyMMdd")
        strFmt = FMT.ToUpper
        sql = ""
        sql = "Select * FROM GENGO Where SDATE <= '" & dbTmp & "' AND EDATE >= '" & dbTmp & "';"
        Try
            rsG = dbj.ExecuteSql2(sql, -1)
            If rsG.HasRows Then
                rsG.Read()
                gengo = rsG("GENGO")
                stYYYY = rsG("SDATE")
                stYYYY = stYYYY.Substring(0, 4)
                ' The integer is stored back into the string stYYYY, and Val below turns it into a
                ' number again for "00" formatting.
                stYYYY = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(stYYYY) + 1)
                GetWareki2 = strFmt
                GetWareki2 = GetWareki2.Replace("GG", gengo)
                GetWareki2 = GetWareki2.Replace("JJ", Val(stYYYY).ToString("00"))
                GetWareki2 = GetWareki2.Replace("MM", dbTmp.Substring(4, 2))
                GetWareki2 = GetWareki2.Replace("DD", dbTmp.Substring(6, 2))
            End If
            Return GetWareki2
        Catch ex As Exception
            Throw New Exception("GetWarekiYM " & ex.Message, ex)
        Finally
            If rsG IsNot Nothing Then rsG.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Looks in the SAKI array for the first row whose key columns equal those of row MOTO_POS in
    ''' the MOTO array, and returns that row index or -1. KEY_ITEM names the keys. Each table's
    ''' column position for each name comes from its FDWFLD field list. Positions are appended in
    ''' KEY_ITEM order only for names that are found, so the pairing of WK_KEY1 and WK_KEY2 relies
    ''' on both tables listing every key name.
    ''' </summary>
    Public Function HYOU_SEARCH_FPD(ByVal MOTO As String, MOTO_POS As Integer, ByVal SAKI As String, ByVal KEY_ITEM As String()) As Integer
        Dim LOOP1 As Integer = 0
        Dim LOOP2 As Integer = 0

        Dim wk_source As System.Object = New Object
        Dim wk_kensaku As System.Object = New Object
        Dim WK_KEY1() As Integer = Nothing
        Dim WK_KEY2() As Integer = Nothing
        Dim wk_S_ARRAY() As String = Nothing
        Dim WK_SUU1 As Integer = -1
        Dim WK_SUU2 As Integer = -1
        Dim wk_KMKSTR As String = ""
        Dim WK_KEKKA As String
        HYOU_SEARCH_FPD = -1
        Try
            ' The arrays start with one slot and the counters at -1, so the first match is stored
            ' at index 0 after ReDim Preserve.
            ReDim WK_KEY1(0)
            ReDim WK_KEY2(0)
            LOOP1 = 0

            '元
            Do
                ' The For loops below reuse LOOP1, but Exit Do follows at once, so the changed
                ' value does not disturb the descriptor scan.
                If FDWFLD(LOOP1, 0) = MOTO Then
                    wk_KMKSTR = FDWFLD(LOOP1, 1)
                    ' For SRTWK the field list is renamed in a set order. An existing NENDO
                    ' becomes NENDO1 first, then 年度 becomes NENDO, so a key named NENDO matches
                    ' the column listed as 年度. Reversing the two steps would turn the new NENDO
                    ' into NENDO1. TUKI and 年月 follow the same scheme.
                    If MOTO = "SRTWK" Then
                        wk_KMKSTR = wk_KMKSTR.Replace("NENDO", "NENDO1")
                        wk_KMKSTR = wk_KMKSTR.Replace("年度", "NENDO")
                        wk_KMKSTR = wk_KMKSTR.Replace("TUKI", "TUKI1")
                        wk_KMKSTR = wk_KMKSTR.Replace("年月", "TUKI")
                    End If
                    wk_S_ARRAY = wk_KMKSTR.Split(CType(",", Char))
                    For LOOP1 = 0 To KEY_ITEM.Length - 1
                        For LOOP2 = 0 To wk_S_ARRAY.Length - 1
                            If wk_S_ARRAY(LOOP2) = KEY_ITEM(LOOP1) Then
                                WK_SUU1 = WK_SUU1 + 1
                                ReDim Preserve WK_KEY1(WK_SUU1)
                                WK_KEY1(WK_SUU1) = LOOP2
                                Exit For
                            End If
                        Next
                    Next
                    Exit Do
                End If
                LOOP1 = LOOP1 + 1
            Loop While LOOP1 <= 20

            '先
            LOOP1 = 0
            Do
                If FDWFLD(LOOP1, 0) = SAKI Then
                    wk_S_ARRAY = FDWFLD(LOOP1, 1).split(",")
                    For LOOP1 = 0 To KEY_ITEM.Length - 1
                        For LOOP2 = 0 To wk_S_ARRAY.Length - 1
                            If wk_S_ARRAY(LOOP2) = KEY_ITEM(LOOP1) Then
                                WK_SUU2 = WK_SUU2 + 1
                                ReDim Preserve WK_KEY2(WK_SUU2)
                                WK_KEY2(WK_SUU2) = LOOP2
                                Exit For
                            End If
                        Next
                    Next
                    Exit Do
                End If
                LOOP1 = LOOP1 + 1
            Loop While LOOP1 <= 20

            ' Any table name other than 保険者マスタ yields a plain Object, and GetLength then fails
            ' into the wrapped exception.
            wk_source = OBJ_SET(MOTO)
            wk_kensaku = OBJ_SET(SAKI)

            WK_KEKKA = ""
            WK_SUU1 = -1
            ' Here rows are the second dimension of the loaded table. WK_KEKKA becomes "1" on
            ' each equal key and is cleared at the first unequal one, so it ends as "1" only
            ' when every key matched.
            For LOOP1 = 0 To wk_kensaku.GetLength(1) - 1
                WK_KEKKA = ""
                For LOOP2 = 0 To WK_SUU2
                    ' Key pair LOOP2 compares the SAKI column WK_KEY2(LOOP2) in the candidate row
                    ' with the MOTO column WK_KEY1(LOOP2) in row MOTO_POS.
                    If wk_kensaku(WK_KEY2(LOOP2), LOOP1) <> wk_source(WK_KEY1(LOOP2), MOTO_POS) Then
                        WK_KEKKA = ""
                        Exit For
                    Else
                        WK_KEKKA = "1"
                        ' WK_SUU1 is reused here to hold the candidate row, so it equals the found
                        ' row when the loop exits on a full match.
                        WK_SUU1 = LOOP1
                    End If
                Next
                If WK_KEKKA = "1" Then
                    Exit For
                End If
            Next
            If WK_KEKKA = "1" Then
                HYOU_SEARCH_FPD = WK_SUU1
            End If
        Catch ex As Exception
            Throw New Exception("HYOU_SEARCH_FPD " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Maps a table name to its in-memory array. Only 保険者マスタ is recognised, and any other name
    ''' returns a new empty Object.
    ''' </summary>
    Private Function OBJ_SET(ByVal CNAME As String) As Object
        OBJ_SET = New Object
        Select Case CNAME
            Case "保険者マスタ"
                Return 保険者マスタ
        End Select
    End Function
    ''' <summary>
    ''' Returns the first row's pItem as text. If pItem contains "+", "-", "* " or "/ ", it is
    ''' treated as a numeric expression aliased "item". Note that "*" and "/" count only when
    ''' followed by a space. Otherwise the column's schema type decides: char, date and time types
    ''' are text, and all other types are numeric. With no row, or a NULL value, the result is "0"
    ''' for numeric and "" for text.
    ''' </summary>
    Public Function Refer(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As String
        Refer = ""
        Dim Calc As Boolean = False
        Dim rd As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim dt As New DataTable
        Dim typeName As String
        Dim NumType As Boolean = False
        If pItem.IndexOf("+") >= 0 _
            Or pItem.IndexOf("-") >= 0 _
            Or pItem.IndexOf("* ") >= 0 _
            Or pItem.IndexOf("/ ") >= 0 Then
            Calc = True
            NumType = True
            pItem = pItem & " As item"
        End If
        sql = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            sql = sql & " Where " & pCond
        End If
        sql = sql & ";"
        Try
            If Calc = False Then
                ' GetSchema receives the lower-cased table name, and COLUMN_NAME is compared with
                ' the lower-cased pItem. A column that is not matched leaves NumType False, so it
                ' is treated as text.
                dt = dbj.GetSchema(pTable.ToLower)
                For i = 0 To dt.Rows.Count - 1
                    If dt.Rows(i)("COLUMN_NAME").ToString = pItem.ToLower Then
                        typeName = dt.Rows(i)("TYPE_NAME")
                        ' The "char" test also covers varchar, and the case-insensitive "Date"
                        ' test also covers datetime.
                        If typeName.IndexOf("varchar", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Or typeName.IndexOf("char", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Or typeName.IndexOf("Date", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Or typeName.IndexOf("time", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Or typeName.IndexOf("timestamp", StringComparison.OrdinalIgnoreCase) >= 0 Then
                            NumType = False
                        Else
                            NumType = True
                        End If
                        Exit For
                    End If
                Next
            End If
            rd = dbj.ExecuteSql2(sql, -1)
            If rd.HasRows Then
                rd.Read()
                If Calc = True Then
                    ' An expression is read through its alias "item". A plain column is read by
                    ' its own name, so pItem must be a bare column name here.
                    Refer = GetValue(rd, "item", NumType)
                Else
                    Refer = GetValue(rd, pItem, NumType)
                End If
            Else
                If NumType = True Then
                    Refer = "0"
                Else
                    Refer = ""
                End If
            End If
            rd.Dispose()
        Catch ex As Exception
            Throw New Exception("Refer", ex)
        Finally
            If rd IsNot Nothing Then rd.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Builds the same SELECT as Refer and returns the first column of the first row as a Decimal,
    ''' or 0 when no row comes back. The value is read by ordinal 0, so the "item" alias only
    ''' changes the SQL text. A NULL value cannot be converted by CDec and ends in the wrapped
    ''' exception.
    ''' </summary>
    Public Function Refer2(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Decimal
        Refer2 = 0
        Dim Calc As Boolean = False
        Dim rd As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim dt As New DataTable
        If pItem.IndexOf("+") >= 0 _
            Or pItem.IndexOf("-") >= 0 _
            Or pItem.IndexOf("* ") >= 0 _
            Or pItem.IndexOf("/ ") >= 0 Then
            Calc = True
            pItem = pItem & " As item"
        End If
        sql = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            sql = sql & " Where " & pCond
        End If
        sql = sql & ";"
        Try
            rd = dbj.ExecuteSql2(sql, -1)
            If rd.HasRows Then
                rd.Read()
                Refer2 = CDec(rd(0))
            End If
            rd.Dispose()
        Catch ex As Exception
            Throw New Exception("Refer2 " & ex.Message, ex)
        Finally
            If rd IsNot Nothing Then rd.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' GetOrdinal throws when strName is not a result column. A NULL becomes "0" when pNum is set
    ''' and "" otherwise, and any other value is converted with ToString.
    ''' </summary>
    Public Function GetValue(myReader As OdbcDataReader, strName As String, pNum As Boolean) As String
        GetValue = ""
        Dim dbCol As Integer = 0
        dbCol = myReader.GetOrdinal(strName)
        If myReader.IsDBNull(dbCol) = True Then
            If pNum = True Then
                GetValue = "0"
            Else
                GetValue = ""
            End If
        Else
            GetValue = myReader.GetValue(dbCol).ToString
        End If
    End Function
    ''' <summary>
    ''' Strips trailing commas (Chr(44)). For example, "A,B,," becomes "A,B" and "" stays "". A
    ''' string made only of commas keeps its first character, because wkcnt is last set when seek is
    ''' 1.
    ''' </summary>
    Private Function CNM_CUT(ByVal inSTR As String) As String
        Dim seek As Integer = 0
        Dim wkcnt As Integer = inSTR.Length
        Dim tmp As String
        seek = inSTR.Length
        Do While seek >= 1
            wkcnt = seek
            tmp = Mid(inSTR, seek, 1)
            If tmp <> Chr(44) Then
                Exit Do
            End If
            seek = seek + (-1)
        Loop
        CNM_CUT = Mid(inSTR, 1, wkcnt)
    End Function
    ''' <summary>
    ''' pKbn 1 returns True when at least one row matches. Any other pKbn inverts the answer, so it
    ''' reports absence. pData is quoted with embedded quotes doubled, and Nothing is treated as "".
    ''' </summary>
    Private Function Exist(ByVal pKbn As Integer, ByVal pData As String, ByVal pTable As String,
                           ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Exist = False
        Dim rd As OdbcDataReader = Nothing
        Dim sql As String = ""
        sql = "SELECT " & pItem & " FROM " & pTable &
              " Where " & pItem & "= '" & If(pData, "").Replace("'", "''") & "'"
        If pCond <> "" Then
            sql = sql & "AND " & pCond
        End If
        sql = sql & ";"
        Try

            rd = dbj.ExecuteSql2(sql, -1)
            If rd.HasRows Then
                rd.Read()
                If pKbn = 1 Then
                    Return True
                Else
                    Return False
                End If
            Else
                If pKbn = 1 Then
                    Return False
                Else
                    Return True
                End If
            End If
        Catch ex As Exception
            Throw New Exception("Exist1 " & ex.Message, ex)
        Finally
            If rd IsNot Nothing Then rd.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' The Long value is embedded in the SQL without quotes.
    ''' </summary>
    Private Function Exist(ByVal pKbn As Integer, ByVal pData As Long, ByVal pTable As String,
                           ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Exist = False
        Dim rd As OdbcDataReader = Nothing
        Dim sql As String = ""
        sql = "SELECT " & pItem & " FROM " & pTable &
              " Where " & pItem & "= " & pData
        If pCond <> "" Then
            sql = sql & " AND " & pCond
        End If
        sql = sql & ";"
        Try

            rd = dbj.ExecuteSql2(sql, -1)
            If rd.HasRows Then
                rd.Read()
                If pKbn = 1 Then
                    Return True
                Else
                    Return False
                End If
            Else
                If pKbn = 1 Then
                    Return False
                Else
                    Return True
                End If
            End If
        Catch ex As Exception
            Throw New Exception("Exist2 " & ex.Message, ex)
        Finally
            If rd IsNot Nothing Then rd.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' The Decimal value is embedded without quotes, using its default string conversion.
    ''' </summary>
    Private Function Exist(ByVal pKbn As Integer, ByVal pData As Decimal, ByVal pTable As String,
                           ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Exist = False
        Dim rd As OdbcDataReader = Nothing
        Dim sql As String = ""
        sql = "SELECT " & pItem & " FROM " & pTable &
              " Where " & pItem & "= " & pData
        If pCond <> "" Then
            sql = sql & " AND " & pCond
        End If
        sql = sql & ";"
        Try

            rd = dbj.ExecuteSql2(sql, -1)
            If rd.HasRows Then
                rd.Read()
                If pKbn = 1 Then
                    Return True
                Else
                    Return False
                End If
            Else
                If pKbn = 1 Then
                    Return False
                Else
                    Return True
                End If
            End If
        Catch ex As Exception
            Throw New Exception("Exist3 " & ex.Message, ex)
        Finally
            If rd IsNot Nothing Then rd.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Returns True at the first array row whose 項目 column equals 値 and which also meets every pair
    ''' from 条件. 条件 takes the form "A='x' AND B=1". Only "and" and "And" are changed to AND before
    ''' splitting on AND and then on "=". Quotes are stripped and the parts trimmed. WK_KEY_WKNO
    ''' holds at most 11 pairs, including the 値 pair.
    ''' </summary>
    Public Function ワーク有(ByVal 値 As String, ByVal テーブル As String, ByVal 項目 As String, Optional ByVal 条件 As String = "") As Boolean
        ワーク有 = False
        Dim L1 As Integer = 0
        Dim L2 As Integer = 0
        Dim WK_WAKU() As String = Nothing
        Dim WK_ARY2() As String = Nothing
        Dim WK_KEY_SUU As Integer = 0
        Dim WK_KEY_TBLNO As Integer = 0
        Dim WK_KEY_WKNO(10, 3) As String
        Dim wk_tbl As Object
        Dim wk_ary() As String = Nothing
        Dim wk_MATCHSUU As Integer = 0
        Dim wk_MATCH As Boolean = False
        Dim dbTmp As String = 条件

        dbTmp = dbTmp.Replace("and", "AND")
        dbTmp = dbTmp.Replace("And", "AND")

        Try
            WK_KEY_WKNO(0, 0) = 項目
            WK_KEY_WKNO(0, 1) = 値
            WK_KEY_SUU = 1
            If 条件 <> "" Then
                WK_WAKU = Split(dbTmp, "AND")
                For L1 = 0 To WK_WAKU.Length - 1
                    WK_ARY2 = Split(WK_WAKU(L1), "=")
                    WK_KEY_WKNO(L1 + 1, 0) = WK_ARY2(0).Replace("""", "").Replace("'", "").Trim()
                    WK_KEY_WKNO(L1 + 1, 1) = WK_ARY2(1).Replace("""", "").Replace("'", "").Trim()
                    If WK_KEY_WKNO(L1 + 1, 0) = "HCD" Then
                        Dim iTemp As Integer = CInt(Val(WK_KEY_WKNO(L1 + 1, 1)))
                    End If
                    WK_KEY_SUU = WK_KEY_SUU + 1
                Next
            End If
            ' If no descriptor matches テーブル, WK_KEY_TBLNO stays 0, and the field list of
            ' descriptor row 0 is used.
            For L1 = 0 To FDWFLD.GetLength(0) - 1
                If FDWFLD(L1, 0) = テーブル Then
                    WK_KEY_TBLNO = L1
                    Exit For
                End If
            Next
            wk_ary = Split(FDWFLD(WK_KEY_TBLNO, 1), ",")
            ' Unfilled pair slots are Nothing, which VB compares as equal to "", so the scan stops
            ' at the first unused slot.
            For L1 = 0 To WK_KEY_WKNO.GetLength(0) - 1
                If WK_KEY_WKNO(L1, 0) = "" Then
                    Exit For
                End If
                For L2 = 0 To wk_ary.Length - 1
                    wk_ary(L2) = wk_ary(L2).Replace("""", "")
                    If WK_KEY_WKNO(L1, 0) = wk_ary(L2) Then
                        ' The column position is stored as text in the String array and converted
                        ' back to an index when the array is read.
                        WK_KEY_WKNO(L1, 2) = L2
                        Exit For
                    End If
                Next
            Next
            ' The condition pairs are checked only on rows whose first key already matches. A row
            ' is accepted only when the match count reaches WK_KEY_SUU.
            wk_tbl = OBJ_SET(テーブル)
            For L1 = 0 To wk_tbl.GetLength(1) - 1
                'キーと一致？
                If wk_tbl(WK_KEY_WKNO(0, 2), L1) = WK_KEY_WKNO(0, 1) Then
                    wk_MATCHSUU = 1
                    '条件と一致？
                    For L2 = 1 To WK_KEY_SUU - 1
                        If wk_tbl(WK_KEY_WKNO(L2, 2), L1) = WK_KEY_WKNO(L2, 1) Then
                            wk_MATCHSUU = wk_MATCHSUU + 1
                        End If
                    Next
                    If wk_MATCHSUU = WK_KEY_SUU Then
                        wk_MATCH = True
                        Exit For
                    End If
                End If
            Next
            Return wk_MATCH
        Catch ex As Exception
            Throw New Exception("ワーク有 " & ex.Message, ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' From row ST_POS onward, finds the first array row that meets every 条件 pair. It then returns
    ''' the block of consecutive columns starting at 項目's column, with the block length taken from
    ''' FDWFLD slot 3 at the same field position. 条件 is split on upper-case AND only. When no row
    ''' matches, the array returned has the right size but no values.
    ''' </summary>
    Private Function ワーク参照1(ByVal テーブル As String, ByVal 項目 As String, ByVal 条件 As String, ByVal ST_POS As Integer) As String()
        Dim L1 As Integer = 0
        Dim L2 As Integer = 0
        Dim dataPOS As Integer = 0
        Dim WK_WAKU() As String = Nothing
        Dim WK_ARY2() As String = Nothing
        Dim WK_KEY_SUU As Integer = 0
        Dim WK_KEY_TBLNO As Integer = 0
        Dim WK_KEY_WKNO(10, 3) As String
        Dim wk_tbl As Object
        Dim wk_KMK As String = ""
        Dim WK_ITEM_NO As Integer = 0
        Dim wk_FLDARY() As String = Nothing
        Dim wk_ITEM_SUU_S As Integer = 0
        Dim wk_ITEM_SUU As Integer = 0
        Dim wk_S_ARRAY() As String = Nothing
        Dim wk_S_SUU As Integer = -1
        ReDim wk_S_ARRAY(0)
        Try
            WK_WAKU = Split(条件, "AND")
            For L1 = 0 To WK_WAKU.Length - 1
                WK_ARY2 = Split(WK_WAKU(L1), "=")
                WK_KEY_WKNO(L1, 0) = WK_ARY2(0).Replace("""", "").Replace("'", "").Trim()
                WK_KEY_WKNO(L1, 1) = WK_ARY2(1).Replace("""", "").Replace("'", "").Trim()
                WK_KEY_SUU = WK_KEY_SUU + 1
            Next
            For L1 = 0 To FDWFLD.GetLength(0) - 1
                If FDWFLD(L1, 0) = テーブル Then
                    WK_KEY_TBLNO = L1
                    Exit For
                End If
            Next
            wk_FLDARY = Split(FDWFLD(WK_KEY_TBLNO, 1), ",")
            For L2 = 0 To WK_KEY_WKNO.GetLength(0) - 1
                If WK_KEY_WKNO(L2, 0) = "" Then
                    Exit For
                End If
                For L1 = 0 To wk_FLDARY.Length - 1
                    wk_FLDARY(L1) = wk_FLDARY(L1).Replace("""", "")
                    If WK_KEY_WKNO(L2, 0) = wk_FLDARY(L1) Then
                        WK_KEY_WKNO(L2, 2) = L1
                        Exit For
                    End If
                Next
            Next
            ' "[]" becomes "01", so a 項目 like "AMT[]" locates "AMT01", the first column of its
            ' repeated group.
            wk_KMK = 項目.Replace("[]", "01")
            For L2 = 0 To wk_FLDARY.Length - 1
                If wk_KMK = wk_FLDARY(L2) Then
                    WK_ITEM_NO = L2
                    WK_WAKU = Nothing
                    WK_WAKU = Split(FDWFLD(WK_KEY_TBLNO, 3), ",")
                    WK_WAKU(L2) = WK_WAKU(L2).Replace("""", "")
                    wk_ITEM_SUU = Integer.Parse(WK_WAKU(L2))
                    Exit For
                End If
            Next
            ' If 項目 is not in the field list, wk_ITEM_SUU stays 0, and ReDim to -1 produces an
            ' empty array.
            ReDim wk_S_ARRAY(wk_ITEM_SUU - 1)
            wk_tbl = OBJ_SET(テーブル)
            ' Starting at ST_POS lets a caller resume the scan after a previous hit.
            For L1 = ST_POS To wk_tbl.GetLength(1) - 1
                wk_ITEM_SUU_S = 0
                For L2 = 0 To WK_KEY_SUU - 1
                    If wk_tbl(WK_KEY_WKNO(L2, 2), L1) = WK_KEY_WKNO(L2, 1) Then
                        wk_ITEM_SUU_S = wk_ITEM_SUU_S + 1
                    End If
                Next
                If wk_ITEM_SUU_S = WK_KEY_SUU Then
                    wk_S_SUU = -1
                    ' Example: a count of 3 at field position 5 copies columns 5, 6 and 7 of the
                    ' matching row into slots 0 to 2.
                    For dataPOS = WK_ITEM_NO To WK_ITEM_NO + wk_ITEM_SUU - 1
                        wk_S_SUU = wk_S_SUU + 1
                        wk_S_ARRAY(wk_S_SUU) = wk_tbl(dataPOS, L1)
                    Next
                    Return wk_S_ARRAY
                End If
            Next
            Return wk_S_ARRAY
        Catch ex As Exception
            Throw New Exception("ワーク参照1 " & ex.Message, ex)
        Finally
        End Try
    End Function
#End Region
End Class
