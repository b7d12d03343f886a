' Builds and runs SQL for four jobs: existence checks, conversions between Western and era-based
' years using the GENGO and GENGO2 tables, deletion from GNERR, and null-aware reading of one
' reader column. Queries go through ExecuteSql2 or ExecuteSql on db, and results are read from an
' OdbcDataReader. Any failure is rethrown as a new Exception whose message starts with the method
' name and whose inner exception is the original.
Imports TALBETRA.clsKyosyo
Imports System.Data.Odbc
Imports System.Text

Partial Public Class ClsTenki
#Region "■"
#End Region


#Region "□機能□"
#Region "Exist"
    ''' <summary>
    ''' Returns True when pKbn is 1 and a row matches, or when pKbn is any other value and no row
    ''' matches; for example, pKbn 0 with no match gives True. A non-empty pCond is added verbatim
    ''' after AND.
    ''' </summary>
    Public Function Exist(pKbn As Integer, pData As Long, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean

        Dim RET As Boolean = False
        Dim strSQL As String = ""

        '上代更新追加W 開始 ---------------------------->
        strSQL = "SELECT " + pItem + " FROM " & pTable & " Where " & pItem & " = " & pData
        If pCond <> "" Then
            strSQL = strSQL + " AND " & pCond
        End If
        '上代更新追加W 終了 ----------------------------<
        strSQL = strSQL & ";"

        Try
            Dim myReader As OdbcDataReader = db.ExecuteSql2(strSQL, -1)
            If myReader.HasRows = True Then

                If pKbn = 1 Then
                    RET = True
                Else
                    RET = False
                End If

            Else

                If pKbn = 1 Then
                    RET = False
                Else
                    RET = True
                End If

            End If
            myReader.Dispose()

        Catch ex As Exception

            Throw New Exception("Exist " & ex.Message, ex)

        Finally

        End Try

        Return RET
    End Function
#End Region

#Region "Exist"
    ''' <summary>
    ''' Same logic as the Long overload; a Decimal argument selects this one.
    ''' </summary>
    Public Function Exist(pKbn As Integer, pData As Decimal, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean

        Dim RET As Boolean = False
        Dim strSQL As String = ""

        '上代更新追加W 開始 ---------------------------->
        strSQL = "SELECT " + pItem + " FROM " & pTable & " Where " & pItem & " = " & pData
        If pCond <> "" Then
            strSQL = strSQL + " AND " & pCond
        End If
        '上代更新追加W 終了 ----------------------------<
        strSQL = strSQL & ";"

        Try
            Dim myReader As OdbcDataReader = db.ExecuteSql2(strSQL, -1)
            If myReader.HasRows = True Then

                If pKbn = 1 Then
                    RET = True
                Else
                    RET = False
                End If

            Else

                If pKbn = 1 Then
                    RET = False
                Else
                    RET = True
                End If

            End If
            myReader.Dispose()

        Catch ex As Exception

            Throw New Exception("Exist " & ex.Message, ex)

        Finally

        End Try

        Return RET
    End Function

#End Region

#Region "GetWareki"
    ''' <summary>
    ''' Finds the GENGO row whose SDATE to EDATE range contains pDate and returns its GENGO, a space
    ''' and the era year; returns "" when no row matches.
    ''' </summary>
    Public Function GetWareki(pDate As String) As String
        '西暦を和暦で取得する。

        Dim RET As String = ""

        Dim wareki As String
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As New System.Text.StringBuilder(4096)

        strSQL.Length = 0
        ' Single quotes in pDate are doubled so that the value stays inside its quoted literal;
        ' the range test compares pDate as given, with no reformatting.
        strSQL.Append("SELECT * FROM GENGO Where SDATE <= '" & Replace(pDate, "'", "''") & "' AND EDATE >= '" & Replace(pDate, "'", "''") & "';")
        Try
            myReader = db.ExecuteSql2(strSQL.ToString, -1)
            If myReader.HasRows = True Then
                Dim GENGO As String

                myReader.Read()

                GENGO = myReader("GENGO")
                wareki = myReader("SDATE")
                wareki = wareki.Substring(0, 4)
                ' The era's first year counts as 1. For example, pDate "2020..." with SDATE
                ' "2019..." gives 2020 - 2019 + 1 = 2. Both values need four leading digits, or
                ' Integer.Parse throws.
                wareki = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(wareki) + 1)

                RET = GENGO & " " & wareki.ToString
            End If

            myReader.Dispose()

        Catch ex As Exception
            Throw New Exception("GetWareki " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

        Return RET
    End Function

#End Region

#Region "GetSeireki"
    ''' <summary>
    ''' Finds the GENGO2 row whose range contains pDate and returns pDate with its first two
    ''' characters replaced by that number plus ADDNEN; returns "" when no row matches.
    ''' </summary>
    Public Function GetSeireki(pDate As String) As String
        '和暦を西暦で取得する。

        Dim RET As String = ""

        Dim seireki As String
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As New System.Text.StringBuilder(4096)

        strSQL.Length = 0
        strSQL.Append("SELECT * FROM GENGO2 Where SDATE <= '" & Replace(pDate, "'", "''") & "' AND EDATE >= '" & Replace(pDate, "'", "''") & "';")
        Try
            myReader = db.ExecuteSql2(strSQL.ToString, -1)
            If myReader.HasRows = True Then

                myReader.Read()

                seireki = myReader("ADDNEN")

                seireki = (Integer.Parse(pDate.Substring(0, 2)) + Integer.Parse(seireki))

                ' For example, pDate "020401" with an ADDNEN of 2018 gives 2 + 2018 = 2020 and the
                ' result "20200401".
                RET = seireki.ToString() + pDate.Substring(2)

            End If

            myReader.Dispose()

        Catch ex As Exception
            Throw New Exception("GetSeireki " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try


        Return RET
    End Function

#End Region

#Region "ERRCD削除"
    ''' <summary>
    ''' Returns True once the delete runs; a failure throws instead, so False is never returned.
    ''' </summary>
    Public Function ERRCD削() As Boolean

        Dim RET As Boolean = False

        Dim strSQL As String

        strSQL = "  Delete From GNERR as tb1 "
        strSQL = strSQL + " where tb1.ERRCD = '' "
        Try
            db.ExecuteSql(strSQL, -1)
            RET = True

        Catch ex As Exception
            Throw New Exception("ERRCD削 " & ex.Message, ex)
        Finally
        End Try

        Return RET
    End Function
#End Region

    ''' <summary>
    ''' Returns the column named strName as text. A database null becomes "0" when pNum is True and
    ''' "" otherwise, so numeric callers can parse the result directly. GetOrdinal throws if no
    ''' column has that name.
    ''' </summary>
    Public Function GetValue(myReader As OdbcDataReader, strName As String, pNum As Boolean) As String
        Dim RET As String = ""
        Dim I As Integer = 0

        I = myReader.GetOrdinal(strName)
        If myReader.IsDBNull(I) Then
            If pNum Then
                RET = "0"
            Else
                RET = ""
            End If
        Else
            RET = myReader.GetValue(I).ToString
        End If

        Return RET
    End Function

#End Region

End Class
