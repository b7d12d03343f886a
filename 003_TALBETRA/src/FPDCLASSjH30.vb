' Wraps one ODBC connection object (dbj) and provides three groups of helpers on top of it. The
' first converts dates to Japanese era form by looking up the GENGO table. The second reads single
' values or existence checks with ad hoc SELECT statements. The third matches rows between named
' in-memory string tables. Open must succeed before any query helper runs, because every query
' goes through dbj. The gBack flag chosen before Open decides which interface class is built and
' whether Close disposes it. HYOU_SEARCH_FPD reads column lists from FDWFLD and resolves table
' names to arrays through OBJ_SET.
Imports System.Runtime.InteropServices
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Printing
Imports iTextSharp.text.Font
Imports System.Web
Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30
    '--------------------------------------------------------------------------
    Public gBack As Boolean = False
    ''' <summary>
    ''' Set True only after a successful Connect and reset to False by Close.
    ''' </summary>
    Private ConFlg As Boolean = False
    Public OUTCNT As Integer = 0
    Public inBufCnt1 As Integer = 0
    Public inBufCnt2 As Integer = 0
    Public inBufTotal As Integer = 0
    ''' <summary>
    ''' Named two-dimensional (row, column) string tables that OBJ_SET hands out by name for
    ''' HYOU_SEARCH_FPD; each starts as Nothing, so it must be filled before it is searched.
    ''' </summary>
    Public JBNWK As String(,) = Nothing
    Public JISK04BW1 As String(,) = Nothing
    Public JISK04W1 As String(,) = Nothing
    Public JISK042BW1 As String(,) = Nothing
    Public JISK042W1 As String(,) = Nothing
    Public JISY01W1 As String(,) = Nothing
    Public JISY05W1 As String(,) = Nothing
    Public JISY05W2 As String(,) = Nothing
    Public JISY05W3 As String(,) = Nothing
    Public JISY05W4 As String(,) = Nothing
    Public FILENAME As String(,) = Nothing
    Public JISYFDW2 As String(,) = Nothing
    Public JISKEY As String(,) = Nothing
    Public JISY07001C As String(,) = Nothing
    Public JISCNT As Integer = 0
    ''' <summary>
    ''' Rows 0 to 20 describe tables: column 0 holds a table name and column 1 a comma-separated
    ''' list of its column names, which HYOU_SEARCH_FPD uses to turn key names into column indexes.
    ''' </summary>
    Private FDWFLD(20, 5) As Object
    Public JISY12 As String(,) = Nothing
    Public JISY1011 As String(,) = Nothing
    Public JISY07011 As String(,) = Nothing
    '*************************************************************************
    '   機能：コンストラクタ
    '   戻値：なし
    '   備考：
    '*************************************************************************
    '--------------------------------------------------------------------------
    '************************************************************************
    '   機能：Access **.MDB のオープン
    '   戻値：True=成功、False=失敗
    '   備考：
    '************************************************************************
    Public Function Open() As Boolean
        ' gBack picks the interface class here, and Close reads the same flag to decide whether
        ' Dispose is called, so it should not change between Open and Close.
        If gBack Then
            dbj = New OdbcDbIf2
        Else
            dbj = New OdbcDbIf
        End If
        ' Any Connect failure is rethrown with "Open " prepended and the original as the inner
        ' exception, so a call either returns True or throws.
        Open = False
        Try
            dbj.Connect()
            ConFlg = True
            Open = True
        Catch ex As Exception
            Throw New Exception("Open " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Same as the parameterless overload except that the DSN is passed through to Connect.
    ''' </summary>
    Public Function Open(ByVal pDsn As String) As Boolean
        If gBack Then
            dbj = New OdbcDbIf2
        Else
            dbj = New OdbcDbIf
        End If
        Open = False
        Try
            dbj.Connect(pDsn)
            ConFlg = True
            Open = True
        Catch ex As Exception
            Throw New Exception("Open " & ex.Message, ex)
        End Try
    End Function
    '************************************************************************
    '   機能：**.MDB のクローズ
    '   戻値：True=成功、False=失敗
    '   備考：
    '************************************************************************
    Public Function Close() As Boolean
        Close = False
        Try
            ' Disconnect always runs; Dispose runs only when gBack is False.
            dbj.Disconnect()
            If Not gBack Then
                dbj.Dispose()
            End If
            ConFlg = False
            Close = True
        Catch ex As Exception
            Throw New Exception("Close " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Shifts a date by KAZU years, months or days according to pYM ("Y", "M" or "D"); any other
    ''' pYM leaves the date unchanged but still reformats it, and a non-numeric KAZU makes CInt
    ''' throw.
    ''' </summary>
    Public Function HIdukeWA(ByVal pDate As String, ByVal KAZU As String, ByVal pYM As String) As String
        Dim wrkDate As String
        wrkDate = pDate
        Try
            ' An empty input is returned as is, before any parsing.
            If pDate = "" Then
                HIdukeWA = wrkDate
                Exit Function
            End If
            ' Only eight-character compact values (yyyyMMdd) are rewritten to yyyy/MM/dd; other
            ' lengths go to Date.Parse unchanged.
            If Len(pDate) = 8 Then
                pDate = (Mid(pDate, 1, 4) & "/" & Mid(pDate, 5, 2) & "/" & Mid(pDate, 7, 2))
            End If
            Dim dt As Date
            dt = Date.Parse(pDate)
            If pYM = "Y" Then dt = dt.AddYears(CInt(KAZU))
            If pYM = "M" Then dt = dt.AddMonths(CInt(KAZU))
            If pYM = "D" Then dt = dt.AddDays(CInt(KAZU))
            ' Date.ToString uses the current culture's default date-and-time pattern, so the
            ' result includes a time part and need not match the input format.
            wrkDate = dt.ToString
            HIdukeWA = wrkDate
        Catch ex As Exception
            Throw New Exception("HizukeWa " & ex.Message, ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Builds "  " + era name + " " + two-digit era year from the GENGO row whose SDATE..EDATE
    ''' range contains the date; if no row matches, it returns an empty string.
    ''' </summary>
    Public Function GetWareki(ByVal pDate As String) As String
        GetWareki = ""
        Dim s As String
        Dim rstS As String = ""
        Dim strS As String = ""
        ' This parse is outside the Try, so an unparseable pDate throws unwrapped.
        s = Date.Parse(pDate).ToString("yyyyMMdd")
        Dim Reader As OdbcDataReader = Nothing
        Dim SqlState As String = ""
        ' The range test compares eight-digit yyyyMMdd strings, which sort in date order, so it
        ' relies on SDATE and EDATE holding the same form.
        SqlState = "Select * FROM GENGO Where SDATE <= '" & s & "' AND EDATE >= '" & s & "';"
        Try
            Reader = dbj.ExecuteSql2(SqlState)
            If Reader.HasRows = True Then
                Reader.Read()
                rstS = Reader("GENGO")
                strS = Reader("SDATE")
                strS = strS.Substring(0, 4)
                ' Era year = input year − era start year + 1, formatted "00"; for an era starting
                ' in year 2000 and an input in 2002 this gives 2002 − 2000 + 1 = "03". The input
                ' year is cut from pDate itself, so pDate must begin with a four-digit year.
                strS = ((Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(strS)) + 1).ToString("00")
                GetWareki = "  " & rstS & " " & strS
            End If
            Reader.Dispose()
        Catch ex As Exception
            Throw New Exception("GetWareki " & ex.Message, ex)
        Finally
            If Reader IsNot Nothing Then Reader.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Same lookup as GetWareki, with the two-digit month appended directly after the era year.
    ''' </summary>
    Public Function GetWarekiYM(ByVal pDate As String) As String
        GetWarekiYM = ""
        Dim s As String
        Dim rstS As String = ""
        Dim strS As String = ""
        s = Date.Parse(pDate).ToString("yyyyMMdd")
        Dim Reader As OdbcDataReader = Nothing
        Dim SqlState As String = ""
        SqlState = "Select * FROM GENGO Where SDATE <= '" & s & "' AND EDATE >= '" & s & "';"
        Try
            Reader = dbj.ExecuteSql2(SqlState)
            If Reader.HasRows = True Then
                Reader.Read()
                rstS = Reader("GENGO")
                strS = Reader("SDATE")
                strS = strS.Substring(0, 4)
                strS = ((Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(strS)) + 1).ToString("00")
                ' The month is taken from characters 5–6 of pDate, so pDate must look like
                ' yyyy/MM/…; with era year 03 and month 07 the result ends in " 0307".
                GetWarekiYM = "  " & rstS & " " & strS & pDate.Substring(5, 2)
            End If
        Catch ex As Exception
            Throw New Exception("GetWarekiYM " & ex.Message, ex)
        Finally
            If Reader IsNot Nothing Then Reader.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Fills a format template: FMT is upper-cased first, then JJ becomes the two-digit era year
    ''' and MM and DD come from the normalized yyyyMMdd string, so "jj.mm.dd" yields something like
    ''' "03.07.15".
    ''' </summary>
    Public Function GetWareki2(ByVal pDate As String, ByVal FMT As String) As String
        GetWareki2 = ""
        Dim s As String = ""
        Dim rstS As String = ""
        Dim strS As String = ""
        Dim pFmt As String = ""
        s = Date.Parse(pDate).ToString("yyyyMMdd")
        pFmt = FMT.ToUpper
        Dim Reader As OdbcDataReader = Nothing
        Dim SqlState As String = ""
        SqlState = "Select * FROM GENGO Where SDATE <= '" & s & "' AND EDATE >= '" & s & "';"
        Try
            Reader = dbj.ExecuteSql2(SqlState)
            If Reader.HasRows = True Then
                Reader.Read()
                rstS = Reader("GENGO")
                strS = Reader("SDATE")
                strS = strS.Substring(0, 4)
                ' The integer result is stored into a String variable and turned back into a
                ' number by Val below so it can be padded to two digits.
                strS = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(strS)) + 1
                GetWareki2 = pFmt
                GetWareki2 = GetWareki2.Replace("gg", rstS)
                GetWareki2 = GetWareki2.Replace("JJ", Val(strS).ToString("00"))
                GetWareki2 = GetWareki2.Replace("MM", s.Substring(4, 2))
                GetWareki2 = GetWareki2.Replace("DD", s.Substring(6, 2))
            End If
        Catch ex As Exception
            Throw New Exception("GetWarekiYM " & ex.Message, ex)
        Finally
            If Reader IsNot Nothing Then Reader.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Returns PAGEF, which is False for any arguments.
    ''' </summary>
    Public Function DSPFLG(ByVal SRTWK As String(,), ByVal CNT As Integer) As String
        Dim PAGEF As Boolean = False
        Dim KENSHIN As Integer() = New Integer(2) {}
        Dim K_TOP As Integer() = New Integer(2) {}
        Dim K_PSTAR As Integer() = New Integer(2) {}
        Dim K_PCNT As Integer() = New Integer(2) {}
        Dim K_KLVST As Integer() = New Integer(2) {}
        Dim K_KLVED As Integer() = New Integer(2) {}
        DSPFLG = PAGEF
    End Function
    ''' <summary>
    ''' Returns the index of the first row in table SAKI whose key columns equal those of row
    ''' MOTO_POS in table MOTO, or -1 when nothing matches or no keys could be mapped.
    ''' </summary>
    Public Function HYOU_SEARCH_FPD(ByVal MOTO As String, ByVal MOTO_POS As Integer, ByVal SAKI As String, ByVal KEY_ITEM As String()) As Integer
        Dim row As Integer = 0
        Dim ii As Integer = 0
        Dim MOTO_KEY As Object = New Object
        Dim SAKI_KEY As Object = New Object
        Dim KEY_NUM0 As Integer() = Nothing
        Dim KEY_NUM1 As Integer() = Nothing
        Dim KEY_DATA As String() = Nothing
        Dim ptrA As Integer = -1
        Dim ptrB As Integer = -1
        Dim wrk As String = ""
        HYOU_SEARCH_FPD = -1
        Try
            ' Both index arrays get one slot so that ReDim Preserve can grow them; ptrA and ptrB
            ' start at -1 and are incremented before each store.
            ReDim KEY_NUM0(0)
            ReDim KEY_NUM1(0)
            row = 0
            Do
                ' Only the first FDWFLD row carrying this table name is used; if none matches, the
                ' loop stops after row 20 with no key indexes recorded.
                If FDWFLD(row, 0) = MOTO Then
                    wrk = FDWFLD(row, 1)
                    ' NENDO is renamed to NENDO1 before 年度 becomes NENDO. In the reverse order the
                    ' freshly produced NENDO would also turn into NENDO1. TUKI/年月 follow the same
                    ' pattern.
                    If MOTO = "SRTWK" Then
                        wrk = wrk.Replace("NENDO", "NENDO1")
                        wrk = wrk.Replace("年度", "NENDO")
                        wrk = wrk.Replace("TUKI", "TUKI1")
                        wrk = wrk.Replace("年月", "TUKI")
                    End If

                    KEY_DATA = wrk.Split(","c)
                    Dim i As Integer = 0
                    ' For each key name in order, the position of its first occurrence in the
                    ' column list is appended. For KEY_ITEM {"B","A"} and list "A,B,C" the result
                    ' is {1,0}. Names not found are skipped, so the two index arrays line up only
                    ' if every key exists in both tables.
                    For i = 0 To KEY_ITEM.Length - 1
                        For ii = 0 To KEY_DATA.Length - 1
                            If KEY_DATA(ii) = KEY_ITEM(i) Then
                                ptrA += 1
                                ReDim Preserve KEY_NUM0(ptrA)
                                KEY_NUM0(ptrA) = ii
                                Exit For
                            End If
                        Next
                    Next
                    Exit Do
                End If
                row += 1
            Loop While row <= 20

            row = 0
            Do
                If FDWFLD(row, 0) = SAKI Then
                    ' The target table's list is mapped the same way, without the SRTWK renaming.
                    KEY_DATA = FDWFLD(row, 1).split(",")
                    For i As Integer = 0 To KEY_ITEM.Length - 1
                        For ii = 0 To KEY_DATA.Length - 1
                            If KEY_DATA(ii) = KEY_ITEM(i) Then
                                ptrB += 1
                                ReDim Preserve KEY_NUM1(ptrB)
                                KEY_NUM1(ptrB) = ii
                                Exit For
                            End If
                        Next
                    Next
                    Exit Do
                End If
                row += 1
            Loop While row <= 20

            ' The arrays are held as Object, so the GetLength and two-index accesses below are
            ' late-bound.
            MOTO_KEY = Me.OBJ_SET(MOTO)
            SAKI_KEY = Me.OBJ_SET(SAKI)
            Dim EXT_FLG As String = ""
            ' ptrA is reused from here on to hold the matching row index.
            ptrA = -1
            For row = 0 To SAKI_KEY.GetLength(0) - 1
                EXT_FLG = ""
                ' Runs over ptrB + 1 key pairs, stopping at the first mismatch. If ptrB is still
                ' -1 the body never runs, EXT_FLG stays empty and -1 is returned.
                For ii = 0 To ptrB
                    ' KEY_NUM0 is indexed with SAKI's key count, so MOTO needs at least as many
                    ' mapped keys. Otherwise the index error surfaces as the wrapped exception
                    ' below.
                    If SAKI_KEY(row, KEY_NUM1(ii)) <> MOTO_KEY(MOTO_POS, KEY_NUM0(ii)) Then
                        EXT_FLG = ""
                        Exit For
                    End If
                    EXT_FLG = "1"
                    ptrA = row
                Next
                If EXT_FLG = "1" Then Exit For
            Next
            If EXT_FLG = "1" Then
                HYOU_SEARCH_FPD = ptrA
                Exit Function
            End If
        Catch ex As Exception
            Throw New Exception("HYOU_SEARCH_FPD " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the array field that matches the name; an unknown name yields a plain Object, which
    ''' has no GetLength, so the search above then throws.
    ''' </summary>
    Private Function OBJ_SET(ByVal CNAME As String) As Object
        Dim RNAME As Object = New Object
        Select Case CNAME
            Case "JBNWK"
                RNAME = JBNWK
            Case "JISK04BW1"
                RNAME = JISK04BW1
            Case "JISK04W1"
                RNAME = JISK04W1
            Case "JISK042BW1"
                RNAME = JISK042BW1
            Case "JISK042W1"
                RNAME = JISK042W1
            Case "JISY01W1"
                RNAME = JISY01W1
            Case "JISY05W1"
                RNAME = JISY05W1
            Case "JISY05W2"
                RNAME = JISY05W2
            Case "JISY05W3"
                RNAME = JISY05W3
            Case "JISY05W4"
                RNAME = JISY05W4
            Case "FILENAME"
                RNAME = FILENAME
            Case "JISYFDW"
                RNAME = JISYFDW
            Case "JISYFDW2"
                RNAME = JISYFDW2
            Case "JISKEY"
                RNAME = JISKEY
            Case "保険者マスタ"
                RNAME = 保険者マスタ
        End Select
        Return RNAME
    End Function
    ''' <summary>
    ''' Returns one column (or expression) from the first row of a SELECT as a string; when there
    ''' are no rows it returns "0" for numeric items and "" otherwise.
    ''' </summary>
    Public Function Refer(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As String
        Refer = ""
        Dim Reader As OdbcDataReader = Nothing
        Dim SqlState As String = ""
        Dim pItemFlg As Boolean = False
        Dim sTable As New DataTable
        Dim sType As String
        Dim NumFlg As Boolean = False
        ' An item containing +, -, "* " or "/ " is treated as an expression. It is aliased "item"
        ' so GetValue can find it by name and is assumed numeric. For example, "A + B" becomes "A
        ' + B As item".
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("* ") >= 0 Or pItem.IndexOf("/ ") >= 0 Then
            pItemFlg = True
            NumFlg = True
            pItem = pItem + " As item"
        End If
        SqlState = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            SqlState = SqlState + " Where " & pCond
        End If
        SqlState = SqlState + ";"
        Try
            If pItemFlg = False Then
                ' For a plain column, the schema is fetched by lower-cased table name and the
                ' column's type decides the empty-result value. Types containing char, date or
                ' time count as text and all others as numeric. If the column is not found, NumFlg
                ' stays False.
                sTable = dbj.GetSchema(pTable.ToLower)
                For i As Integer = 0 To sTable.Rows.Count - 1
                    If sTable.Rows(i).Item("COLUMN_NAME").ToString = pItem.ToLower Then
                        sType = sTable.Rows(i).Item("TYPE_NAME")
                        If sType.IndexOf("varchar", StringComparison.OrdinalIgnoreCase) >= 0 Or
                           sType.IndexOf("char", StringComparison.OrdinalIgnoreCase) >= 0 Or
                           sType.IndexOf("Date", StringComparison.OrdinalIgnoreCase) >= 0 Or
                           sType.IndexOf("time", StringComparison.OrdinalIgnoreCase) >= 0 Or
                           sType.IndexOf("timestamp", StringComparison.OrdinalIgnoreCase) >= 0 Then
                            NumFlg = False
                        Else
                            NumFlg = True
                        End If
                        Exit For
                    End If
                Next
            End If
            Reader = dbj.ExecuteSql2(SqlState)
            If Reader.HasRows = True Then
                ' Only the first row is read; any further rows are ignored.
                Reader.Read()
                If pItemFlg = True Then
                    Refer = GetValue(Reader, "item", NumFlg)
                Else
                    Refer = GetValue(Reader, pItem, NumFlg)
                End If
            Else
                If NumFlg = True Then
                    Refer = "0"
                Else
                    Refer = ""
                End If
            End If
        Catch ex As Exception
            ' Unlike the other helpers, only "Refer" is used as the message, and the cause stays
            ' in the inner exception.
            Throw New Exception("Refer", ex)
        Finally
            If Reader IsNot Nothing Then Reader.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Returns the first column of the first row as Decimal, or 0 when there is no row or the value
    ''' is NULL. A non-numeric value fails the implicit conversion and is rethrown.
    ''' </summary>
    Public Function Refer2(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Decimal
        Dim Reader As OdbcDataReader = Nothing
        Dim SqlState As String = ""
        Dim dtRefer2 As New DataTable
        Refer2 = 0
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("* ") >= 0 Or pItem.IndexOf("/ ") >= 0 Then
            pItem = pItem + " As item"
        End If
        SqlState = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            SqlState = SqlState + " Where " & pCond
        End If
        SqlState = SqlState + ";"
        Try
            Reader = dbj.ExecuteSql2(SqlState)
            If Reader.HasRows = True Then
                Reader.Read()
                If Not Reader.IsDBNull(0) Then Refer2 = Reader.Item(0)
            Else
            End If
        Catch ex As Exception
            Throw New Exception("Refer2 " & ex.Message, ex)
        Finally
            If Reader IsNot Nothing Then Reader.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Reads a named column as a string, mapping NULL to "0" when pNum is True and to "" otherwise;
    ''' GetOrdinal throws if the name is not in the result.
    ''' </summary>
    Public Function GetValue(ByVal myReader As OdbcDataReader, ByVal strName As String, ByVal pNum As Boolean) As String
        Dim Num As Integer = 0
        GetValue = ""
        Num = myReader.GetOrdinal(strName)
        If myReader.IsDBNull(Num) Then
            If pNum = True Then
                GetValue = "0"
            Else
                GetValue = ""
            End If
        Else
            GetValue = myReader.GetValue(Num).ToString
        End If
    End Function
    ''' <summary>
    ''' Strips trailing commas. "A,B,," gives "A,B" and an empty string gives "". An all-comma input
    ''' such as ",,," keeps its first character, because the loop stops at I = 1.
    ''' </summary>
    Private Function CNM_CUT(ByVal inSTR As String) As String
        Dim I As Integer
        Dim O_LEN As Integer
        Dim wkSTR As String
        O_LEN = inSTR.Length
        For I = inSTR.Length To 1 Step -1
            O_LEN = I
            wkSTR = Mid(inSTR, I, 1)
            If wkSTR <> "," Then
                Exit For
            End If
        Next
        Return Mid(inSTR, 1, O_LEN)
    End Function
    ''' <summary>
    ''' Queries for pItem = pData, with single quotes in pData doubled and Nothing treated as "".
    ''' With pKbn = 1 it returns True when a row exists; with any other pKbn the answer is inverted,
    ''' True when no row exists.
    ''' </summary>
    Private Function Exist(ByVal pKbn As Integer, ByVal pData As String, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Dim Reader As OdbcDataReader = Nothing
        Dim SqlState As String = ""
        Exist = False
        SqlState = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & "= '" & If(pData, "").Replace("'", "''") & "'"
        If pCond <> "" Then
            SqlState = SqlState & "AND " & pCond
        End If
        SqlState = SqlState & ";"
        Try
            Reader = dbj.ExecuteSql2(SqlState)
            If Reader.HasRows = True Then
                Reader.Read()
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
            If Reader IsNot Nothing Then Reader.Dispose()
        End Try
    End Function
End Class
