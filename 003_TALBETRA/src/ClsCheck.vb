' Holds helpers for date shifting, Gregorian-to-era conversion through the GENGO table, one-value
' and existence lookups built as SELECT text, rounding, and row searches over in-memory string
' arrays. Every database method sends its SQL through the late-bound dbj object and reads the
' result as an OdbcDataReader, so dbj must be assigned before any of them runs. The array searches
' take their layout from FDWFLD and their data from HJERRW or 保険者マスタ through OBJ_SET, so these
' must be filled first. Each method wraps any failure in a new Exception whose message starts with
' a method name, keeping the original as InnerException.
Partial Public Class ClsCheck

    ''' <summary>
    ''' Late-bound, so ExecuteSql2 and GetSchema are resolved at run time; a Nothing value makes
    ''' every query method throw, and that error is then wrapped by the method's Catch.
    ''' </summary>
    Public dbj As Object
    Public gBack As Boolean = False         'ﾊﾞｯｸﾌﾗｸﾞ
    Public OUTCNT As Integer = 0            'ヘルプ表示カウント

    '---全国
    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer = 0
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer = 0
    Public gﾈﾝﾄﾞ As Date = Nothing
    Public gﾈﾝｹﾞﾂ As Date = Nothing

    Public gdiv As Integer = 0
    Private gchkkey As String = ""

    Private ConFlg As Boolean = False
    Private errmast As New DataTable("errmast")
    Private INIT_FLG As Boolean = False
    ''' <summary>
    ''' Read by ワーク有 and ワーク参照1 as (field position, record) where the field position comes from the
    ''' FDWFLD field list, so the first dimension must follow that list's order.
    ''' </summary>
    Public HJERRW(,) As String = Nothing
    Public 保険者マスタ(,) As String = Nothing
    Public JISCNT As Integer = 0
    ''' <summary>
    ''' Layout rows for the in-memory tables: column 0 is the table name matched against テーブル,
    ''' column 1 a comma-separated field list (double quotes are stripped before comparing), and
    ''' column 3 a comma-separated list, by field position, of how many consecutive fields form a
    ''' repeated group.
    ''' </summary>
    Private FDWFLD(20, 5) As Object


    ''' <summary>
    ''' Returns the date as "yyyy/MM/dd" after shifting it by KAZU units, where pYM is "Y", "M" or
    ''' "D"; any other pYM only reformats the date, and an empty pDate comes back as "". KAZU is a
    ''' string converted implicitly, so non-numeric text throws. AddMonths clamps, so a day-31 date
    ''' shifted by "M" and "1" lands on the last day of the following month.
    ''' </summary>
    Public Function HIdukeWA(ByVal pDate As String, ByVal KAZU As String, ByVal pYM As String) As String

        Dim mWkDate As String
        mWkDate = pDate

        Try
            If pDate = "" Then
                HIdukeWA = mWkDate
                Exit Function
            End If

            ' An 8-character input is taken as yyyyMMdd and given slashes so Date.Parse can read
            ' it; input of any other length goes to Date.Parse unchanged.
            If Len(pDate) = 8 Then
                pDate = Mid(pDate, 1, 4) & "/" & Mid(pDate, 5, 2) & "/" & Mid(pDate, 7, 2)
            End If

            Dim mdate As System.DateTime = Date.Parse(pDate)

            If pYM = "Y" Then
                mdate = mdate.AddYears(KAZU)
            End If
            If pYM = "M" Then
                mdate = mdate.AddMonths(KAZU)
            End If
            If pYM = "D" Then
                mdate = mdate.AddDays(CInt(KAZU))
            End If
            mWkDate = mdate.ToString("yyyy/MM/dd")

            Return mWkDate

        Catch ex As Exception
            Throw New Exception("HizukeWa " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Finds the GENGO row whose SDATE..EDATE range holds the date and returns two spaces, the era
    ''' name, a space and a two-digit era year, or "" when no row matches. The era year is the
    ''' Gregorian year minus the start year plus 1, so a start year of 2000 and an input year of
    ''' 2003 give "04". pDate must parse and must begin with its four-digit year, because the year
    ''' is cut from the raw string.
    ''' </summary>
    Public Function GetWareki(ByVal pDate As String) As String

        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""

        GetWareki = ""

        Dim No As String = ""
        Dim Start As String = ""
        Dim STR As String
        Dim WADATE As String
        Dim DAY As String
        WADATE = "" : Dim WAYear As String
        ' The date is normalized to yyyyMMdd so the string comparisons against SDATE and EDATE
        ' follow date order, which holds only if those columns store the same 8-digit form.
        DAY = Date.Parse(pDate).ToString("yyyyMMdd")      '西暦変換

        sql = "Select * FROM GENGO Where SDATE <= '" & DAY & "' AND EDATE >= '" & DAY & "';"

        Try
            myReader = dbj.ExecuteSql2(sql)


            'データを取得する
            If myReader.HasRows Then
                myReader.Read()
                WADATE = myReader("GENGO")
                Start = myReader("SDATE")
                ' Only the year of SDATE is kept, so any date in the era's first calendar year
                ' counts as year 01, whatever the start month.
                Start = Start.Substring(0, 4)

                WAYear = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(Start) + 1).ToString("00")

                GetWareki = "  " & WADATE & " " & WAYear

            End If


            myReader.Dispose()

            Exit Function
        Catch ex As Exception
            Throw New Exception("GetWareki " & ex.Message, ex)
        Finally

            If myReader IsNot Nothing Then myReader.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' Same lookup and era-year rule as GetWareki, with the two characters at index 5 of pDate
    ''' added after the year.
    ''' </summary>
    Public Function GetWarekiYM(ByVal pDate As String) As String

        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""

        GetWarekiYM = ""

        Dim No As String = ""
        Dim Start As String = ""
        Dim STR As String
        Dim WADATE As String
        Dim DAY As String
        WADATE = "" : Dim WAYear As String
        DAY = Date.Parse(pDate).ToString("yyyyMMdd")      '西暦変換

        sql = "Select * FROM GENGO Where SDATE <= '" & DAY & "' AND EDATE >= '" & DAY & "';"

        Try
            myReader = dbj.ExecuteSql2(sql)


            'データを取得する
            If myReader.HasRows Then
                myReader.Read()
                WADATE = myReader("GENGO")
                Start = myReader("SDATE")
                Start = Start.Substring(0, 4)

                WAYear = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(Start) + 1).ToString("00")

                ' Characters 5 and 6 are the month only for input shaped like "yyyy/MM/dd":
                ' "2003/07/15" with an era starting in 2000 gives era name, " 04" and "07", with
                ' no space between the year and the month.
                GetWarekiYM = "  " & WADATE & " " & WAYear & pDate.Substring(5, 2)

            End If

        Catch ex As Exception
            Throw New Exception("GetWarekiYM " & ex.Message, ex)
        Finally

            If myReader IsNot Nothing Then myReader.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' Builds era text from a template: FMT is upper-cased, then GG becomes the era name, JJ the
    ''' two-digit era year, and MM and DD the month and day. With an era starting in 2000, "gg
    ''' JJ.MM.DD" and "2003/07/15" give the era name followed by " 04.07.15". Because the template
    ''' is upper-cased, lowercase tokens work, but any other letters in it come back in upper case.
    ''' No matching GENGO row gives "".
    ''' </summary>
    Public Function GetWareki2(ByVal pDate As String, ByVal FMT As String) As String

        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""

        GetWareki2 = ""


        Dim Start As String = ""
        Dim WaNen As String
        Dim WADATE As String
        Dim DAY As String
        DAY = "" : Dim WAYear As String
        DAY = Date.Parse(pDate).ToString("yyyyMMdd")      '西暦変換
        Dim wkFMT As String = ""
        wkFMT = FMT.ToUpper
        sql = "Select * FROM GENGO Where SDATE <= '" & DAY & "' AND EDATE >= '" & DAY & "';"

        Try
            myReader = dbj.ExecuteSql2(sql)


            'データを取得する
            If myReader.HasRows Then
                myReader.Read()
                WADATE = myReader("GENGO")
                Start = myReader("SDATE")
                Start = Start.Substring(0, 4)

                WAYear = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(Start) + 1)

                ' Month and day come from the parsed date, but the era year comes from the first
                ' four characters of raw pDate, so the input must begin with its year.
                GetWareki2 = wkFMT
                GetWareki2 = GetWareki2.Replace("GG", WADATE)
                GetWareki2 = GetWareki2.Replace("JJ", Val(WAYear).ToString("00"))
                GetWareki2 = GetWareki2.Replace("MM", DAY.Substring(4, 2))
                GetWareki2 = GetWareki2.Replace("DD", DAY.Substring(6, 2))


                '⭐️gg年JJ月MM日
                '⭐️MM月DD日
                '⭐️JJMMDD


            End If

        Catch ex As Exception
            Throw New Exception("GetWarekiYM " & ex.Message, ex)
        Finally

            If myReader IsNot Nothing Then myReader.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' Maps a table name to its in-memory array. Any other name returns a bare Object, so the
    ''' callers' late-bound GetLength fails on it and the error surfaces through their Catch.
    ''' </summary>
    Private Function OBJ_SET(ByVal CNAME As String) As Object

        Dim wkBODY As New Object
        Select Case CNAME
            Case "HJERRW"
                wkBODY = HJERRW
            Case "保険者マスタ"
                wkBODY = 保険者マスタ
        End Select
        Return wkBODY

    End Function

    ''' <summary>
    ''' Returns one value, as text, from the first row of "SELECT pItem FROM pTable [Where pCond]".
    ''' An item containing an operator is aliased "item" and treated as numeric; otherwise the
    ''' column's type from dbj.GetSchema decides. A numeric result that is missing or NULL becomes
    ''' "0", and a text result becomes "".
    ''' </summary>
    Public Function Refer(ByVal pTable As String, _
                          ByVal pItem As String, _
                          Optional ByVal pCond As String = "") _
                          As String
        Refer = ""
        Dim euFlg As Boolean = False
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim tblColumns As New DataTable

        Dim rDATA As String
        Dim nFlg As Boolean = False

        ' "*" and "/" count only when followed by a space, so a plain "*" column list is not taken
        ' as an expression, while any "+" or "-", even inside a name, is.
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("* ") >= 0 Or pItem.IndexOf("/ ") >= 0 Then
            euFlg = True
            nFlg = True
            pItem = pItem & " As item"

        End If

        sql = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            sql = sql & " Where " & pCond
        End If
        sql = sql & ";"

        Try
            If euFlg = False Then
                tblColumns = dbj.GetSchema(pTable.ToLower)

                ' Names are compared in lower case and the first matching column decides. A type
                ' name containing char, date or time (case-insensitive) is text, and any other is
                ' numeric. When no column matches, nFlg stays False and the value is treated as
                ' text.
                For ii = 0 To tblColumns.Rows.Count - 1
                    If tblColumns.Rows(ii)("COLUMN_NAME").ToString = pItem.ToLower Then
                        rDATA = tblColumns.Rows(ii)("TYPE_NAME")
                        If rDATA.IndexOf("varchar", StringComparison.OrdinalIgnoreCase) >= 0 Or _
                            rDATA.IndexOf("char", StringComparison.OrdinalIgnoreCase) >= 0 Or _
                              rDATA.IndexOf("Date", StringComparison.OrdinalIgnoreCase) >= 0 Or _
                                rDATA.IndexOf("time", StringComparison.OrdinalIgnoreCase) >= 0 Or _
                                  rDATA.IndexOf("timestamp", StringComparison.OrdinalIgnoreCase) >= 0 Then
                            nFlg = False
                            Exit For
                        Else
                            nFlg = True
                            Exit For
                        End If
                    End If
                Next
            End If

            myReader = dbj.ExecuteSql2(sql)

            If myReader.HasRows Then
                myReader.Read()
                If euFlg = True Then
                    Refer = GetValue(myReader, "item", nFlg)
                Else
                    Refer = GetValue(myReader, pItem, nFlg)
                End If
            Else
                ' No row found: return "0" for a numeric item and "" for text, the same values
                ' GetValue gives for a NULL.
                If nFlg = True Then
                    Refer = "0"
                Else
                    Refer = ""
                End If
            End If

            myReader.Dispose()

        Catch ex As Exception
            Throw New Exception("Refer", ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

    'すべて取得用
    Public Function Refer2(ByVal pTable As String, _
                          ByVal pItem As String, _
                          Optional ByVal pCond As String = "") _
                          As Decimal

        ' Returns the first column of the first row as a Decimal, read by position, so the "item"
        ' alias does not matter here. No row or a NULL gives 0, and text that cannot convert to
        ' Decimal throws and is wrapped.
        Refer2 = 0
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim tblColumns As New DataTable

        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("* ") >= 0 Or pItem.IndexOf("/ ") >= 0 Then
            pItem = pItem & " As item"
        End If

        sql = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            sql = sql & " Where " & pCond
        End If
        sql = sql & ";"

        Try
            myReader = dbj.ExecuteSql2(sql)

            If myReader.HasRows Then
                myReader.Read()
                If Not myReader.IsDBNull(0) Then Refer2 = myReader.Item(0)
            End If

            myReader.Dispose()

        Catch ex As Exception
            Throw New Exception("Refer2 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Reads a column by name and returns it as text, or "0" (when pNum is set) or "" (otherwise)
    ''' for a NULL; an unknown name makes GetOrdinal throw.
    ''' </summary>
    Public Function GetValue(ByVal myReader As System.Data.Odbc.OdbcDataReader, _
                              ByVal strName As String, _
                                ByVal pNum As Boolean) _
                                As String
        GetValue = ""
        Dim idx As Integer = 0
        idx = myReader.GetOrdinal(strName)
        If myReader.IsDBNull(idx) = True Then
            If pNum = True Then
                GetValue = "0"
            Else
                GetValue = ""
            End If
        Else
            GetValue = myReader.GetValue(idx).ToString
        End If

    End Function

    ''' <summary>
    ''' Removes trailing commas by scanning back to the last non-comma character: "a,b,," gives
    ''' "a,b". An empty string gives "". An all-comma string keeps one comma, because the loop stops
    ''' at position 1.
    ''' </summary>
    Private Function CNM_CUT(ByVal inSTR As String) As String
        Dim rData As String

        Dim i As Integer = 0
        Dim zz As Integer = inSTR.Length
        For i = inSTR.Length To 1 Step -1
            zz = i
            Dim wkSTR As String = Mid(inSTR, i, 1)
            If wkSTR <> "," Then
                Exit For
            End If
        Next

        ' zz holds the position where the backward scan stopped, which is the length of the kept
        ' prefix.
        rData = Mid(inSTR, 1, zz)
        Return rData
    End Function

    ''' <summary>
    ''' Checks whether any row has pItem equal to pData, with pCond added as an extra AND term. pKbn
    ''' 1 returns True when a row exists; any other pKbn inverts the answer, returning True only
    ''' when no row exists, so one call serves both "must exist" and "must not exist" checks.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer,
                           ByVal pData As String,
                             ByVal pTable As String,
                               ByVal pItem As String,
                                 Optional ByVal pCond As String = "") _
                                As Boolean
        Exist = False
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""

        ' pData is quoted as a string literal with single quotes doubled, so an embedded
        ' apostrophe stays part of the value.
        sql = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & "= '" & Replace(pData, "'", "''") & "'"
        If pCond <> "" Then
            sql = sql & "AND " & pCond
        End If
        sql = sql & ";"

        Try
            myReader = dbj.ExecuteSql2(sql)

            If myReader.HasRows Then
                myReader.Read()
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
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Long overload of the same check; the number is placed into the SQL unquoted, so pItem should
    ''' be a numeric column.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer,
                           ByVal pData As Long,
                             ByVal pTable As String,
                               ByVal pItem As String,
                                 Optional ByVal pCond As String = "") _
                                As Boolean
        Exist = False
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & "= " & pData
        If pCond <> "" Then
            sql = sql & " AND " & pCond
        End If
        sql = sql & ";"

        Try
            myReader = dbj.ExecuteSql2(sql)

            If myReader.HasRows Then
                myReader.Read()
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
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Decimal overload of the same check; the value goes into the SQL unquoted, through its string
    ''' form.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer,
                           ByVal pData As Decimal,
                             ByVal pTable As String,
                               ByVal pItem As String,
                                 Optional ByVal pCond As String = "") _
                                As Boolean
        Exist = False
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sql As String = ""

        sql = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & "= " & pData
        If pCond <> "" Then
            sql = sql & " AND " & pCond
        End If
        sql = sql & ";"

        Try
            myReader = dbj.ExecuteSql2(sql)

            If myReader.HasRows Then
                myReader.Read()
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
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Rounds to pDigits decimals. pRound 1 truncates toward zero, pRound 2 moves away from zero,
    ''' and any other value rounds half away from zero. For 1.234 at 2 digits: mode 1 gives
    ''' Floor(123.4)/100 = 1.23, mode 2 gives Ceiling(123.4)/100 = 1.24, and the default gives 1.23.
    ''' For -1.234, mode 1 uses Ceiling(-123.4) = -123 and gives -1.23.
    ''' </summary>
    Public Function Round(ByVal pValue As Decimal, ByVal pDigits As Integer _
                                        , Optional ByVal pRound As Integer = 0) As Decimal
        Round = 0

        Dim wk_v As Double

        Dim dig As Decimal


        ' 10 ^ pDigits is a Double converted to Decimal. A negative pDigits gives a fraction (−1
        ' gives 0.1, rounding to tens) for modes 1 and 2, but Math.Round throws for it in the
        ' default mode.
        dig = CDec(10 ^ pDigits)


        Select Case pRound

            Case 1 '切捨て
                If pValue > 0 Then
                    Round = Math.Floor(pValue * dig) / dig
                Else
                    Round = Math.Ceiling(pValue * dig) / dig
                End If

            Case 2
                If pValue > 0 Then
                    Round = Math.Ceiling(pValue * dig) / dig
                Else
                    Round = Math.Floor(pValue * dig) / dig
                End If


            Case Else
                Round = System.Math.Round(pValue, pDigits, MidpointRounding.AwayFromZero)

        End Select


        Return Round

    End Function

    ''' <summary>
    ''' In-memory counterpart of Exist: returns True when some record of テーブル has 項目 equal to 値 and
    ''' also meets every "field = value" term in 条件. Values are compared as exact strings after
    ''' quotes are removed, so "01" does not match "1". wkb2 has 11 rows, which allows the main test
    ''' plus at most 10 AND terms.
    ''' </summary>
    Public Function ワーク有(ByVal 値 As String, ByVal テーブル As String, _
                                ByVal 項目 As String, _
                                Optional ByVal 条件 As String = "") As Boolean

        ワーク有 = False
        Dim wLIN As Integer
        Dim wCT As Integer
        Dim wBUF() As String
        Dim wBUF2() As String
        Dim wCNT As Integer
        Dim wI As Integer = 0
        Dim wziCount As Integer = 0
        Dim wkb2(10, 3) As String

        Dim WF_DATA As Object
        Dim CT() As String = Nothing
        Dim wSQL As String = ""
        Dim IsMatch As Boolean = False

        ' Only the spellings "and", "And" and "AND" are turned into the separator; Split is
        ' case-sensitive, so other casings are not split.
        Dim wCond As String = 条件
        wCond = wCond.Replace("and", "AND")
        wCond = wCond.Replace("And", "AND")

        Try

            wkb2(0, 0) = 項目 : wkb2(0, 1) = 値
            wLIN = 1
            If 条件 <> "" Then
                wBUF = Split(wCond, "AND")
                For wCT = 0 To wBUF.Length - 1
                    wBUF2 = Split(wBUF(wCT), "=")
                    ' Each term must contain "="; without one, wBUF2(1) is out of range and the
                    ' error is wrapped by the Catch. Quotes and apostrophes are removed from both
                    ' sides.
                    wkb2(wCT + 1, 0) = wBUF2(0).Replace("""", "").Replace("'", "").Trim
                    wkb2(wCT + 1, 1) = wBUF2(1).Replace("""", "").Replace("'", "").Trim
                    If wkb2(wCT + 1, 0) = "HCD" Then
                        Dim ibuba As Integer
                        ibuba = Val(wkb2(wCT + 1, 1))
                    End If
                    wLIN = wLIN + 1
                Next
            End If

            ' When no FDWFLD row names the table, wziCount stays 0 and the first row's field list
            ' is used.
            For wCT = 0 To FDWFLD.GetLength(0) - 1
                If FDWFLD(wCT, 0) = テーブル Then
                    wziCount = wCT
                    Exit For
                End If
            Next
            CT = Split(FDWFLD(wziCount, 1), ",")

            ' Column 2 of each condition row receives that field's position in the list, which
            ' later selects the first index of WF_DATA; the loop stops at the first empty
            ' condition row.
            For i = 0 To wkb2.GetLength(0) - 1
                If wkb2(i, 0) = "" Then
                    Exit For
                Else
                    For wCNT = 0 To CT.Length - 1
                        CT(wCNT) = CT(wCNT).Replace("""", "")
                        If wkb2(i, 0) = CT(wCNT) Then
                            wkb2(i, 2) = wCNT
                            Exit For
                        End If
                    Next
                End If
            Next

            WF_DATA = OBJ_SET(テーブル)


            ' Records run along the second dimension. wI starts at 1 for the main 項目 test already
            ' passed, so a record matches only when all wLIN terms agree, and the search stops at
            ' the first match.
            For i = 0 To WF_DATA.GetLength(1) - 1
                If WF_DATA(wkb2(0, 2), i) = wkb2(0, 1) Then
                    '会社ｺｰﾄﾞ一致
                    wI = 1
                    For wCT = 1 To wLIN - 1
                        If WF_DATA(wkb2(wCT, 2), i) = wkb2(wCT, 1) Then
                            wI = wI + 1
                        End If
                    Next
                    If wI = wLIN Then
                        IsMatch = True
                        Exit For
                    End If
                End If
            Next
            ワーク有 = IsMatch

        Catch ex As Exception
            Throw New Exception("ワーク有 " & ex.Message, ex)
        Finally

        End Try

    End Function
    ''' <summary>
    ''' Returns the repeated field group named by 項目 from the first record, at or after ST_POS, that
    ''' meets every 条件 term; ST_POS lets a caller resume past an earlier hit. "[]" in 項目 becomes
    ''' "01" to find the group's first field, and FDWFLD column 3 at that position gives the group
    ''' size. With fields "A,B01,B02,B03" and a size of 3 at position 1, "B[]" returns fields 1 to 3
    ''' of the record.
    ''' </summary>
    Private Function ワーク参照1(ByVal テーブル As String, _
                                ByVal 項目 As String, _
                                ByVal 条件 As String, _
                                ByVal ST_POS As Integer) As String()

        Dim wLIN As Integer
        Dim wCT As Integer
        Dim wCNT As Integer
        Dim wI As Integer = 0
        Dim wziCount As Integer = 0
        Dim wkb2(10, 3) As String
        Dim WF_DATA As Object
        Dim wBUF() As String
        Dim wBUF2() As String
        Dim wKOMOKU As String = ""
        Dim CT() As String
        Dim wCT2 As Integer = 0
        Dim wABC As Integer = 0
        Dim wKOMOKU_POS As Integer = 0
        Dim wKOMOKU_LEN As Integer = 0
        Dim wBUF_WK() As String = Nothing
        Dim wCT_SCH As Integer = -1
        Dim wIRT() As String = Nothing

        ReDim wIRT(0)

        Try

            ' Here 条件 must use upper-case AND and is required: an empty string yields one term
            ' without "=", which throws when the value part is read.
            wBUF = Split(条件, "AND")
            For wCT = 0 To wBUF.Length - 1
                wBUF2 = Split(wBUF(wCT), "=")
                wkb2(wCT, 0) = wBUF2(0).Replace("""", "").Replace("'", "").Trim
                wkb2(wCT, 1) = wBUF2(1).Replace("""", "").Replace("'", "").Trim
                wLIN = wLIN + 1
            Next

            For wCT = 0 To FDWFLD.GetLength(0) - 1
                If FDWFLD(wCT, 0) = テーブル Then
                    wziCount = wCT
                    Exit For
                End If
            Next
            ' Double quotes are stripped from every field name once, up front, before the
            ' condition fields and the 項目 name are matched against them.
            CT = Split(FDWFLD(wziCount, 1), ",")
            For wCNT = 0 To CT.Length - 1
                CT(wCNT) = CT(wCNT).Replace("""", "")
            Next

            For i = 0 To wkb2.GetLength(0) - 1
                If wkb2(i, 0) = "" Then
                    Exit For
                Else
                    For wCNT = 0 To CT.Length - 1
                        If wkb2(i, 0) = CT(wCNT) Then
                            wkb2(i, 2) = wCNT
                            Exit For
                        End If
                    Next
                End If
            Next
            '対象項目を繰り返し取得
            wKOMOKU = 項目.Replace("[]", "01")
            ' If 項目 is not in the list, the group size stays 0 and an empty array is returned.
            For wCT = 0 To CT.Length - 1
                If wKOMOKU = CT(wCT) Then
                    wKOMOKU_POS = wCT '開始
                    wBUF_WK = Nothing
                    wBUF_WK = Split(FDWFLD(wziCount, 3), ",")
                    wBUF_WK(wCT) = wBUF_WK(wCT).Replace("""", "")
                    wKOMOKU_LEN = Integer.Parse(wBUF_WK(wCT)) '長さ
                    Exit For
                End If
            Next

            ' The result keeps this size even when nothing matches, so a caller gets wKOMOKU_LEN
            ' Nothing entries rather than an empty array.
            ReDim wIRT(wKOMOKU_LEN - 1)

            WF_DATA = OBJ_SET(テーブル)

            ' wLIN started at the default of 0 and counts the terms, so a record matches only when
            ' every term agrees.
            For wCT = ST_POS To WF_DATA.GetLength(1) - 1
                wABC = 0
                For wCT2 = 0 To wLIN - 1
                    If WF_DATA(wkb2(wCT2, 2), wCT) = wkb2(wCT2, 1) Then
                        wABC = wABC + 1
                    End If
                Next
                If wABC = wLIN Then
                    wCT_SCH = -1
                    ' Copies the consecutive fields starting at the group's first position into
                    ' the result array, in order.
                    For wCNT = wKOMOKU_POS To wKOMOKU_POS + wKOMOKU_LEN - 1
                        wCT_SCH = wCT_SCH + 1
                        wIRT(wCT_SCH) = WF_DATA(wCNT, wCT)
                    Next
                    ワーク参照1 = wIRT
                    Exit Function
                End If
            Next
            ワーク参照1 = wIRT
        Catch ex As Exception
            Throw New Exception("ワーク参照1 " & ex.Message, ex)
        Finally
        End Try
    End Function
End Class
