' Reads single values and row existence from database tables, converts between era-style and
' Western years, and clears error rows, all through SQL text built by string concatenation. Each
' query method builds a SELECT from a table, a column or expression and optional WHERE text,
' passes it to db.ExecuteSql2, looks at most at the first row, and disposes the reader. Refer
' relies on GetValue to turn the read value into a string, choosing "0" or an empty string for
' missing values depending on whether the item is judged numeric. Failures are rethrown as a new
' Exception whose message starts with the method name and whose inner exception is the original.
Imports System.Data.Odbc
Partial Public Class ClsPrtput


#Region "指定テーブル.指定項目参照(文字列、数値判断)"
    ''' <summary>
    ''' Returns the first row's value of pItem as a string, or "0" or an empty string when there is
    ''' no row or the value is NULL; pItem may be a plain column or an arithmetic expression.
    ''' </summary>
    Public Function Refer(ByVal pTable As String,
                              ByVal pItem As String,
                              Optional ByVal pCond As String = "",
                              Optional ByVal pDsn As String = "") As String
        Dim wRtn As String = ""
        Dim wMath As Boolean = False
        Dim wRDR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim wSQL As String = ""
        Dim wSch As New DataTable
        Dim wTypeNam As String
        Dim wNumChk As Boolean = False

        ' Any +, -, * or / anywhere in pItem marks it as an expression, e.g. "QTY*PRICE" becomes
        ' "QTY*PRICE as item", is read back by that alias and is always treated as numeric without
        ' a schema lookup.
        If (pItem.IndexOf("+") >= 0) Or (pItem.IndexOf("-") >= 0) Or (pItem.IndexOf("*") >= 0) Or (pItem.IndexOf("/") >= 0) Then
            wMath = True
            wNumChk = True
            pItem = pItem & " as item"
        End If

        ' With pTable "T", pItem "NAME" and pCond "CD = 1" the text becomes "SELECT NAME FROM T
        ' Where CD = 1;"; pCond is inserted exactly as given.
        wSQL = "SELECT " & pItem & " FROM " & pTable

        If pCond <> "" Then
            wSQL = wSQL & " Where " & pCond
        End If

        wSQL = wSQL & ";"

        Try
            If wMath = False Then
                wSch = db.GetSchema(pTable.ToLower)   '2021.10.21

                '項目の文字、数値の判断
                For Count As Integer = 0 To wSch.Rows.Count - 1
                    ' The match is an exact comparison of COLUMN_NAME with the lowercased pItem,
                    ' so if no schema row matches, wNumChk stays False and the item is handled as
                    ' text.
                    If wSch.Rows(Count).Item("COLUMN_NAME").ToString = pItem.ToLower Then  '2021.10.21 
                        wTypeNam = wSch.Rows(Count).Item("TYPE_NAME")                      '項目のTypeが文字ならば空白にする

                        ' Any type name containing char, date or time in any case counts as text;
                        ' every other type, such as integer or decimal, counts as numeric, and the
                        ' first matching column ends the loop.
                        If wTypeNam.IndexOf("varchar", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Or wTypeNam.IndexOf("char", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Or wTypeNam.IndexOf("date", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Or wTypeNam.IndexOf("time", StringComparison.OrdinalIgnoreCase) >= 0 _
                            Or wTypeNam.IndexOf("timestamp", StringComparison.OrdinalIgnoreCase) >= 0 Then
                            wNumChk = False
                        Else
                            wNumChk = True
                        End If
                        Exit For
                    End If
                Next

            End If

            ' Only the first row is read; any further rows from the query are ignored.
            wRDR = db.ExecuteSql2(wSQL, -1)
            If wRDR.HasRows = True Then
                wRDR.Read()

                If wMath = True Then
                    wRtn = GetValue(wRDR, "item", wNumChk)
                Else
                    wRtn = GetValue(wRDR, pItem, wNumChk)
                End If
            Else
                ' With no rows the result follows the same rule as a NULL value in GetValue: "0"
                ' for numeric items, empty for text.
                If wNumChk = True Then            '2022.02.18
                    wRtn = "0"                    '2022.02.18
                Else
                    wRtn = ""
                End If
            End If

            wRDR.Dispose()

        Catch ex As Exception
            ' The reader is disposed before rethrowing so a failed read does not leave it open.
            If wRDR IsNot Nothing Then wRDR.Dispose()
            Throw New Exception("Refer " & ex.Message, ex)
        End Try

        Return wRtn
    End Function

    ''' <summary>
    ''' Numeric variant of Refer with no schema check: returns column 0 of the first row converted
    ''' to Decimal, or 0 when there is no row or the value is NULL; a value that cannot convert
    ''' raises an error that is rethrown with the "Refer2" prefix.
    ''' </summary>
    Public Function Refer2(ByVal pTable As String,
                              ByVal pItem As String,
                              Optional ByVal pCond As String = "",
                              Optional ByVal pDsn As String = "") As Decimal
        Dim wRtn As Decimal = 0
        Dim wRDR As System.Data.Odbc.OdbcDataReader = Nothing
        Dim wSQL As String = ""
        Dim wSch As DataTable = New DataTable

        If (pItem.IndexOf("+") >= 0) Or (pItem.IndexOf("-") >= 0) Or (pItem.IndexOf("*") >= 0) Or (pItem.IndexOf("/") >= 0) Then
            pItem = pItem & " as item"
        End If

        wSQL = "SELECT " & pItem & " FROM " & pTable

        If pCond <> "" Then
            wSQL = wSQL & " Where " & pCond
        End If

        wSQL = wSQL & ";"

        Try
            wRDR = db.ExecuteSql2(wSQL, -1)
            If wRDR.HasRows = True Then
                wRDR.Read()
                If Not wRDR.IsDBNull(0) Then wRtn = wRDR(0)
            End If

            wRDR.Dispose()
        Catch ex As Exception
            If wRDR IsNot Nothing Then wRDR.Dispose()
            Throw New Exception("Refer2 " & ex.Message, ex)
        End Try

        Return wRtn
    End Function

    ''' <summary>
    ''' Returns True when pKbn is 1 and at least one row has pItem equal to pData (plus pCond); any
    ''' other pKbn inverts the answer, so pKbn 0 with no matching row gives True.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer,
                          ByVal pData As String,
                          ByVal pTable As String,
                          ByVal pItem As String,
                              Optional ByVal pCond As String = "") As Boolean
        Dim wRtn As Boolean = False
        Dim wRDR As System.Data.Odbc.OdbcDataReader
        Dim wSQL As String = ""


        ' Single quotes in pData are doubled so a value like O'Brien becomes 'O''Brien' inside the
        ' literal.
        wSQL = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = '" & Replace(pData, "'", "''") & "'"
        If pCond <> "" Then
            wSQL = wSQL & " AND " & pCond
        End If
        wSQL = wSQL & ";"

        Try
            wRDR = db.ExecuteSql2(wSQL, -1)
            ' Only HasRows is checked; no row is read.
            If wRDR.HasRows = True Then
                If pKbn = 1 Then
                    wRtn = True
                Else
                    wRtn = False
                End If
            Else
                If pKbn = 1 Then
                    wRtn = False
                Else
                    wRtn = True
                End If
            End If

            wRDR.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        End Try

        Return wRtn
    End Function

    ''' <summary>
    ''' Same test as the string overload, but the Long value is placed in the SQL unquoted.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer,
                          ByVal pData As Long,
                          ByVal pTable As String,
                          ByVal pItem As String,
                              Optional ByVal pCond As String = "") As Boolean
        Dim wRtn As Boolean = False
        Dim wRDR As System.Data.Odbc.OdbcDataReader
        Dim wSQL As String = ""


        wSQL = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = " & pData & ""
        If pCond <> "" Then
            wSQL = wSQL & " AND " & pCond
        End If
        wSQL = wSQL & ";"

        Try
            wRDR = db.ExecuteSql2(wSQL, -1)
            If wRDR.HasRows = True Then
                If pKbn = 1 Then
                    wRtn = True
                Else
                    wRtn = False
                End If
            Else
                If pKbn = 1 Then
                    wRtn = False
                Else
                    wRtn = True
                End If
            End If

            wRDR.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        End Try

        Return wRtn
    End Function

    ''' <summary>
    ''' Same test again for a Decimal, which is placed unquoted using its string form.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer,
                          ByVal pData As Decimal,
                          ByVal pTable As String,
                          ByVal pItem As String,
                              Optional ByVal pCond As String = "") As Boolean
        Dim wRtn As Boolean = False
        Dim wRDR As System.Data.Odbc.OdbcDataReader
        Dim wSQL As String = ""

        wSQL = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = " & pData & ""
        If pCond <> "" Then
            wSQL = wSQL & " AND " & pCond
        End If
        wSQL = wSQL & ";"

        Try
            wRDR = db.ExecuteSql2(wSQL, -1)
            If wRDR.HasRows = True Then
                If pKbn = 1 Then
                    wRtn = True
                Else
                    wRtn = False
                End If
            Else
                If pKbn = 1 Then
                    wRtn = False
                Else
                    wRtn = True
                End If
            End If

            wRDR.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        End Try

        Return wRtn
    End Function
