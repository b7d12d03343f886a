' Helper routines for a report class: date shifting, turning dates into era-year (和暦) text from a
' GENGO table, single-value lookups and existence checks run as SQL through the shared dbj
' connection, and searches over in-memory two-dimensional arrays. The array searches use FDWFLD to
' find a table's comma-separated item names and item counts by table name, and OBJ_SET to get the
' matching array by the same name. FDWFLD must therefore be filled before HYOU_SEARCH_FPD, ワーク有 or
' ワーク参照1 run. The SQL helpers build statements by concatenation, read at most the first row and
' dispose the reader in Finally. Failures are rethrown wrapped, with the method name in the
' message.
Imports System.Data.Odbc
Imports System.Web

Partial Public Class FPDCLASS別添
    '   帳票種類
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
    ''' The only array OBJ_SET resolves by name, so it is the only table the array-search methods
    ''' can scan.
    ''' </summary>
    Public 保険者マスタ(,) As String = Nothing
    Public HENCNT As Integer = 0
    ''' <summary>
    ''' Table descriptor with 21 rows, found by matching column 0 against a table name. Column 1
    ''' holds the comma-separated item names, which fix each item's index in the data array. Column
    ''' 3 holds comma-separated counts read by ワーク参照1. If a name is not found, the search methods
    ''' fall back to row 0 or find no keys.
    ''' </summary>
    Private FDWFLD(,) As Object = New Object(20, 5) {}

    ''' <summary>
    ''' Shifts pDate by KAZU years, months or days as pYM is "Y", "M" or "D"; any other pYM leaves
    ''' the date unchanged. AddMonths and AddYears clamp to the month end, so the 31st plus one
    ''' month lands on the last day of the shorter month.
    ''' </summary>
    Public Function HIdukeWA(pDate As String, KAZU As String, pYM As String) As String
        Dim dt As Date
        Dim wkDate As String = pDate
        Try
            If pDate = "" Then
                Return wkDate
            End If
            ' An 8-character value is taken as yyyyMMdd and gets slashes so Date.Parse can read
            ' it; other lengths go to Date.Parse as given.
            If Len(pDate) = 8 Then
                pDate = Mid(pDate, 1, 4) & "/" & Mid(pDate, 5, 2) & "/" & Mid(pDate, 7, 2)
            End If
            dt = Date.Parse(pDate)
            If pYM = "Y" Then
                dt = dt.AddYears(KAZU)
            End If
            If pYM = "M" Then
                dt = dt.AddMonths(KAZU)
            End If
            If pYM = "D" Then
                dt = dt.AddDays(CInt(KAZU))
            End If
            ' The result is the default DateTime text for the current culture, time part included,
            ' not the yyyyMMdd form that may have come in.
            wkDate = dt.ToString
            Return wkDate
        Catch ex As Exception
            Throw New Exception("HizukeWa " + ex.Message, ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns "  " + era name + " " + two-digit era year, or "" when no GENGO row covers the date.
    ''' </summary>
    Public Function GetWareki(pDate As String) As String
        '和暦取得
        Dim pWareki As String = ""
        Dim pGengo As String = ""
        Dim pNen As String
        ' Dates are normalised to yyyyMMdd so the string comparison against SDATE and EDATE orders
        ' correctly by year, month and day.
        Dim pDateS As String = DateTime.Parse(pDate).ToString("yyyyMMdd")
        Dim tReader As OdbcDataReader = Nothing
        Dim SQL As String = ""
        SQL = "Select * FROM GENGO Where SDATE <= '" & pDateS & "' AND EDATE >= '" & pDateS & "';"
        Try
            tReader = dbj.ExecuteSql2(SQL, -1)
            If tReader.HasRows Then
                tReader.Read()
                pGengo = tReader("GENGO")
                pNen = tReader("SDATE")
                pNen = pNen.Substring(0, 4)
                ' The era year counts from 1 in the start year and is taken from the first four
                ' characters of the raw pDate, so pDate must begin with a 4-digit year. For
                ' example, SDATE year 1990 and input year 1995 give 1995-1990+1 = 6, shown as
                ' "06".
                pNen = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(pNen) + 1).ToString("00")
                pWareki = "  " & pGengo & " " & pNen
            End If
            tReader.Dispose()
        Catch ex As Exception
            Throw New Exception("GetWareki " + ex.Message, ex)
        Finally
            If tReader IsNot Nothing Then tReader.Dispose()
        End Try
        Return pWareki
    End Function
    Public Function GetWarekiYM(pDate As String) As String
        '和暦取得（年月）
        Dim pWareki As String = ""
        Dim pGengo As String = ""
        Dim pNen As String
        Dim pDateS As String = DateTime.Parse(pDate).ToString("yyyyMMdd")
        Dim tReader As OdbcDataReader = Nothing
        Dim SQL As String = ""
        SQL = "Select * FROM GENGO Where SDATE <= '" & pDateS & "' AND EDATE >= '" & pDateS & "';"
        Try
            tReader = dbj.ExecuteSql2(SQL, -1)
            If tReader.HasRows Then
                tReader.Read()
                pGengo = tReader("GENGO")
                pNen = tReader("SDATE")
                pNen = pNen.Substring(0, 4)
                pNen = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(pNen) + 1).ToString("00")
                ' The month is taken from position 5 of the raw pDate, which assumes a form like
                ' yyyy/MM with a one-character separator. The result looks like "  G 0603" for era
                ' year 06, month 03.
                pWareki = "  " & pGengo & " " & pNen & pDate.Substring(5, 2)
            End If
        Catch ex As Exception
            Throw New Exception("GetWarekiYM " + ex.Message, ex)
        Finally
            If tReader IsNot Nothing Then tReader.Dispose()
        End Try
        Return pWareki
    End Function
    ''' <summary>
    ''' FMT is a template in which GG, JJ, MM and DD are replaced by era name, two-digit era year,
    ''' month and day. If no GENGO row matches, the result is "".
    ''' </summary>
    Public Function GetWareki2(pDate As String, FMT As String) As String
        '和暦取得 GG:元号 JJ:年 MM:月 DD:日
        Dim pWareki As String = ""
        Dim pGengo As String = ""
        Dim pNen As String = ""
        Dim pDateS As String = ""
        Dim pFMT As String = ""
        Dim tReader As OdbcDataReader = Nothing
        Dim SQL As String = ""
        pDateS = DateTime.Parse(pDate).ToString("yyyyMMdd")
        ' The whole template is upper-cased, so lower-case tokens such as "gg" work, but any other
        ' letters in FMT also come back in upper case.
        pFMT = FMT.ToUpper
        SQL = "Select * FROM GENGO Where SDATE <= '" & pDateS & "' AND EDATE >= '" & pDateS & "';"
        Try
            tReader = dbj.ExecuteSql2(SQL, -1)
            If tReader.HasRows Then
                tReader.Read()
                pGengo = tReader("GENGO")
                pNen = tReader("SDATE")
                pNen = pNen.Substring(0, 4)
                pNen = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(pNen) + 1).ToString
                pWareki = pFMT
                pWareki = pWareki.Replace("GG", pGengo)
                pWareki = pWareki.Replace("JJ", Val(pNen).ToString("00"))
                ' Month and day come from the normalised yyyyMMdd string, so they are always two
                ' digits whatever the input format. The year still comes from the raw pDate.
                pWareki = pWareki.Replace("MM", pDateS.Substring(4, 2))
                pWareki = pWareki.Replace("DD", pDateS.Substring(6, 2))
            End If
        Catch ex As Exception
            Throw New Exception("GetWarekiYM " + ex.Message, ex)
        Finally
            If tReader IsNot Nothing Then tReader.Dispose()
        End Try
        Return pWareki
    End Function
    ''' <summary>
    ''' Both tables are looked up in FDWFLD. For each name in KEY_ITEM, the column index is
    ''' collected from MOTO's item list and from SAKI's item list, in KEY_ITEM order. The arrays are
    ''' then scanned with their first dimension as the row index.
    ''' </summary>
    Public Function HYOU_SEARCH_FPD(MOTO As String, MOTO_POS As Integer, SAKI As String, KEY_ITEM() As String) As Integer
        'MOTOのMOTO_POS行目のキーKEY_ITEMテーブルに対して
        'SAKIのテーブルでのキーKEY_ITEMで一致する行を捜す。
        '一致した位置を返す。（なければ-1）
        Dim MOTO_I As Integer = 0
        Dim KEY_I As Integer = 0
        Dim MOTO_BA As Object = New Object()
        Dim SAKI_BA As Object = New Object()
        Dim KEY_IMOTO() As Integer = Nothing
        Dim KEY_ISAKI() As Integer = Nothing
        Dim KEY_NAME() As String = Nothing
        Dim FOUND As Integer = -1
        Dim SAKI_KEYCNT As Integer = -1
        Dim KEY_NM As String = ""
        HYOU_SEARCH_FPD = -1
        Try
            ReDim KEY_IMOTO(0)
            ReDim KEY_ISAKI(0)
            'モト表のキー位置を取得
            For MOTO_I = 0 To 20
                If FDWFLD(MOTO_I, 0) = MOTO Then
                    KEY_NM = FDWFLD(MOTO_I, 1)
                    ' For SRTWK, NENDO and TUKI are renamed first so that 年度 and 年月 can take over
                    ' those names without clashing with an existing column name.
                    If MOTO = "SRTWK" Then
                        KEY_NM = KEY_NM.Replace("NENDO", "NENDO1")
                        KEY_NM = KEY_NM.Replace("年度", "NENDO")
                        KEY_NM = KEY_NM.Replace("TUKI", "TUKI1")
                        KEY_NM = KEY_NM.Replace("年月", "TUKI")
                    End If
                    KEY_NAME = KEY_NM.Split(","c)
                    For KEY_I = 0 To KEY_ITEM.Length - 1
                        For KEY_IMOTO_I = 0 To KEY_NAME.Length - 1
                            If KEY_NAME(KEY_IMOTO_I) = KEY_ITEM(KEY_I) Then
                                FOUND = FOUND + 1
                                ReDim Preserve KEY_IMOTO(FOUND)
                                KEY_IMOTO(FOUND) = KEY_IMOTO_I
                                Exit For
                            End If
                        Next
                    Next
                    Exit For
                End If
            Next
            'SAKI表のキー位置を取得
            For MOTO_I = 0 To 20
                If FDWFLD(MOTO_I, 0) = SAKI Then
                    KEY_NAME = FDWFLD(MOTO_I, 1).split(",")
                    For KEY_I = 0 To KEY_ITEM.Length - 1
                        For KEY_ISAKI_I = 0 To KEY_NAME.Length - 1
                            If KEY_NAME(KEY_ISAKI_I) = KEY_ITEM(KEY_I) Then
                                SAKI_KEYCNT = SAKI_KEYCNT + 1
                                ReDim Preserve KEY_ISAKI(SAKI_KEYCNT)
                                KEY_ISAKI(SAKI_KEYCNT) = KEY_ISAKI_I
                                Exit For
                            End If
                        Next
                    Next
                    Exit For
                End If
            Next
            ' The key indexes of the two tables are paired by position, so every KEY_ITEM name
            ' should be present in both item lists. Otherwise the pairs shift.
            MOTO_BA = OBJ_SET(MOTO)
            SAKI_BA = OBJ_SET(SAKI)
            Dim SAKI_OK As String = ""
            FOUND = -1
            For MOTO_I = 0 To SAKI_BA.GetLength(0) - 1
                SAKI_OK = ""
                ' If no key was found in SAKI, SAKI_KEYCNT stays -1, this loop never runs, and the
                ' method returns -1. A row matches only if every key column equals the value in
                ' MOTO row MOTO_POS.
                For KEY_IMOTO_I = 0 To SAKI_KEYCNT
                    If SAKI_BA(MOTO_I, KEY_ISAKI(KEY_IMOTO_I)) <> MOTO_BA(MOTO_POS, KEY_IMOTO(KEY_IMOTO_I)) Then
                        SAKI_OK = ""
                        Exit For
                    Else
                        SAKI_OK = "1"
                        FOUND = MOTO_I
                    End If
                Next
                If SAKI_OK = "1" Then
                    Exit For
                End If
            Next
            If SAKI_OK = "1" Then
                HYOU_SEARCH_FPD = FOUND
            End If
        Catch ex As Exception
            Throw New Exception("HYOU_SEARCH_FPD " + ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Any name other than 保険者マスタ returns a bare Object. A caller's late-bound GetLength on it then
    ''' raises an exception, which the caller rewraps.
    ''' </summary>
    Private Function OBJ_SET(CNAME As String) As Object
        Dim RTN_OBJ As New Object
        Select Case CNAME
            Case "保険者マスタ" : RTN_OBJ = 保険者マスタ
        End Select
        Return RTN_OBJ
    End Function

    ''' <summary>
    ''' Returns the first row's value of a column or expression as text. With no rows, it returns
    ''' "0" for a numeric item and "" otherwise. pItem, pTable and pCond go into the SQL unchanged.
    ''' </summary>
    Public Function Refer(pTable As String, pItem As String, Optional pCond As String = "") As String
        Refer = ""
        Dim pflg As Boolean = False
        Dim tReader As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim dt As New DataTable
        Dim pType As String
        Dim isNum As Boolean = False

        ' A +, -, "* " or "/ " marks pItem as an expression. It gets the alias "item" and is
        ' treated as numeric. A bare "*" has no trailing space, so it is not counted. A hyphen
        ' inside a column name does trigger this path.
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("* ") >= 0 Or pItem.IndexOf("/ ") >= 0 Then
            pflg = True
            isNum = True
            pItem = pItem & " As item"
        End If
        SQL = "SELECT " + pItem + " FROM " + pTable
        If pCond <> "" Then
            SQL = SQL + " Where " + pCond
        End If
        SQL = SQL + ";"
        Try
            ' For a plain column, its schema type decides numeric or not: char, date and time
            ' types count as text, everything else as numeric. If the column is not in the schema,
            ' isNum stays False.
            If pflg = False Then
                dt = dbj.GetSchema(pTable.ToLower)
                For i = 0 To dt.Rows.Count - 1
                    If dt.Rows(i).Item("COLUMN_NAME").ToString = pItem.ToLower Then
                        pType = dt.Rows(i).Item("TYPE_NAME")
                        If pType.IndexOf("varchar", StringComparison.OrdinalIgnoreCase) >= 0 Or pType.IndexOf("char", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Or pType.IndexOf("Date", StringComparison.OrdinalIgnoreCase) >= 0 Or pType.IndexOf("time", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Or pType.IndexOf("timestamp", StringComparison.OrdinalIgnoreCase) >= 0 Then
                            isNum = False
                            Exit For
                        Else
                            isNum = True
                            Exit For
                        End If
                    End If
                Next
            End If
            tReader = dbj.ExecuteSql2(SQL, -1)
            If tReader.HasRows Then
                tReader.Read()
                If pflg Then
                    Refer = GetValue(tReader, "item", isNum)
                Else
                    Refer = GetValue(tReader, pItem, isNum)
                End If
            Else
                If isNum Then
                    Refer = "0"
                Else
                    Refer = ""
                End If
            End If
            tReader.Dispose()
        Catch ex As Exception
            Throw New Exception("Refer", ex)
        Finally
            If tReader IsNot Nothing Then tReader.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Same query building as Refer, but it returns the first column of the first row as Decimal.
    ''' It returns 0 when there are no rows or the value is NULL.
    ''' </summary>
    Public Function Refer2(pTable As String, pItem As String, Optional pCond As String = "") As Decimal
        Refer2 = New Decimal
        Dim tReader As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim dt As New DataTable

        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("* ") >= 0 Or pItem.IndexOf("/ ") >= 0 Then
            pItem = pItem & " As item"
        End If
        SQL = "SELECT " + pItem + " FROM " + pTable
        If pCond <> "" Then
            SQL = SQL + " Where " + pCond
        End If
        SQL = SQL + ";"
        Try
            tReader = dbj.ExecuteSql2(SQL, -1)
            If tReader.HasRows Then
                tReader.Read()
                If Not tReader.IsDBNull(0) Then Refer2 = CDec(tReader(0))
            End If
            tReader.Dispose()
        Catch ex As Exception
            Throw New Exception("Refer2 " + ex.Message, ex)
        Finally
            If tReader IsNot Nothing Then tReader.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Reads a column by name. GetOrdinal fails if the name is not in the result. A NULL becomes
    ''' "0" or "" depending on pNum.
    ''' </summary>
    Public Function GetValue(myReader As OdbcDataReader, strName As String, pNum As Boolean) As String
        Dim Fld As Integer
        GetValue = ""
        Fld = myReader.GetOrdinal(strName)
        If myReader.IsDBNull(Fld) Then
            If pNum Then
                GetValue = "0"
            Else
                GetValue = ""
            End If
        Else
            GetValue = myReader.GetValue(Fld).ToString()
        End If
    End Function
    ''' <summary>
    ''' Strips trailing commas only. For example, "A,B,," stops at position 3 and gives "A,B". An
    ''' all-comma string such as ",," keeps one comma, because YCNT ends at 1. An empty string gives
    ''' "".
    ''' </summary>
    Private Function CNM_CUT(ByVal inSTR As String) As String
        Dim cCNT As Integer = 0
        Dim YCNT As Integer = inSTR.Length
        Dim cSTR1 As String
        For cCNT = inSTR.Length To 1 Step -1
            YCNT = cCNT
            cSTR1 = Mid(inSTR, cCNT, 1)
            If cSTR1 <> "," Then
                Exit For
            End If
        Next
        CNM_CUT = Mid(inSTR, 1, YCNT)
    End Function
    ''' <summary>
    ''' With pKbn = 1, this returns True when a matching row exists. Any other pKbn inverts the test
    ''' and returns True when none exists. The Int64 and Decimal overloads below follow the same
    ''' rule. The Exist1/2/3 message prefixes tell the overloads apart.
    ''' </summary>
    Private Function Exist(pKbn As Integer, pData As String, pTable As String, pItem As String, Optional pCond As String = "") As Boolean
        Dim tReader As OdbcDataReader = Nothing
        Dim SQL As String = ""

        Exist = False
        ' Only pData is quoted, with single quotes doubled. pItem, pTable and pCond are inserted
        ' as given.
        SQL = "SELECT " + pItem + " FROM " + pTable + " Where " + pItem + "= '" + Replace(pData, "'", "''") + "'"
        If pCond <> "" Then
            SQL = SQL + " AND " + pCond
        End If
        SQL = SQL + ";"
        Try
            tReader = dbj.ExecuteSql2(SQL, -1)
            If tReader.HasRows Then
                tReader.Read()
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
            Throw New Exception("Exist1 " + ex.Message, ex)
        Finally
            If tReader IsNot Nothing Then tReader.Dispose()
        End Try
    End Function
    Private Function Exist(pKbn As Integer, pData As Int64, pTable As String, pItem As String, Optional pCond As String = "") As Boolean
        Dim tReader As OdbcDataReader = Nothing
        Dim SQL As String = ""

        Exist = False
        ' The number is appended unquoted through string conversion.
        SQL = "SELECT " + pItem + " FROM " + pTable + " Where " + pItem + "= " & pData
        If pCond <> "" Then
            SQL = SQL + " AND " + pCond
        End If
        SQL = SQL + ";"
        Try
            tReader = dbj.ExecuteSql2(SQL, -1)
            If tReader.HasRows Then
                tReader.Read()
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
            Throw New Exception("Exist2 " + ex.Message, ex)
        Finally
            If tReader IsNot Nothing Then tReader.Dispose()
        End Try
    End Function
    Private Function Exist(pKbn As Integer, pData As Decimal, pTable As String, pItem As String, Optional pCond As String = "") As Boolean
        Dim tReader As OdbcDataReader = Nothing
        Dim SQL As String = ""

        Exist = False
        ' The Decimal goes through string conversion of the current culture before it is appended
        ' unquoted.
        SQL = "SELECT " + pItem + " FROM " + pTable + " Where " + pItem + "= " & pData
        If pCond <> "" Then
            SQL = SQL + " AND " + pCond
        End If
        SQL = SQL + ";"
        Try
            tReader = dbj.ExecuteSql2(SQL, -1)
            If tReader.HasRows Then
                tReader.Read()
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
            Throw New Exception("Exist3 " + ex.Message, ex)
        Finally
            If tReader IsNot Nothing Then tReader.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Checks in memory whether any record of テーブル has 項目 = 値 and also meets every "name = value"
    ''' pair in 条件. The pairs are joined by AND, and quotes around names and values are ignored.
    ''' </summary>
    Function ワーク有(値 As String, テーブル As String, 項目 As String, Optional 条件 As String = "") As Boolean
        ワーク有 = False
        Dim I As Integer = 0
        Dim SMCNT As Integer = 0
        Dim TMP_ARY() As String = Nothing
        Dim KOU_ARY() As String = Nothing
        Dim KOU_MAX As Integer = 0
        Dim TARGET As Integer = 0
        Dim JKEY_ARY(,) As String = New String(10, 3) {}
        Dim tBA As Object
        Dim KARY() As String = Nothing
        Dim HIT As Integer = 0
        Dim RTN As Boolean = False
        Dim JOKEN As String = 条件
        ' Only "and" and "And" are normalised. Other spellings such as "aNd" stay unsplit. Split
        ' also cuts any value that contains "AND".
        JOKEN = JOKEN.Replace("and", "AND")
        JOKEN = JOKEN.Replace("And", "AND")
        Try
            ' Row 0 holds the main item and value, and rows 1 and up hold the conditions. JKEY_ARY
            ' has 11 rows, so at most 10 conditions fit.
            JKEY_ARY(0, 0) = 項目
            JKEY_ARY(0, 1) = 値
            KOU_MAX = 1
            If 条件 <> "" Then
                TMP_ARY = Split(JOKEN, "AND")
                For I = 0 To TMP_ARY.Length - 1
                    KOU_ARY = Split(TMP_ARY(I), "=")
                    JKEY_ARY(I + 1, 0) = KOU_ARY(0).Replace("""", "").Replace("'", "").Trim
                    JKEY_ARY(I + 1, 1) = KOU_ARY(1).Replace("""", "").Replace("'", "").Trim
                    KOU_MAX = KOU_MAX + 1
                Next
            End If
            ' If テーブル is not in FDWFLD, SMCNT stays 0 and row 0's item list is used.
            For I = 0 To FDWFLD.GetLength(0) - 1
                If FDWFLD(I, 0) = テーブル Then
                    SMCNT = I
                    Exit For
                End If
            Next
            KARY = Split(FDWFLD(SMCNT, 1), ",")  '項目配列
            ' Column 2 receives each key's index in the item list. The loop stops at the first
            ' empty name, so an empty 項目 leaves every key unmapped.
            For I = 0 To JKEY_ARY.GetLength(0) - 1
                If JKEY_ARY(I, 0) = "" Then Exit For
                For J = 0 To KARY.Length - 1
                    KARY(J) = KARY(J).Replace("""", "")
                    If JKEY_ARY(I, 0) = KARY(J) Then
                        JKEY_ARY(I, 2) = J
                        Exit For
                    End If
                Next
            Next
            tBA = OBJ_SET(テーブル)
            '-------------------------
            For I = 0 To tBA.GetLength(1) - 1
                If tBA(JKEY_ARY(0, 2), I) = JKEY_ARY(0, 1) Then  '1件目が一致
                    HIT = 1
                    For J = 1 To KOU_MAX - 1
                        If tBA(JKEY_ARY(J, 2), I) = JKEY_ARY(J, 1) Then
                            HIT = HIT + 1
                        End If
                    Next
                    If HIT = KOU_MAX Then
                        RTN = True
                        Exit For
                    End If
                End If
            Next
            ワーク有 = RTN
            Exit Function
        Catch ex As Exception
            Throw New Exception("ワーク有 " + ex.Message, ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns the values of a run of consecutive items from the first record, at or after ST_POS,
    ''' that meets every condition. Unlike ワーク有, it has no separate main key, and AND is matched in
    ''' upper case only.
    ''' </summary>
    Private Function ワーク参照1(テーブル As String, 項目 As String, 条件 As String, ST_POS As Integer) As String()
        '        ST_POSより　条件に一致する行の項目の値をを返す
        Dim I As Integer = 0
        Dim J As Integer = 0
        Dim K As Integer = 0
        Dim JKEY_ARY(,) As String = New String(10, 3) {}
        Dim tBA As Object
        Dim SMCNT As Integer = 0
        Dim strName As String = ""
        Dim ITM_ARY() As String = Nothing
        Dim TMP_ARY() As String = Nothing
        Dim KOU_ARY() As String = Nothing
        Dim KOU_MAX As Integer = 0
        Dim TARGET As Integer = 0
        Dim RTV As Integer = 0
        Dim RTN_ARY() As String = Nothing
        Dim CUNT As Integer = -1
        ReDim RTN_ARY(0)
        Try
            ' 条件 is required. An empty string splits into one part with no "=", so KOU_ARY(1)
            ' fails and the error is rewrapped.
            TMP_ARY = Split(条件, "AND")
            For I = 0 To TMP_ARY.Length - 1
                KOU_ARY = Split(TMP_ARY(I), "=")
                JKEY_ARY(I, 0) = KOU_ARY(0).Replace("""", "").Replace("'", "").Trim
                JKEY_ARY(I, 1) = KOU_ARY(1).Replace("""", "").Replace("'", "").Trim
                KOU_MAX = KOU_MAX + 1
            Next
            For I = 0 To FDWFLD.GetLength(0) - 1  'テーブル位置
                If FDWFLD(I, 0) = テーブル Then
                    SMCNT = I
                    Exit For
                End If
            Next
            ITM_ARY = Split(FDWFLD(SMCNT, 1), ",")  '項目配列
            For I = 0 To ITM_ARY.Length - 1
                ITM_ARY(I) = ITM_ARY(I).Replace("""", "")
            Next
            For J = 0 To JKEY_ARY.GetLength(0) - 1 '条件項目の位置
                If JKEY_ARY(J, 0) = "" Then Exit For
                For I = 0 To ITM_ARY.Length - 1
                    If JKEY_ARY(J, 0) = ITM_ARY(I) Then
                        JKEY_ARY(J, 2) = I
                        Exit For
                    End If
                Next
            Next
            '項目位置
            strName = 項目.Replace("[]", "01")
            For I = 0 To ITM_ARY.Length - 1
                If strName = ITM_ARY(I) Then
                    TARGET = I
                    KOU_ARY = Nothing
                    KOU_ARY = Split(FDWFLD(SMCNT, 3), ",")
                    KOU_ARY(I) = KOU_ARY(I).Replace("""", "")
                    K = Integer.Parse(KOU_ARY(I))
                    Exit For
                End If
            Next
            ' If the item is not found, K stays 0 and the result is an empty array. If no record
            ' matches, the result has K slots that are left unset.
            ReDim RTN_ARY(K - 1)
            tBA = OBJ_SET(テーブル)
            '-------------------------
            For I = ST_POS To tBA.GetLength(1) - 1  'ST_POSより探す
                RTV = 0
                For J = 0 To KOU_MAX - 1
                    If tBA(JKEY_ARY(J, 2), I) = JKEY_ARY(J, 1) Then
                        RTV = RTV + 1
                    End If
                Next
                If RTV = KOU_MAX Then
                    CUNT = -1
                    ' Copies items TARGET to TARGET+K-1 of the matching record. For example,
                    ' TARGET 4 and K 3 copy items 4, 5 and 6 into slots 0, 1 and 2.
                    For K0 = TARGET To TARGET + K - 1
                        CUNT = CUNT + 1
                        RTN_ARY(CUNT) = tBA(K0, I)
                    Next
                    Return RTN_ARY
                End If
            Next
            Return RTN_ARY
        Catch ex As Exception
            Throw New Exception("ワーク参照1 " + ex.Message, ex)
        Finally
        End Try
    End Function
End Class
