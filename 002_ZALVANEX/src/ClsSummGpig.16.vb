' Rolls monthly GETUF05 rows up into the row keyed by gikbn1, and supplies the single-value
' lookups, existence checks, calendar conversions and cleanup used elsewhere in the class. 合_GF合05
' first calls cm.Data_Insert for each month in the gskbn1 to gskbn2 range. It then sums the G0F
' columns per month over every row whose insurer maps to gikbn1 and writes those sums back, all
' inside one transaction on db. Refer builds its own SELECT and hands the first row to GetValue,
' which turns NULL into "0" or "". All methods share the class-level db connection, and 合_GF合05
' also reads globals such as gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
Imports System.Data.Odbc

Partial Public Class ClsSummGpig

    '共通クラス
    'DBクラス

    ''' <summary>
    ''' グループパイラー
    ''' </summary>
    ''' <returns></returns>
    Public Function 合_GF合05() As Boolean

        Dim myReader As OdbcDataReader = Nothing

        Dim strSQL2 As String
        Dim strSQL3 As String

        ' w月 collects the shared WHERE and GROUP BY tail of the summing query, and w年度 is rebuilt
        ' for each result row as the WHERE clause of its UPDATE.
        Dim w年度, w月 As String

        ' Stays False only until the commit succeeds; every failure path throws instead, so
        ' callers never actually receive False.
        Dim retFlg As Boolean = False

        Dim d As String = gskbn1
        Dim dEnd As String = gskbn2

        ' The test runs after the body, so the first month is always processed even when gskbn1 is
        ' already past gskbn2. d and dEnd are compared as strings, not as dates.
        Do

            ' Called once per month with the table name GETUF05 and the same year, prefecture
            ' number, gikbn1 and gdiv on every pass; only d changes between calls.
            cm.Data_Insert("GETUF05", gﾈﾝﾄﾞ, d, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString(), gikbn1.ToString(), gdiv.ToString())

            ' DateAdd returns a Date, which is stored back into the String d, and that text form
            ' is what the loop test compares against dEnd.
            d = DateAdd("m", 1, d)

        Loop While d <= dEnd

        ' Limits the sum to the current year, one prefecture and the month range; the two month
        ' bounds have their apostrophes doubled, but gﾈﾝﾄﾞ is inserted as it stands.
        w月 = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        w月 = w月 & " and tb1.tuki between '" & Replace(gskbn1, "'", "''") & "' and '" & Replace(gskbn2, "'", "''") & "' and "

        ' The subquery looks up each row's HCD in 保険者マスタ and keeps the row only when its NEWHCD
        ' equals gikbn1, so the rows being summed are those mapped onto gikbn1.
        w月 = w月 & " (select NEWHCD from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) = " & gikbn1.ToString()

        ' Grouping by year, month and prefecture yields one sum row per month. For example, three
        ' matching rows with G0F540 of 10, 20 and 5 in one month give tb1_G0F540 = 35 for that
        ' month.
        w月 = w月 & " group by nendo, tuki, tcd;"

        strSQL2 = "select "

        strSQL2 = strSQL2 & " NENDO"
        strSQL2 = strSQL2 & ",TUKI"
        strSQL2 = strSQL2 & ",TCD"

        ' Sums 28 columns: G0F540 through G0F565 and then G0F570 and G0F571. Each gets a tb1_
        ' alias so the update loop can read it by name, and the UPDATE below must list exactly
        ' these same columns.
        strSQL2 = strSQL2 & ",sum(G0F540) as tb1_G0F540"
        strSQL2 = strSQL2 & ",sum(G0F541) as tb1_G0F541"
        strSQL2 = strSQL2 & ",sum(G0F542) as tb1_G0F542"
        strSQL2 = strSQL2 & ",sum(G0F543) as tb1_G0F543"
        strSQL2 = strSQL2 & ",sum(G0F544) as tb1_G0F544"
        strSQL2 = strSQL2 & ",sum(G0F545) as tb1_G0F545"
        strSQL2 = strSQL2 & ",sum(G0F546) as tb1_G0F546"
        strSQL2 = strSQL2 & ",sum(G0F547) as tb1_G0F547"
        strSQL2 = strSQL2 & ",sum(G0F548) as tb1_G0F548"
        strSQL2 = strSQL2 & ",sum(G0F549) as tb1_G0F549"
        strSQL2 = strSQL2 & ",sum(G0F550) as tb1_G0F550"
        strSQL2 = strSQL2 & ",sum(G0F551) as tb1_G0F551"
        strSQL2 = strSQL2 & ",sum(G0F552) as tb1_G0F552"
        strSQL2 = strSQL2 & ",sum(G0F553) as tb1_G0F553"
        strSQL2 = strSQL2 & ",sum(G0F554) as tb1_G0F554"
        strSQL2 = strSQL2 & ",sum(G0F555) as tb1_G0F555"
        strSQL2 = strSQL2 & ",sum(G0F556) as tb1_G0F556"
        strSQL2 = strSQL2 & ",sum(G0F557) as tb1_G0F557"
        strSQL2 = strSQL2 & ",sum(G0F558) as tb1_G0F558"
        strSQL2 = strSQL2 & ",sum(G0F559) as tb1_G0F559"
        strSQL2 = strSQL2 & ",sum(G0F560) as tb1_G0F560"
        strSQL2 = strSQL2 & ",sum(G0F561) as tb1_G0F561"
        strSQL2 = strSQL2 & ",sum(G0F562) as tb1_G0F562"
        strSQL2 = strSQL2 & ",sum(G0F563) as tb1_G0F563"
        strSQL2 = strSQL2 & ",sum(G0F564) as tb1_G0F564"
        strSQL2 = strSQL2 & ",sum(G0F565) as tb1_G0F565"

        strSQL2 = strSQL2 & ",sum(G0F570) as tb1_G0F570"
        strSQL2 = strSQL2 & ",sum(G0F571) as tb1_G0F571"


        strSQL2 = strSQL2 & " from GETUF05 as tb1"
        strSQL2 = strSQL2 & w月

        Try

            ' The transaction starts before reading, so every month's UPDATE is committed or
            ' rolled back together at the end.
            db.BeginTransaction()

            ' The reader stays open while the UPDATEs below run on the same db object.
            myReader = db.ExecuteSql2(strSQL2, -1)

            If myReader.HasRows Then

                Do While myReader.Read

                    ' Targets the row for the same year, month and prefecture whose hcd is gikbn1
                    ' itself, rather than any of the rows that were summed into it.
                    w年度 = " where nendo = '" & myReader("nendo") & "'" & " and tuki =  " & "'" & myReader("tuki") & "'"
                    w年度 &= " and tcd = " & myReader("tcd") & " and hcd = " & gikbn1.ToString()

                    strSQL3 = "update GETUF05 set "
                    ' Each summed value is pasted into the SQL text as the reader renders it,
                    ' replacing the target's column value instead of adding to it.
                    strSQL3 &= " G0F540 = " & myReader("tb1_G0F540")
                    strSQL3 &= ",G0F541 = " & myReader("tb1_G0F541")
                    strSQL3 &= ",G0F542 = " & myReader("tb1_G0F542")
                    strSQL3 &= ",G0F543 = " & myReader("tb1_G0F543")
                    strSQL3 &= ",G0F544 = " & myReader("tb1_G0F544")
                    strSQL3 &= ",G0F545 = " & myReader("tb1_G0F545")
                    strSQL3 &= ",G0F546 = " & myReader("tb1_G0F546")
                    strSQL3 &= ",G0F547 = " & myReader("tb1_G0F547")
                    strSQL3 &= ",G0F548 = " & myReader("tb1_G0F548")
                    strSQL3 &= ",G0F549 = " & myReader("tb1_G0F549")
                    strSQL3 &= ",G0F550 = " & myReader("tb1_G0F550")
                    strSQL3 &= ",G0F551 = " & myReader("tb1_G0F551")
                    strSQL3 &= ",G0F552 = " & myReader("tb1_G0F552")
                    strSQL3 &= ",G0F553 = " & myReader("tb1_G0F553")
                    strSQL3 &= ",G0F554 = " & myReader("tb1_G0F554")
                    strSQL3 &= ",G0F555 = " & myReader("tb1_G0F555")
                    strSQL3 &= ",G0F556 = " & myReader("tb1_G0F556")
                    strSQL3 &= ",G0F557 = " & myReader("tb1_G0F557")
                    strSQL3 &= ",G0F558 = " & myReader("tb1_G0F558")
                    strSQL3 &= ",G0F559 = " & myReader("tb1_G0F559")
                    strSQL3 &= ",G0F560 = " & myReader("tb1_G0F560")
                    strSQL3 &= ",G0F561 = " & myReader("tb1_G0F561")
                    strSQL3 &= ",G0F562 = " & myReader("tb1_G0F562")
                    strSQL3 &= ",G0F563 = " & myReader("tb1_G0F563")
                    strSQL3 &= ",G0F564 = " & myReader("tb1_G0F564")
                    strSQL3 &= ",G0F565 = " & myReader("tb1_G0F565")

                    strSQL3 &= ",G0F570 = " & myReader("tb1_G0F570")
                    strSQL3 &= ",G0F571 = " & myReader("tb1_G0F571")

                    strSQL3 = strSQL3 & w年度

                    ' A month with no row at hcd = gikbn1 is simply not updated, because an UPDATE
                    ' whose WHERE matches nothing changes no rows.
                    db.ExecuteSql(strSQL3, -1)

                Loop

            End If

            db.CommitTransaction()

            retFlg = True

        Catch ex As Exception
            ' A rollback is attempted only when ConFlg is set. The exception is rethrown either
            ' way with the method name prefixed and the original kept as the inner exception.
            If ConFlg Then
                db.RollbackTransaction()
            End If
            Throw New Exception("合_GF合05 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try
        Return retFlg
    End Function

    ''' <summary>
    ''' 参照を取得
    ''' </summary>
    ''' <param name="pTable">テーブル名</param>
    ''' <param name="pItem">項目名</param>
    ''' <param name="pCond">条件</param>
    ''' <param name="pDsn">DSN名</param>
    ''' <returns></returns>
    ''' <remarks>テーブルの項目一個を返す</remarks>
    Public Function Refer(ByVal pTable As String, pItem As String,
                            Optional pCond As String = "",
                            Optional ByVal pDsn As String = "") As String

        Dim retVal As String = ""
        Dim flgCalc As Boolean = False
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim dtSchema As New DataTable
        Dim typeName As String
        ' Decides how a missing row or a NULL is reported: True gives "0", False gives "".
        Dim pNum As Boolean = False

        '項目名が計算項目名のばあい
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            ' Any item containing +, -, * or / is treated as an expression, aliased as item so
            ' GetValue can find it by name, and assumed to be numeric.
            flgCalc = True
            pNum = True
            pItem = pItem & " as item"
        End If

        'SQL文の生成
        strSQL = "SELECT " & pItem & " FROM " & pTable

        '条件があればWHERE句を追加
        If pCond <> "" Then
            strSQL = strSQL & " Where " & pCond
        End If

        strSQL = strSQL & ";"

        '検索実行
        Try
            If flgCalc = False Then
                ' The table name is lower-cased and the schema's COLUMN_NAME is matched against
                ' the lower-cased item. If no column matches, pNum stays False and the
                ' empty-string default applies.
                dtSchema = db.GetSchema(pTable.ToLower)
                For i As Integer = 0 To dtSchema.Rows.Count - 1
                    If dtSchema.Rows(i)("COLUMN_NAME").ToString = pItem.ToLower Then
                        typeName = dtSchema.Rows(i)("TYPE_NAME")
                        ' Any type name containing char, date or time counts as text and anything
                        ' else as numeric. A column typed int4, for example, gets pNum True, so a
                        ' NULL comes back as "0".
                        If typeName.IndexOf("varchar", StringComparison.OrdinalIgnoreCase) >= 0 Or
                               typeName.IndexOf("char", StringComparison.OrdinalIgnoreCase) >= 0 Or
                               typeName.IndexOf("date", StringComparison.OrdinalIgnoreCase) >= 0 Or
                               typeName.IndexOf("time", StringComparison.OrdinalIgnoreCase) >= 0 Or
                               typeName.IndexOf("timestamp", StringComparison.OrdinalIgnoreCase) >= 0 Then
                            pNum = False
                        Else
                            pNum = True
                        End If
                        Exit For
                    End If
                Next
            End If

            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows = True Then
                ' Only the first row is read; any further rows from the condition are ignored.
                dr.Read()
                If flgCalc = True Then
                    retVal = GetValue(dr, "item", pNum)
                Else
                    retVal = GetValue(dr, pItem, pNum)
                End If
            Else
                ' With no matching row, the default is the same one GetValue uses for NULL, so
                ' callers cannot tell a missing row from a NULL value.
                If pNum = True Then
                    retVal = "0"
                Else
                    retVal = ""
                End If
            End If

            dr.Dispose()

        Catch ex As Exception
            Throw New Exception("Refer " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Runs the same SELECT as Refer but returns a Decimal: 0 when there is no row or the value is
    ''' NULL, otherwise the first column converted to Decimal.
    ''' </summary>
    Public Function Refer2(ByVal pTable As String, pItem As String,
                            Optional pCond As String = "",
                            Optional ByVal pDsn As String = "") As Decimal

        Dim retVal As New Decimal
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim dtSchema As New DataTable

        '項目名が計算項目名のばあい
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            ' The alias does not affect the read here, because the result is always taken from
            ' column 0.
            pItem = pItem & " as item"
        End If

        'SQL文の生成
        strSQL = "SELECT " & pItem & " FROM " & pTable

        '条件があればWHERE句を追加
        If pCond <> "" Then
            strSQL = strSQL & " Where " & pCond
        End If

        strSQL = strSQL & ";"

        '検索実行
        Try
            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows = True Then
                dr.Read()
                ' The value is converted implicitly to Decimal, so a non-numeric column value
                ' throws and is rewrapped below as a "Refer2" error.
                If Not dr.IsDBNull(0) Then retVal = dr.Item(0)
            End If

            dr.Dispose()

        Catch ex As Exception
            Throw New Exception("Refer2 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' 存在チェック
    ''' </summary>
    ''' <param name="pKbn">区分(0:項目が存在しない　1:項目が存在する)</param>
    ''' <param name="pData">チェックする値</param>
    ''' <param name="pTable">テーブル名</param>
    ''' <param name="pItem">項目名</param>
    ''' <param name="pCond">条件</param>
    ''' <returns></returns>
    Public Function Exist(ByVal pKbn As Integer, pData As String, ByVal pTable As String, pItem As String,
                            Optional pCond As String = "") As Boolean
        ' With pKbn = 1 the result is True when at least one row matches; any other pKbn inverts
        ' it. For example, pKbn 0 with a matching row present returns False.
        Dim retVal As Boolean = False
        Dim strSQL As String = ""
        Dim dr As OdbcDataReader

        'SQL生成
        strSQL = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = '" & Replace(pData, "'", "''") & "'"

        '条件があればWHERE句を追加
        If pCond <> "" Then
            strSQL = strSQL & " AND " & pCond
        End If

        strSQL = strSQL & ";"

        '検索実行
        Try
            dr = db.ExecuteSql2(strSQL, -1)

            ' Only HasRows is checked, so no row is ever read and the selected column's value
            ' plays no part.
            If dr.HasRows = True Then
                If pKbn = 1 Then
                    retVal = True
                Else
                    retVal = False
                End If
            Else
                If pKbn = 1 Then
                    retVal = False
                Else
                    retVal = True
                End If
            End If

            dr.Dispose()

        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Same as the string overload, but the Long is appended without quotes for comparison against
    ''' a numeric column.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, pData As Long, ByVal pTable As String, pItem As String,
                            Optional pCond As String = "") As Boolean
        Dim retVal As Boolean = False
        Dim strSQL As String = ""
        Dim dr As OdbcDataReader

        'SQL生成
        strSQL = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = " & pData

        '条件があればWHERE句を追加
        If pCond <> "" Then
            strSQL = strSQL & " AND " & pCond
        End If

        strSQL = strSQL & ";"

        '検索実行
        Try
            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows = True Then
                If pKbn = 1 Then
                    retVal = True
                Else
                    retVal = False
                End If
            Else
                If pKbn = 1 Then
                    retVal = False
                Else
                    retVal = True
                End If
            End If

            dr.Dispose()

        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' Same as the string overload, but the Decimal is appended as text without quotes.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, pData As Decimal, ByVal pTable As String, pItem As String,
                            Optional pCond As String = "") As Boolean
        Dim retVal As Boolean = False
        Dim strSQL As String = ""
        Dim dr As OdbcDataReader

        'SQL生成
        strSQL = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = " & pData

        '条件があればWHERE句を追加
        If pCond <> "" Then
            strSQL = strSQL & " AND " & pCond
        End If

        strSQL = strSQL & ";"

        '検索実行
        Try
            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows = True Then
                If pKbn = 1 Then
                    retVal = True
                Else
                    retVal = False
                End If
            Else
                If pKbn = 1 Then
                    retVal = False
                Else
                    retVal = True
                End If
            End If

            dr.Dispose()

        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' 元号を取得
    ''' </summary>
    ''' <param name="pDate">日付(YYYYMMDD)</param>
    ''' <returns></returns>
    Public Function GetWareki(pDate As String) As String
        Dim retVal As String = ""
        Dim wareki As String
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        'SQL生成
        strSQL = "SELECT * FROM GENGO Where SDATE <= '" & Replace(pDate, "'", "''") & "' AND EDATE >= '" & Replace(pDate, "'", "''") & "';"

        '検索実行
        Try
            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows = True Then

                dr.Read()

                ' If more than one era row matches, only the first one returned is used.
                Dim gengo As String = dr("GENGO")

                wareki = dr("SDATE")

                wareki = wareki.Substring(0, 4)
                ' The era year counts from 1 in the era's starting year. With SDATE 20000101 and
                ' pDate 20040615, the result is 2004 - 2000 + 1 = 5, and the method returns the
                ' GENGO name followed by " 5".
                wareki = (Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(wareki) + 1)

                ' When no row matches, retVal stays "" and the caller gets an empty string rather
                ' than an error.
                retVal = gengo & " " & wareki.ToString

            End If

            dr.Dispose()

        Catch ex As Exception
            Throw New Exception("GetWareki " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' 西暦を取得
    ''' </summary>
    ''' <param name="pDate">日付(YYYYMMDD)</param>
    ''' <returns></returns>
    Public Function GetSeireki(pDate As String) As String
        Dim retVal As String = ""
        Dim seireki As String
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        'SQL生成
        strSQL = "SELECT * FROM GENGO2 Where SDATE <= '" & Replace(pDate, "'", "''") & "' AND EDATE >= '" & Replace(pDate, "'", "''") & "';"

        '検索実行
        Try
            dr = db.ExecuteSql2(strSQL, -1)

            If dr.HasRows = True Then

                dr.Read()

                seireki = dr("ADDNEN")
                ' Only the first two characters are taken as the year. With pDate "050315" and
                ' ADDNEN 2000, this gives 2005, so the return value is "20050315".
                seireki = (Integer.Parse(pDate.Substring(0, 2)) + Integer.Parse(seireki))

                retVal = seireki.ToString & pDate.Substring(2)

            End If

            dr.Dispose()

        Catch ex As Exception
            Throw New Exception("GetSeireki " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        Return retVal
    End Function

    ''' <summary>
    ''' エラーコードが空のエラーデータを削除
    ''' </summary>
    ''' <returns></returns>
    Public Function ERRCD削() As Boolean

        Dim strSQL As String


        Dim retFlg As Boolean = False

        ' Runs outside any transaction; it returns True on success and otherwise throws with the
        ' method name prefixed.
        strSQL = "  Delete From GNERR as tb1 "

        ' Only an ERRCD equal to the empty string matches; rows whose ERRCD is NULL fail the = ''
        ' test and are kept.
        strSQL = strSQL & " where tb1.ERRCD = '' "

        Try

            db.ExecuteSql(strSQL, -1)

            retFlg = True

        Catch ex As Exception
            Throw New Exception("ERRCD削 " & ex.Message, ex)
        Finally

        End Try
        Return retFlg
    End Function

    ''' <summary>
    ''' データの値を取得
    ''' </summary>
    ''' <param name="myReader">データリーダーのポインタ</param>
    ''' <param name="strName">項目名</param>
    ''' <param name="pNum">0を返すか否か</param>
    ''' <returns></returns>
    ''' <remarks>DataReaderの値を取得</remarks>
    Public Function GetValue(ByVal myReader As OdbcDataReader, ByVal strName As String, ByVal pNum As Boolean) As String

        Dim orgValue As String = ""
        Dim valIndex As Integer = 0

        ' GetOrdinal throws when the name is not among the reader's columns, so callers must pass
        ' the alias actually selected, such as item for expressions.
        valIndex = myReader.GetOrdinal(strName)

        If myReader.IsDBNull(valIndex) Then
            If pNum Then
                orgValue = "0"
            Else
                orgValue = ""
            End If
        Else
            ' Non-NULL values are returned through ToString, so numbers and dates take the current
            ' culture's text form.
            orgValue = myReader.GetValue(valIndex).ToString()
        End If

        Return orgValue
    End Function

End Class