#End Region

#Region "和暦取得(GetWareki)"
    ''' <summary>
    ''' Looks up the GENGO row whose SDATE to EDATE range contains pDate and returns that row's
    ''' GENGO text, a space and the era year; returns an empty string when no range matches.
    ''' </summary>
    Public Function GetWareki(ByVal pDate As String) As String
        Dim wRtn As String = ""
        Dim wNen As String
        Dim wRDR As OdbcDataReader = Nothing
        Dim wSQL As String = ""
        Dim strGengo As String

        wSQL = "SELECT * FROM GENGO Where SDATE <= '" & Replace(pDate, "'", "''") & "' AND EDATE >= '" & Replace(pDate, "'", "''") & "';"

        Try
            wRDR = db.ExecuteSql2(wSQL, -1)
            If wRDR.HasRows = True Then
                wRDR.Read()
                strGengo = wRDR("GENGO")
                wNen = wRDR("SDATE")
                wNen = wNen.Substring(0, 4)

                ' Era year is the difference of the first four characters plus one: pDate
                ' "2021..." with SDATE "2019..." gives 2021 - 2019 + 1 = 3, so the result is GENGO
                ' followed by " 3".
                wNen = Int32.Parse(pDate.Substring(0, 4)) - Int32.Parse(wNen) + 1

                wRtn = strGengo + " " + wNen.ToString
            End If

            wRDR.Dispose()

        Catch ex As Exception
            Throw New Exception("GetWareki " & ex.Message, ex)
        Finally
            If wRDR IsNot Nothing Then wRDR.Dispose()
        End Try

        Return wRtn
    End Function

    ''' <summary>
    ''' Uses the GENGO2 row whose range contains pDate and adds its ADDNEN to the two-digit year at
    ''' the start of pDate; returns an empty string when no range matches.
    ''' </summary>
    Public Function GetSeireki(ByVal pDate As String) As String
        Dim wRtn As String = ""
        Dim wNen As String
        Dim wRDR As OdbcDataReader = Nothing
        Dim wSQL As String = ""

        wSQL = "SELECT * FROM GENGO2 Where SDATE <= '" & Replace(pDate, "'", "''") & "' AND EDATE >= '" & Replace(pDate, "'", "''") & "';"

        Try
            wRDR = db.ExecuteSql2(wSQL, -1)
            If wRDR.HasRows = True Then
                wRDR.Read()
                wNen = wRDR("ADDNEN")
                ' With pDate "03/04/01" and ADDNEN 2018 the year becomes 3 + 2018 = 2021 and the
                ' result "2021/04/01", since the text after the first two characters is appended
                ' unchanged.
                wNen = Int32.Parse(pDate.Substring(0, 2)) + Int32.Parse(wNen)

                wRtn = wNen.ToString + pDate.Substring(2)
            End If

            wRDR.Dispose()

        Catch ex As Exception
            Throw New Exception("GetSeireki " & ex.Message, ex)
        Finally
            If wRDR IsNot Nothing Then wRDR.Dispose()
        End Try

        Return wRtn
    End Function
