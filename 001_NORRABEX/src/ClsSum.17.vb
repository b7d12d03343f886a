' Lookup helpers that build SQL from caller-supplied table, column and condition strings, run it
' through db.ExecuteSql2, and reduce the reader to one value. That value is a Decimal, a
' row-exists flag, or a year string taken from the GENGO or GENGO2 date-range tables. ERRCD削 runs
' a delete through db.ExecuteSql instead. GetValue reads a named column from a reader the caller
' has already positioned. Each query method rethrows failures as a new Exception whose message
' starts with the method name and keeps the original as inner exception.
Option Explicit On
Option Strict On
Imports System
Imports System.Data
Imports System.Data.Odbc

Imports EcUtil
Imports DbUtil

Partial Public Class ClsSum

    ''' <summary>
    ''' Returns the first column of the first row as a Decimal, or 0 when there are no rows or the
    ''' value is NULL, and ignores any further rows. pItem and pCond are inserted as SQL text as
    ''' given.
    ''' </summary>
    Function Refer2(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", _
                    Optional ByVal pDsn As String = "") As Decimal
        Refer2 = 0

        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim rscnt As Boolean            ' レコード数
        Dim dt As New DataTable

        '計算式があるか？
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 _
         Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            pItem = pItem & " as item"
        End If

        strSQL = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            strSQL = strSQL & " Where " & pCond
        End If
        strSQL = strSQL & ";"
        Try
            myReader = db.ExecuteSql2(strSQL, -1)
            rscnt = myReader.HasRows
            If rscnt = True Then
                myReader.Read()
                If Not myReader.IsDBNull(0) Then
                    Refer2 = CType(myReader(0), Decimal)
                End If
            End If
            '後処理
            myReader.Dispose()

        Catch ex As Exception
            Throw New Exception("Refer2 " + ex.Message, ex)
        Finally
            ' Also releases the reader when the read or the Decimal conversion throws; it stays
            ' Nothing if ExecuteSql2 itself failed.
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' With pKbn 1 the result is True when at least one row matches pItem = pData plus pCond. Any
    ''' other pKbn inverts the result, so pKbn 0 with no match gives True.
    ''' </summary>
    Overloads Function Exist(ByVal pKbn As Integer, ByVal pData As String, ByVal pTable As String _
                   , ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean

        Exist = False
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim rscnt As Boolean            ' レコード数

        ' Nothing becomes an empty string, and single quotes are doubled so the value stays one
        ' literal: O'Neil becomes 'O''Neil'.
        strSQL = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = '" & If(pData, "").Replace("'", "''") & "'"
        '追加条件があれば追加する
        If pCond <> "" Then
            strSQL = strSQL & " AND " & pCond
        End If
        strSQL = strSQL & ";"
        Try
            myReader = db.ExecuteSql2(strSQL, -1)
            rscnt = myReader.HasRows
            If rscnt = True Then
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
            '後処理
            myReader.Dispose()

        Catch ex As Exception
            Throw New Exception("Exist " + ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same test as the String overload, but pData is appended without quotes.
    ''' </summary>
    Overloads Function Exist(ByVal pKbn As Integer, ByVal pData As Long, ByVal pTable As String _
                            , ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean

        Exist = False
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim rscnt As Boolean            ' レコード数

        strSQL = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = " & pData
        If pCond <> "" Then     '追加条件があれば追加する
            strSQL = strSQL & " AND " & pCond
        End If
        strSQL = strSQL & ";"

        Try
            myReader = db.ExecuteSql2(strSQL, -1)
            rscnt = myReader.HasRows
            If rscnt = True Then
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
            '後処理
            myReader.Dispose()

        Catch ex As Exception
            Throw New Exception("Exist " + ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Decimal variant; pData is turned into text by concatenation before going into the WHERE
    ''' clause.
    ''' </summary>
    Overloads Function Exist(ByVal pKbn As Integer, ByVal pData As Decimal, ByVal pTable As String _
                       , ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean

        Exist = False
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim rscnt As Boolean            ' レコード数


        strSQL = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = " & pData
        If pCond <> "" Then     '追加条件があれば追加する
            strSQL = strSQL & " AND " & pCond
        End If
        strSQL = strSQL & ";"

        Try
            myReader = db.ExecuteSql2(strSQL, -1)
            rscnt = myReader.HasRows
            If rscnt = True Then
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
            '後処理
            myReader.Dispose()

        Catch ex As Exception
            Throw New Exception("Exist " + ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Finds the GENGO row whose SDATE..EDATE range contains pDate, compared as strings, so pDate
    ''' must share the columns' text format and hold the year in its first four characters. Returns
    ''' GENGO, a space and the year number, or an empty string when no row matches.
    ''' </summary>
    Function GetWareki(ByVal pDate As String) As String
        GetWareki = ""
        Dim Nengo As String
        Dim Nen As String
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim rscnt As Boolean            ' レコード数
        Dim safeDate As String = If(pDate, "").Replace("'", "''")

        strSQL = "SELECT * FROM GENGO Where SDATE <= '" & safeDate & "' AND EDATE >= '" & safeDate & "';"


        Try
            myReader = db.ExecuteSql2(strSQL, -1)
            rscnt = myReader.HasRows
            If rscnt = True Then
                myReader.Read()
                Nengo = CStr(myReader("GENGO"))
                Nen = CStr(myReader("SDATE"))
                Nen = Nen.Substring(0, 4)
                ' The start year counts as 1: pDate "2020…" with SDATE "2019…" gives 2020 - 2019 +
                ' 1 = 2. A non-numeric prefix throws and is rewrapped.
                Nen = CStr(Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(Nen) + 1)
                GetWareki = Nengo & " " & Nen.ToString
            End If

            myReader.Dispose()

        Catch ex As Exception
            Throw New Exception("GetWareki " + ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Finds the GENGO2 row whose range contains pDate and adds its ADDNEN to the two-digit number
    ''' at the start of pDate, keeping the rest of the string. Returns an empty string when no row
    ''' matches.
    ''' </summary>
    Function GetSeireki(ByVal pDate As String) As String
        GetSeireki = ""
        Dim Nen As String
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim rscnt As Boolean            ' レコード数
        Dim safeDate As String = If(pDate, "").Replace("'", "''")

        strSQL = "SELECT * FROM GENGO2 Where SDATE <= '" & safeDate & "' AND EDATE >= '" & safeDate & "';"


        Try
            myReader = db.ExecuteSql2(strSQL, -1)
            rscnt = myReader.HasRows
            If rscnt = True Then
                myReader.Read()
                Nen = CStr(myReader("ADDNEN"))
                ' pDate "0205" with ADDNEN 2018 gives 2 + 2018 = 2020, then "05" is appended,
                ' giving "202005".
                Nen = CStr(Integer.Parse(pDate.Substring(0, 2)) + Integer.Parse(Nen))
                GetSeireki = Nen.ToString & pDate.Substring(2)
            End If

            myReader.Dispose()

        Catch ex As Exception
            Throw New Exception("GetSeireki " + ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Deletes GNERR rows whose ERRCD holds an empty string. It returns True after ExecuteSql
    ''' completes and otherwise throws, so callers never receive False.
    ''' </summary>
    Function ERRCD削() As Boolean
        ERRCD削 = False

        Dim strSql As String
        strSql = "  Delete From GNERR as tb1 "
        strSql &= " where tb1.ERRCD = '' "

        ' 削除実行
        Try
            db.ExecuteSql(strSql, -1)
            ERRCD削 = True

        Catch ex As Exception
            Throw New Exception("ERRCD削 " + ex.Message, ex)

        Finally

        End Try
    End Function

    ''' <summary>
    ''' GetOrdinal throws when strName is not a column of the result. NULL becomes "0" when pNum is
    ''' True and an empty string otherwise; any other value is returned via ToString.
    ''' </summary>
    Public Function GetValue(ByVal myReader As OdbcDataReader, ByVal strName As String, ByVal pNum As Boolean) As String
        GetValue = ""
        Dim intIndex As Integer = 0

        '指定した列の序数を取得
        intIndex = myReader.GetOrdinal(strName)

        'データ取り出し
        If myReader.IsDBNull(intIndex) Then
            If pNum Then
                GetValue = "0"
            Else
                GetValue = ""
            End If
        Else
            GetValue = CType(myReader.GetValue(intIndex).ToString, String)
        End If

    End Function
End Class
