' Reads and maintains rows in an ODBC database through OdbcDbIf, building every SQL statement as
' concatenated text. ClsKousin offers single lookups: a row count, three Exist overloads,
' conversion between a calendar year and an era label through the GENGO and GENGO2 tables,
' deletion of GNERR rows, and a null-aware column reader. Except for Refer5, they all run on the
' class's db object, which must already be connected. ClsMaej keeps its own connection, so Open
' must come before its JIS前 methods and Close after them. Each JIS前 variant walks the matching
' 保険者マスタ rows and inserts a starter row into a caller-named table wherever none exists yet for
' that year and DIV.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports JBCRYLIB

Imports System.Data.SqlTypes
Imports System.Runtime.InteropServices

Partial Public Class ClsKousin

    ''' <summary>
    ''' Counts the rows of pTable that have a non-null NENDO, optionally filtered by pCond, which is
    ''' inserted after WHERE as raw SQL text. It opens and closes its own connection rather than
    ''' using the shared one, so it works without any prior Open.
    ''' </summary>
    Public Function Refer5(ByVal pTable As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As Integer
        Refer5 = 0
        Dim myReader As OdbcDataReader = Nothing
        Dim db As New OdbcDbIf
        Dim SqlS As String = ""
        Dim myTbl As New DataTable

        Dim SelectItem As String = "COUNT(NENDO) as CNT"

        SqlS = "SELECT " & SelectItem
        SqlS &= " FROM " & pTable

        If pCond <> "" Then
            SqlS &= " Where " & pCond
        End If
        SqlS &= ";"

        Try

            db.Connect("kokuho", "kokuho", "kokuho")
            myReader = db.ExecuteSql2(SqlS)

            ' The count comes back in the first column. If no row is read, the result stays 0.
            If myReader.HasRows = True Then
                myReader.Read()
                Refer5 = CInt(myReader(0))
            End If
        Catch ex As Exception
            ' Wraps the error with the method name so the caller can tell which query failed, and
            ' keeps the original as the inner exception.
            Throw New Exception("Refer5 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike, so the reader and the private connection are
            ' released even when the query throws.
            If Not myReader Is Nothing Then myReader.Dispose()
            db.Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' Checks whether pItem equals pData in pTable, with pCond ANDed in as raw SQL. When pKbn is 1
    ''' it returns True if a match is found. For any other pKbn the sense is inverted: True means no
    ''' match was found.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As String, ByVal pTable As String, ByVal pItem As String,
                          Optional ByVal pCond As String = "") As Boolean
        Exist = False
        Dim myReader As OdbcDataReader
        Dim SqlS As String = ""

        SqlS = "SELECT " & pItem & " FROM " & pTable
        ' Single quotes in pData are doubled so the value stays inside one SQL string literal.
        SqlS &= " Where " & pItem & " = '" & Replace(pData, "'", "''") & "'"

        If pCond <> "" Then
            SqlS &= " AND " & pCond
        End If
        SqlS &= ";"

        Try
            myReader = db.ExecuteSql2(SqlS)

            ' Only HasRows is used. No row is read, so a single match and many matches give the
            ' same answer.
            If myReader.HasRows = True Then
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
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Overload for Long keys. The number is appended without quotes, so pItem must be a numeric
    ''' column. The pKbn rule matches the String overload.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As Long, ByVal pTable As String, ByVal pItem As String,
                         Optional ByVal pCond As String = "") As Boolean
        Exist = False
        Dim myReader As OdbcDataReader
        Dim SqlS As String = ""

        SqlS = "SELECT " & pItem & " FROM " & pTable
        SqlS &= " Where " & pItem & " = " & pData

        If pCond <> "" Then
            SqlS &= " AND " & pCond
        End If
        SqlS &= ";"

        Try
            myReader = db.ExecuteSql2(SqlS)

            If myReader.HasRows = True Then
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
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Overload for Decimal keys. The value is turned into text by VB string concatenation, which
    ''' follows the current culture's number format.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As Decimal, ByVal pTable As String, ByVal pItem As String,
                         Optional ByVal pCond As String = "") As Boolean
        Exist = False
        Dim myReader As OdbcDataReader
        Dim SqlS As String = ""

        SqlS = "SELECT " & pItem & " FROM " & pTable
        SqlS &= " Where " & pItem & " = " & pData

        If pCond <> "" Then
            SqlS &= " AND " & pCond
        End If
        SqlS &= ";"

        Try
            myReader = db.ExecuteSql2(SqlS)

            If myReader.HasRows = True Then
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
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Turns a date string into "&lt;era name&gt; &lt;year within era&gt;" by finding the GENGO row
    ''' whose SDATE..EDATE range contains pDate. Both pDate and SDATE must begin with a four-digit
    ''' year.
    ''' </summary>
    Public Function GetWareki(ByVal pDate As String) As String
        GetWareki = ""
        Dim myReader As OdbcDataReader = Nothing
        Dim SqlS As String = ""
        Dim wk_GENGON As String = ""
        Dim wk_SDATE As String = ""
        SqlS = "SELECT * FROM GENGO Where SDATE <= '" & Replace(pDate, "'", "''") & "' AND EDATE >= '" & Replace(pDate, "'", "''") & "';"
        Try

            myReader = db.ExecuteSql2(SqlS)

            If myReader.HasRows = True Then
                myReader.Read()

                wk_GENGON = CStr(myReader("GENGO"))
                wk_SDATE = CStr(myReader("SDATE"))

                wk_SDATE = wk_SDATE.Substring(0, 4)
                ' The era's first year counts as 1. For example, a start year of 1990 and a pDate
                ' year of 1995 give 1995 - 1990 + 1 = 6.
                wk_SDATE = CStr(Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(wk_SDATE) + 1)
                ' If no range matches, the result stays empty. If several match, only the first
                ' row read is used.
                GetWareki = wk_GENGON & " " & wk_SDATE.ToString

            End If
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("GetWareki " & ex.Message, ex)
        Finally
        End Try

    End Function
    ''' <summary>
    ''' Reverses an era-based date using GENGO2. Its two leading digits are the year within the era,
    ''' and ADDNEN from the matching row is added to them. The rest of pDate is kept unchanged.
    ''' </summary>
    Public Function GetSeireki(ByVal pDate As String) As String
        GetSeireki = ""
        Dim myReader As OdbcDataReader = Nothing
        Dim SqlS As String = ""
        Dim wk_GENGON As String = ""
        Dim wk_SDATE As String = ""
        SqlS = "SELECT * FROM GENGO2 Where SDATE <= '" & Replace(pDate, "'", "''") & "' AND EDATE >= '" & Replace(pDate, "'", "''") & "';"
        Try

            myReader = db.ExecuteSql2(SqlS)

            If myReader.HasRows = True Then
                myReader.Read()

                wk_SDATE = CStr(myReader("ADDNEN"))

                ' Example: pDate "05/04/01" with ADDNEN 2018 gives 5 + 2018 = 2023, and the result
                ' is "2023/04/01". A pDate shorter than two characters makes Substring throw,
                ' which is rethrown wrapped.
                wk_SDATE = CStr(Integer.Parse(pDate.Substring(0, 2)) + Integer.Parse(wk_SDATE))
                GetSeireki = wk_SDATE.ToString & pDate.Substring(2)

            End If
            myReader.Dispose()
        Catch ex As Exception
            Throw New Exception("GetSeireki " & ex.Message, ex)
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Deletes every GNERR row whose ERRCD equals the empty string literal. It returns True only
    ''' when the statement ran without an exception, no matter how many rows were removed.
    ''' </summary>
    Public Function ERRCD削() As Boolean
        ERRCD削 = False
        Dim strSQL As String

        strSQL = "  Delete From GNERR as tb1 "
        strSQL &= " where tb1.ERRCD = '' "
        Try

            db.ExecuteSql(strSQL)
            ERRCD削 = True
        Catch ex As Exception
            Throw New Exception("ERRCD削 " & ex.Message, ex)
        Finally
        End Try

    End Function
    ''' <summary>
    ''' Reads column strName by name. SQL NULL becomes "0" when pNum is True, for numeric use, and
    ''' "" otherwise; any other value becomes its ToString text. An unknown column name makes
    ''' GetOrdinal throw.
    ''' </summary>
    Public Function GetValue(ByVal myReader As OdbcDataReader, ByVal strName As String, ByVal pNum As Boolean) As String
        GetValue = ""

        Dim nCol As Integer = 0
        nCol = myReader.GetOrdinal(strName)

        If myReader.IsDBNull(nCol) = True Then
            If pNum = True Then
                GetValue = "0"
            Else
                GetValue = ""
            End If
        Else
            GetValue = myReader.GetValue(nCol).ToString
        End If

    End Function

End Class
Public Class ClsMaej
    ''' <summary>
    ''' cm is not used by any method shown here. db is the connection that every ClsMaej method runs
    ''' on.
    ''' </summary>
    Dim cm As New ClsCommon
    Dim db As New OdbcDbIf
    ''' <summary>
    ''' ConFlg tracks whether Open has succeeded and Close has not yet run. Nothing here reads it.
    ''' </summary>
    Dim ConFlg As Boolean = False

    Public Function Open() As Boolean
        Open = False

        Try
            ' Uses the same fixed connection arguments as ClsKousin.Refer5.
            db.Connect("kokuho", "kokuho", "kokuho")
            ConFlg = True
            Open = True
        Catch ex As Exception
            Throw New Exception("Open " & ex.Message, ex)
        End Try

    End Function

    Public Function Close() As Boolean
        Close = False

        Try
            ' Disconnects and then disposes the db object. Calling Open again on the same instance
            ' would reuse a disposed object.
            db.Disconnect()
            db.Dispose()
            ConFlg = False
            Close = True

        Catch ex As Exception
            Throw New Exception("Close " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Makes sure gTBL has a row for each selected insurer for year gNENDO and division gDIV.
    ''' Existing rows are left untouched, so calling it again only fills gaps.
    ''' </summary>
    Public Function JIS前(ByVal gTBL As String, ByVal gNENDO As Date, ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gDIV As Integer, ByVal gSEL As Integer, ByVal gSHCD As Integer, ByVal gEHCD As Integer) As Boolean
        Dim myReader1 As OdbcDataReader = Nothing
        Dim myReader2 As OdbcDataReader = Nothing
        Dim SqlS As String
        JIS前 = False

        SqlS = "Select"
        SqlS &= " TCD"
        SqlS &= ",HCD"
        SqlS &= " From 保険者マスタ"
        SqlS &= " Where TCD =" & gTCD

        ' gSEL 0 picks the single insurer gHCD. Any other value picks every insurer flagged SEL =
        ' 1. In both cases HCD must also lie between gSHCD and gEHCD, so a gHCD outside that range
        ' selects nothing.
        If gSEL = 0 Then
            SqlS &= " And HCD =" & gHCD
        Else
            SqlS &= " And SEL =1"
        End If

        SqlS &= " And HCD Between " & gSHCD & " And " & gEHCD
        SqlS &= " Order By HCD"

        SqlS &= ";"

        Try
            myReader1 = db.ExecuteSql2(SqlS)

            ' A second query runs for each insurer while myReader1 is still open, so the
            ' connection must allow two active readers.
            Do While myReader1.Read = True

                Dim SqlSS As String
                SqlSS = "Select"
                SqlSS &= " NENDO"
                SqlSS &= ",TCD"
                SqlSS &= ",HCD"
                SqlSS &= " From " & gTBL
                ' The Date is concatenated with VB's default conversion, so the literal follows
                ' the current culture's date format. The insert below uses the same text, which
                ' keeps the check and the insert consistent.
                SqlSS &= " Where NENDO ='" & gNENDO & "'"
                SqlSS &= "   And TCD =" & myReader1("TCD")
                SqlSS &= "   And HCD =" & myReader1("HCD")
                SqlSS &= "   And DIV =" & gDIV
                SqlSS &= ";"

                myReader2 = db.ExecuteSql2(SqlSS)
                If myReader2.HasRows = False Then
                    ' CHKKEY is the year, six zeros, TCD padded to 2 digits, HCD padded to 3 and
                    ' DIV padded to 2. For example, year 2024, TCD 5, HCD 12 and DIV 3 give
                    ' "20240000000501203".
                    Dim keykey As String = gNENDO.ToString("yyyy") & "000000" & Format(myReader1("TCD"), "00") & Format(myReader1("HCD"), "000") & gDIV.ToString("d2")
                    Dim SqlUS As String
                    SqlUS = "Insert Into " & gTBL & " ("
                    SqlUS &= " NENDO"
                    SqlUS &= ",TUKI"
                    SqlUS &= ",TCD"
                    SqlUS &= ",HCD"
                    SqlUS &= ",DIV"
                    SqlUS &= ",CHKKEY"
                    SqlUS &= ",SEL"
                    SqlUS &= ",CDATE"
                    SqlUS &= ")"

                    SqlUS &= " Values("
                    SqlUS &= " '" & (gNENDO) & "'"
                    ' The new row starts with TUKI null, SEL 0 and CDATE set to the database's
                    ' current time.
                    SqlUS &= ", Null"
                    SqlUS &= ", " & (myReader1("TCD"))
                    SqlUS &= ", " & (myReader1("HCD"))
                    SqlUS &= ", " & (gDIV)
                    SqlUS &= ",'" & keykey & "'"
                    SqlUS &= ", 0"
                    SqlUS &= ", now()"
                    SqlUS &= ");"
                    db.ExecuteSql(SqlUS)
                End If
                ' The inner reader is closed before moving to the next insurer, so each iteration
                ' leaves at most one open reader.
                myReader2.Dispose()

            Loop
            myReader1.Dispose()
            JIS前 = True
        Catch ex As Exception
            ' Only the method name is passed as the message; the real cause is in InnerException.
            Throw New Exception("JIS前", ex)
        Finally
            ' Covers the path where an exception stops the loop early. On the normal path these
            ' readers were already disposed above.
            If myReader2 IsNot Nothing Then myReader2.Dispose()
            If myReader1 IsNot Nothing Then myReader1.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Same as JIS前, but gKBN is an extra key. The existence check and the new row both include
    ''' KBN, so rows that differ only by KBN are kept apart.
    ''' </summary>
    Public Function JIS前07(ByVal gTBL As String, ByVal gNENDO As Date, ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gDIV As Integer, ByVal gKBN As String, ByVal gSEL As Integer, ByVal gSHCD As Integer, ByVal gEHCD As Integer) As Boolean
        Dim myReader1 As OdbcDataReader = Nothing
        Dim myReader2 As OdbcDataReader = Nothing
        Dim SqlS As String
        JIS前07 = False

        SqlS = "Select"
        SqlS &= " TCD"
        SqlS &= ",HCD"
        SqlS &= " From 保険者マスタ"
        SqlS &= " Where TCD =" & gTCD

        If gSEL = 0 Then
            SqlS &= " And HCD =" & gHCD
        Else
            SqlS &= " And SEL =1"
        End If

        SqlS &= " And HCD Between " & gSHCD & " And " & gEHCD
        SqlS &= " Order By HCD"

        SqlS &= ";"

        Try
            myReader1 = db.ExecuteSql2(SqlS)

            Do While myReader1.Read = True

                Dim SqlSS As String
                SqlSS = "Select"
                SqlSS &= " NENDO"
                SqlSS &= ",TCD"
                SqlSS &= ",HCD"
                SqlSS &= " From " & gTBL
                SqlSS &= " Where NENDO ='" & gNENDO & "'"
                SqlSS &= "   And TCD =" & myReader1("TCD")
                SqlSS &= "   And HCD =" & myReader1("HCD")
                SqlSS &= "   And DIV =" & gDIV
                ' KBN is matched as quoted text with its single quotes doubled, the same way the
                ' insert writes it.
                SqlSS &= "   And KBN ='" & Replace(gKBN, "'", "''") & "'"
                SqlSS &= ";"

                myReader2 = db.ExecuteSql2(SqlSS)
                If myReader2.HasRows = False Then
                    ' CHKKEY leaves KBN out, so two rows with different KBN values get the same
                    ' key.
                    Dim keykey As String = gNENDO.ToString("yyyy") & "000000" & Format(myReader1("TCD"), "00") & Format(myReader1("HCD"), "000") & gDIV.ToString("d2")
                    Dim SqlUS As String
                    SqlUS = "Insert Into " & gTBL & " ("
                    SqlUS &= " NENDO"
                    SqlUS &= ",TUKI"
                    SqlUS &= ",TCD"
                    SqlUS &= ",HCD"
                    SqlUS &= ",DIV"
                    SqlUS &= ",KBN"
                    SqlUS &= ",CHKKEY"
                    SqlUS &= ",SEL"
                    SqlUS &= ",CDATE"
                    SqlUS &= ")"

                    SqlUS &= " Values("
                    SqlUS &= " '" & (gNENDO) & "'"
                    SqlUS &= ", Null"
                    SqlUS &= ", " & (myReader1("TCD"))
                    SqlUS &= ", " & (myReader1("HCD"))
                    SqlUS &= ", " & (gDIV)
                    SqlUS &= ",'" & Replace(gKBN, "'", "''") & "'"
                    SqlUS &= ",'" & keykey & "'"
                    SqlUS &= ", 0"
                    SqlUS &= ", now()"
                    SqlUS &= ");"
                    db.ExecuteSql(SqlUS)
                End If
                myReader2.Dispose()

            Loop
            myReader1.Dispose()
            JIS前07 = True
        Catch ex As Exception
            Throw New Exception("JIS前07", ex)
        Finally
            If myReader2 IsNot Nothing Then myReader2.Dispose()
            If myReader1 IsNot Nothing Then myReader1.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Same as JIS前, but each new row also stores DIVY7, which is derived from gDIV.
    ''' </summary>
    Public Function JIS前08(ByVal gTBL As String, ByVal gNENDO As Date, ByVal gTCD As Integer, ByVal gHCD As Integer, ByVal gDIV As Integer, ByVal gSEL As Integer, ByVal gSHCD As Integer, ByVal gEHCD As Integer) As Boolean
        Dim myReader1 As OdbcDataReader = Nothing
        Dim myReader2 As OdbcDataReader = Nothing
        Dim SqlS As String
        JIS前08 = False

        SqlS = "Select"
        SqlS &= " TCD"
        SqlS &= ",HCD"
        SqlS &= " From 保険者マスタ"
        SqlS &= " Where TCD =" & gTCD

        If gSEL = 0 Then
            SqlS &= " And HCD =" & gHCD
        Else
            SqlS &= " And SEL =1"
        End If

        SqlS &= " And HCD Between " & gSHCD & " And " & gEHCD
        SqlS &= " Order By HCD"

        SqlS &= ";"

        Try
            myReader1 = db.ExecuteSql2(SqlS)

            Do While myReader1.Read = True

                Dim SqlSS As String
                SqlSS = "Select"
                SqlSS &= " NENDO"
                SqlSS &= ",TCD"
                SqlSS &= ",HCD"
                SqlSS &= " From " & gTBL
                SqlSS &= " Where NENDO ='" & gNENDO & "'"
                SqlSS &= "   And TCD =" & myReader1("TCD")
                SqlSS &= "   And HCD =" & myReader1("HCD")
                SqlSS &= "   And DIV =" & gDIV
                SqlSS &= ";"

                myReader2 = db.ExecuteSql2(SqlSS)
                If myReader2.HasRows = False Then
                    Dim keykey As String = gNENDO.ToString("yyyy") & "000000" & Format(myReader1("TCD"), "00") & Format(myReader1("HCD"), "000") & gDIV.ToString("d2")
                    Dim SqlUS As String
                    Dim mkDivY7 As Integer
                    ' DIV in 1-6, 16-21, 31-36 or 46-51 gets 9 added, and every other value gets 6
                    ' subtracted. For example, DIV 3 gives 12, DIV 10 gives 4 and DIV 0 gives -6.
                    Select Case gDIV
                        Case 1 To 6, 16 To 21, 31 To 36, 46 To 51
                            mkDivY7 = gDIV + 9
                        Case Else
                            mkDivY7 = gDIV - 6
                    End Select
                    SqlUS = "Insert Into " & gTBL & " ("
                    SqlUS &= " NENDO"
                    SqlUS &= ",TUKI"
                    SqlUS &= ",TCD"
                    SqlUS &= ",HCD"
                    SqlUS &= ",DIV"
                    SqlUS &= ",DIVY7"
                    SqlUS &= ",CHKKEY"
                    SqlUS &= ",SEL"
                    SqlUS &= ",CDATE"
                    SqlUS &= ")"

                    SqlUS &= " Values("
                    SqlUS &= " '" & (gNENDO) & "'"
                    SqlUS &= ", Null"
                    SqlUS &= ", " & (myReader1("TCD"))
                    SqlUS &= ", " & (myReader1("HCD"))
                    SqlUS &= ", " & (gDIV)
                    ' DIVY7 is written only when the row is created. Existing rows keep whatever
                    ' value they already hold.
                    SqlUS &= ", " & (mkDivY7)
                    SqlUS &= ",'" & keykey & "'"
                    SqlUS &= ", 0"
                    SqlUS &= ", now()"
                    SqlUS &= ");"
                    db.ExecuteSql(SqlUS)
                End If
                myReader2.Dispose()

            Loop
            myReader1.Dispose()
            JIS前08 = True
        Catch ex As Exception
            Throw New Exception("JIS前08", ex)
        Finally
            If myReader2 IsNot Nothing Then myReader2.Dispose()
            If myReader1 IsNot Nothing Then myReader1.Dispose()
        End Try

    End Function

End Class
