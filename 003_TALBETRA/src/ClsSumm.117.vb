' Database helpers run through the shared db object. ExecuteSql2 is used where rows come back and
' ExecuteSql where none do, and every query is built by joining text. JB82集3 adds the joined
' JB08021 amounts to a JB08022 row and rewrites that row's totals. Refer and Refer2 fetch one
' value as text or as a Decimal, and the three Exist overloads check whether a value is present
' for string, Long and Decimal keys. GetWareki and GetSeireki convert dates using the GENGO and
' GENGO2 range tables. Refer relies on GetValue to turn nulls into "0" or "", and every method
' rethrows failures with its own name in front of the message.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsSumm

    '表３（５）
    Public Function JB82集3() As Boolean
        ' The outer reader walks the joined rows. For each one, a second reader re-reads the
        ' JB08022 row by PKSEQ and then one UPDATE rewrites it. The result is True once the loop
        ' ends, including when no rows matched, and both readers are disposed in Finally.
        Dim myReader1Sub As OdbcDataReader = Nothing
        Dim myReader1 As OdbcDataReader = Nothing
        Dim bRtn As Boolean = False
        Dim strSQL As String = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb2.JB0011 as tb2_JB0011"
        strSQL += ",tb2.JB0012 as tb2_JB0012"
        strSQL += ",tb2.JB0013 as tb2_JB0013"
        strSQL += ",tb2.JB0014 as tb2_JB0014"
        strSQL += " from JB08022 as tb1"
        strSQL += " inner join JB08021 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        ' gﾈﾝﾄﾞ is quoted as text while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes in as a bare number, and HCD 300 and
        ' 887 are both included by BETWEEN. A JB08022 row joined to several JB08021 rows comes
        ' back once per match.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb2.HCD between 300 and 887"

        Try
            myReader1 = db.ExecuteSql2(strSQL)
            If myReader1.HasRows Then
                '行あり
                Do Until myReader1.Read = False
                    ' The stored values are re-read here rather than taken from the outer reader.
                    ' The previous UPDATE has already run, so a row that appears several times
                    ' adds each match on top of the earlier sum.
                    strSQL = "select "
                    strSQL += " tb1.NENDO as tb1_NENDO"
                    strSQL += ",tb1.TCD as tb1_TCD"
                    strSQL += ",tb1.件数01 as tb1_件数01"
                    strSQL += ",tb1.件数02 as tb1_件数02"
                    strSQL += ",tb1.件数03 as tb1_件数03"
                    strSQL += ",tb1.JB001101 as tb1_JB001101"
                    strSQL += ",tb1.JB001102 as tb1_JB001102"
                    strSQL += ",tb1.JB001103 as tb1_JB001103"
                    strSQL += ",tb1.JB001201 as tb1_JB001201"
                    strSQL += ",tb1.JB001202 as tb1_JB001202"
                    strSQL += ",tb1.JB001203 as tb1_JB001203"
                    strSQL += ",tb1.JB001301 as tb1_JB001301"
                    strSQL += ",tb1.JB001302 as tb1_JB001302"
                    strSQL += ",tb1.JB001303 as tb1_JB001303"
                    strSQL += ",tb1.JB001401 as tb1_JB001401"
                    strSQL += ",tb1.JB001402 as tb1_JB001402"
                    strSQL += ",tb1.JB001403 as tb1_JB001403"
                    strSQL += " from JB08022 as tb1"
                    ' PKSEQ comes from the outer query on the same table, so this lookup targets
                    ' the row just joined.
                    strSQL += " where PKSEQ = " & myReader1("tb1_PKSEQ") & ";"
                    myReader1Sub = db.ExecuteSql2(strSQL)
                    myReader1Sub.Read()
                    '更新モード
                    Dim 件数01 As Decimal = 0
                    Dim 件数02 As Decimal = myReader1Sub("tb1_件数02") + 1
                    Dim JB001101 As Decimal = 0
                    Dim JB001102 As Decimal = myReader1Sub("tb1_JB001102") + myReader1("tb2_JB0011")
                    Dim JB001201 As Decimal = 0
                    Dim JB001202 As Decimal = myReader1Sub("tb1_JB001202") + myReader1("tb2_JB0012")
                    Dim JB001301 As Decimal = 0
                    Dim JB001302 As Decimal = myReader1Sub("tb1_JB001302") + myReader1("tb2_JB0013")
                    Dim JB001401 As Decimal = 0
                    Dim JB001402 As Decimal = myReader1Sub("tb1_JB001402") + myReader1("tb2_JB0014")
                    ' The SET list repeats the sums held in the locals above, so changing one
                    ' without the other makes the 02 and 03 columns disagree.
                    Dim strUpdSQL As String = "UPDATE JB08022 SET "
                    strUpdSQL += " 件数01 =  0"
                    strUpdSQL += ",件数02 =  " & myReader1Sub("tb1_件数02") + 1
                    strUpdSQL += ",件数03 =  " & 件数01 + 件数02
                    strUpdSQL += ",JB001101 =  0"
                    strUpdSQL += ",JB001102 =  " & myReader1Sub("tb1_JB001102") + myReader1("tb2_JB0011")
                    strUpdSQL += ",JB001103 =  " & JB001101 + JB001102
                    strUpdSQL += ",JB001201 =  0"
                    strUpdSQL += ",JB001202 =  " & myReader1Sub("tb1_JB001202") + myReader1("tb2_JB0012")
                    strUpdSQL += ",JB001203 =  " & JB001201 + JB001202
                    strUpdSQL += ",JB001301 =  0"
                    strUpdSQL += ",JB001302 =  " & myReader1Sub("tb1_JB001302") + myReader1("tb2_JB0013")
                    strUpdSQL += ",JB001303 =  " & JB001301 + JB001302
                    strUpdSQL += ",JB001401 =  0"
                    strUpdSQL += ",JB001402 =  " & myReader1Sub("tb1_JB001402") + myReader1("tb2_JB0014")
                    strUpdSQL += ",JB001403 =  " & JB001401 + JB001402
                    strUpdSQL += " where PKSEQ = " & myReader1("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strUpdSQL)
                    ' The reader is closed before the next pass assigns a new one to the same
                    ' variable. Finally then handles only the last one or an interrupted pass.
                    myReader1Sub.Dispose()
                Loop
            End If
            bRtn = True

        Catch ex As Exception
            Throw New Exception("JB82集3 " & ex.Message, ex)
        Finally
            If myReader1Sub IsNot Nothing Then
                myReader1Sub.Dispose()
            End If
            If myReader1 IsNot Nothing Then
                myReader1.Dispose()
            End If
        End Try

        Return bRtn
    End Function

    ''' <summary>
    ''' Returns the first row's value of pItem from pTable as text, with pCond added as a WHERE
    ''' clause when not empty. A missing row gives "0" for numeric items and "" otherwise.
    ''' </summary>
    Public Function Refer(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As String

        Dim strRtn As String = ""
        Dim blnCalc As Boolean = False
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim myTable As New DataTable
        Dim strType As String
        Dim blnNum As Boolean = False

        '項目に+ｰ/があるかどうか
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 _
                Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            '計算式
            blnCalc = True

            '数字
            blnNum = True

            'エイリアス
            pItem += " as item"

        End If

        ' When pItem held +, -, * or /, it now ends in " as item", so the result column can be
        ' found by that name. For example, pItem "A+B" with table T gives "SELECT A+B as item FROM
        ' T;".
        strSQL = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            strSQL += " Where " & pCond
        End If
        strSQL += ";"

        Try

            '値のタイプで数値判定
            If blnCalc = False Then
                ' For a plain column, the schema of the lower-cased table is scanned for a column
                ' named like the lower-cased pItem. A type name containing char, date or time
                ' marks it as text, which also covers varchar and timestamp; any other type counts
                ' as numeric. With no matching column blnNum stays False, so a null gives "".
                myTable = db.GetSchema(pTable.ToLower)
                Dim intI As Integer

                For intI = 0 To myTable.Rows.Count - 1
                    If myTable.Rows(intI)("COLUMN_NAME").ToString = pItem.ToLower Then
                        strType = myTable.Rows(intI)("TYPE_NAME")

                        If strType.IndexOf("varchar", System.StringComparison.OrdinalIgnoreCase) >= 0 _
                                Or strType.IndexOf("char", System.StringComparison.OrdinalIgnoreCase) >= 0 _
                                Or strType.IndexOf("date", System.StringComparison.OrdinalIgnoreCase) >= 0 _
                                Or strType.IndexOf("time", System.StringComparison.OrdinalIgnoreCase) >= 0 _
                                Or strType.IndexOf("timestamp", System.StringComparison.OrdinalIgnoreCase) >= 0 Then
                            '数字でない
                            blnNum = False
                        Else
                            blnNum = True
                        End If

                        Exit For
                    End If

                Next

            End If

            '実行
            myReader = db.ExecuteSql2(strSQL)

            ' Only the first row is read, and any further rows are ignored.
            If myReader.HasRows Then
                '行あり
                myReader.Read()
                If blnCalc Then
                    '計算式
                    strRtn = GetValue(myReader, "item", blnNum)
                Else
                    ' GetValue finds the column by the same pItem text, so the name the query
                    ' returns must match it.
                    strRtn = GetValue(myReader, pItem, blnNum)
                End If

            Else
                If blnNum = True Then
                    strRtn = "0"
                Else
                    strRtn = ""
                End If
            End If

        Catch ex As Exception
            Throw New Exception("Refer " & ex.Message, ex)

        Finally
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        Refer = strRtn
    End Function

    ''' <summary>
    ''' Builds the same SELECT as Refer but returns the first column of the first row as a Decimal.
    ''' There is no schema lookup, and no row or a null gives 0.
    ''' </summary>
    Public Function Refer2(ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "", Optional ByVal pDsn As String = "") As Decimal

        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim myTable As New DataTable
        Dim decRtn As Decimal = 0

        '項目に+ｰ/があるかどうか
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 _
                Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            '計算式
            'エイリアス
            pItem += " as item"

        End If

        strSQL = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            strSQL += " Where " & pCond
        End If
        strSQL += ";"

        Try

            '実行
            myReader = db.ExecuteSql2(strSQL)

            If myReader.HasRows Then
                '行あり
                myReader.Read()
                If Not myReader.IsDBNull(0) Then
                    ' The value is converted to Decimal implicitly. A non-numeric value throws,
                    ' and the error is rethrown with the "Refer2" prefix.
                    decRtn = myReader(0)
                End If

            End If

        Catch ex As Exception
            Throw New Exception("Refer2 " & ex.Message, ex)

        Finally
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        Refer2 = decRtn
    End Function

    '指定データがあるかどうか
    '*****************************************
    'pKbn : 1->　あればTrue　2->　なければTrue
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As String, ByVal pTable As String, ByVal pItem As String,
                          Optional ByVal pCond As String = "") As Boolean

        ' pKbn 1 returns True when at least one row has pItem equal to pData, and any other pKbn
        ' value inverts the answer. The text key is quoted with its single quotes doubled, so
        ' O'Neil becomes 'O''Neil'. pCond is joined with AND.
        Dim blnRtn As Boolean = False
        Dim strSQL As String = ""

        strSQL = "SELECT " & pItem & " FROM " & pTable & " Where " _
                & pItem & " = " & "'" & Replace(pData, "'", "''") & "'"
        If pCond <> "" Then
            strSQL += " AND " & pCond
        End If
        strSQL += ";"

        Try
            '実行
            Dim myReader As OdbcDataReader

            myReader = db.ExecuteSql2(strSQL)

            If myReader.HasRows Then
                '行あり
                If pKbn = 1 Then
                    blnRtn = True
                Else
                    blnRtn = False
                End If

            Else

                If pKbn = 1 Then
                    blnRtn = False
                Else
                    blnRtn = True
                End If

            End If
            myReader.Dispose()

        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        End Try

        Return blnRtn

    End Function

    '指定データがあるかどうか
    '*****************************************
    'pKbn : 1->　あればTrue　2->　なければTrue
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As Long, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean

        ' Same as the string version, but the Long key is written unquoted as a number.
        Dim blnRtn As Boolean = False
        Dim strSQL As String = ""

        strSQL = "SELECT " & pItem & " FROM " & pTable & " Where " _
                    & pItem & " = " & pData
        If pCond <> "" Then
            strSQL += " AND " & pCond
        End If
        strSQL += ";"

        Try
            '実行
            Dim myReader As OdbcDataReader

            myReader = db.ExecuteSql2(strSQL)

            If myReader.HasRows Then
                '行あり
                If pKbn = 1 Then
                    blnRtn = True
                Else
                    blnRtn = False
                End If

            Else

                If pKbn = 1 Then
                    blnRtn = False
                Else
                    blnRtn = True
                End If

            End If
            myReader.Dispose()

        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)

        End Try

        Return blnRtn

    End Function

    '指定データがあるかどうか
    '*****************************************
    'pKbn : 1->　あればTrue　2->　なければTrue
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As Decimal, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean

        ' Same again, with the Decimal key written unquoted in the text form produced by string
        ' concatenation.
        Dim blnRtn As Boolean = False
        Dim strSQL As String = ""

        strSQL = "SELECT " & pItem & " FROM " & pTable & " Where " _
                     & pItem & " = " & pData
        If pCond <> "" Then
            strSQL += " AND " & pCond
        End If
        strSQL += ";"

        Try
            '実行
            Dim myReader As OdbcDataReader

            myReader = db.ExecuteSql2(strSQL)

            If myReader.HasRows Then
                '行あり
                If pKbn = 1 Then
                    blnRtn = True
                Else
                    blnRtn = False
                End If

            Else

                If pKbn = 1 Then
                    blnRtn = False
                Else
                    blnRtn = True
                End If

            End If
            myReader.Dispose()

        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)

        End Try

        Return blnRtn

    End Function

    ''' <summary>
    ''' Finds the GENGO row whose SDATE to EDATE range contains pDate. This compares strings, so
    ''' pDate must share the stored format and begin with a four-digit year. The era year is the
    ''' pDate year minus the SDATE year plus 1: an SDATE in year Y and a pDate in year Y+4 give
    ''' GENGO followed by a space and 5. No row returns "".
    ''' </summary>
    Public Function GetWareki(ByVal pDate As String) As String

        Dim strRtn As String = ""
        Dim strWareki As String
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        strSQL = "SELECT * FROM GENGO Where SDATE <= '" & Replace(pDate, "'", "''") & "'" _
                & " AND EDATE >= '" & Replace(pDate, "'", "''") & "';"
        Try
            '実行
            myReader = db.ExecuteSql2(strSQL)

            If myReader.HasRows Then
                '行あり
                myReader.Read()
                Dim strGengo As String = myReader("GENGO")
                strWareki = myReader("SDATE")
                strWareki = strWareki.Substring(0, 4)
                ' The Integer result is stored back into the String variable through implicit
                ' conversion.
                strWareki = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(strWareki)) + 1

                strRtn = strGengo & " " & strWareki.ToString

            End If
            myReader.Dispose()

        Catch ex As Exception
            Throw New Exception("GetWareki " & ex.Message, ex)
        Finally

        End Try

        GetWareki = strRtn

    End Function

    ''' <summary>
    ''' Finds the GENGO2 row whose range contains pDate, then adds ADDNEN to the number in the first
    ''' two characters and keeps the rest of pDate unchanged. For example, "07" followed by R with
    ''' ADDNEN 100 gives "107" followed by R. Leading zeros of the sum are not kept, and no row
    ''' returns "".
    ''' </summary>
    Public Function GetSeireki(ByVal pDate As String) As String

        Dim strRtn As String = ""
        Dim strKey As String
        Dim myReader As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        strSQL = "SELECT * FROM GENGO2 Where SDATE <= '" & Replace(pDate, "'", "''") & "'" _
                & " AND EDATE >= '" & Replace(pDate, "'", "''") & "';"
        Try
            '実行
            myReader = db.ExecuteSql2(strSQL)

            If myReader.HasRows Then
                '行あり
                myReader.Read()
                strKey = myReader("ADDNEN")
                strKey = (Integer.Parse(pDate.Substring(0, 2)) + Integer.Parse(strKey))

                strRtn = strKey.ToString & pDate.Substring(2)

            End If
            myReader.Dispose()

        Catch ex As Exception
            Throw New Exception("GetSeireki " & ex.Message, ex)
        Finally

        End Try

        GetSeireki = strRtn

    End Function

    ''' <summary>
    ''' Deletes GNERR rows whose ERRCD equals ''. A SQL null does not satisfy "=", so rows with a
    ''' null ERRCD stay. The result is True whenever the statement runs, however many rows it
    ''' removes.
    ''' </summary>
    Public Function ERRCD削() As Boolean
        Dim bln As Boolean = False

        Dim strSql As String = "  Delete From GNERR as tb1 "
        strSql += " where tb1.ERRCD = '' "

        Try

            db.ExecuteSql(strSql)

            bln = True

        Catch ex As Exception
            Throw New Exception("ERRCD削 " & ex.Message, ex)
        Finally

        End Try

        Return bln

    End Function

    '指定した列のデータがnullならば、空字列（数値なら"0"）を返す
    Public Function GetValue(ByVal myReader As OdbcDataReader, _
 ByVal strName As String, ByVal pNum As Boolean) As String
        ' GetOrdinal throws when the name is not a column of the current result. A null becomes
        ' "0" for numeric items or "" otherwise, and any other value is returned through ToString.
        Dim pos As Integer = 0
        Dim strRtn As String = ""

        pos = myReader.GetOrdinal(strName)
        If myReader.IsDBNull(pos) Then
            If pNum = True Then
                strRtn = "0"
            Else
                strRtn = ""
            End If
        Else
            strRtn = myReader.GetValue(pos).ToString
        End If

        Return strRtn
    End Function

End Class