#End Region

#Region "エラーコード削除(ERRCD削)"
    ''' <summary>
    ''' Deletes GNERR rows whose ERRCD equals the empty string literal; returns True when the
    ''' statement runs without error, otherwise the error is rethrown with the method name prefixed.
    ''' </summary>
    Public Function ERRCD削() As Boolean
        Dim wRtn As Boolean = False
        Dim wSQL As String
        wSQL = "  Delete From GNERR as tb1 "
        wSQL = wSQL & " where tb1.ERRCD = '' "

        Try
            db.ExecuteSql(wSQL, -1)
            wRtn = True
        Catch ex As Exception
            Throw New Exception("ERRCD削 " & ex.Message, ex)
        Finally
        End Try

        Return wRtn
    End Function
#End Region

#Region "項目値取得(GetValue)"
    ''' <summary>
    ''' Converts one column of the reader's current row to a string, so the reader must already be
    ''' positioned by Read; pNum decides whether NULL becomes "0" or an empty string.
    ''' </summary>
    Public Function GetValue(ByVal myReader As OdbcDataReader,
                            ByVal strName As String,
                            ByVal pNum As Boolean) As String
        Dim strRtn As String = ""
        Dim idx As Integer = 0

        ' GetOrdinal throws when strName is not a column of the result, which is why Refer reads
        ' expressions by the alias "item".
        idx = myReader.GetOrdinal(strName)

        If myReader.IsDBNull(idx) = True Then
            If pNum = True Then
                strRtn = "0"
            Else
                strRtn = ""
            End If

        Else
            ' Non-NULL values use the value's own ToString, so numbers and dates are formatted by
            ' their .NET type.
            strRtn = myReader.GetValue(idx).ToString
        End If

        Return strRtn
    End Function
#End Region


End Class
