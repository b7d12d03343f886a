' Maintains summary rows in GETUF05 and provides small query helpers over the shared db object.
' GF0集05 first makes sure a target row exists for the current gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. It then overwrites that row's 28 value columns with sums taken over a range of
' other hcd rows, so the insert has to run before the update. Refer, Refer2 and the three Exist
' overloads build a SELECT from table, column and condition text supplied by the caller, and they
' read at most the first row. GetWareki and GetSeireki map a date string through the GENGO and
' GENGO2 range tables.
Partial Public Class ClsSumm

    ''' <summary>
    ''' Ensures the target GETUF05 row exists, then replaces its value columns with the sums.
    ''' Returns True on success; any failure is rethrown wrapped with the method name, so False is
    ''' never returned.
    ''' </summary>
    Public Function GF0集05() As Boolean
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        ' The key joins the parts in fixed widths: tcd 5 gives "05", hcd 12 gives "012" and div 3
        ' gives "03". A value wider than its pad keeps all of its digits, which makes the key
        ' longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + gﾈﾝｹﾞﾂ.ToString("yyyyMM") + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        ' Identifies the single target row. div is not part of it, so the existence check and the
        ' final update match a row whatever its div.
        Dim sqlWhere As String = " where tb1.nendo = '" & Me.gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & Me.gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sqlWhere &= " and tb1.hcd = " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString

        Dim sqlSelectExist, sqlInsert As String
        sqlSelectExist = "select tcd from GETUF05 as tb1"
        sqlSelectExist += sqlWhere
        'INSERT SQL作成
        sqlInsert = "insert into GETUF05 ("
        sqlInsert += " nendo"
        sqlInsert += ",tuki"
        sqlInsert += ",tcd"
        sqlInsert += ",hcd"
        sqlInsert += ",div"
        sqlInsert += ",chkkey"
        sqlInsert += ",g0f540"
        sqlInsert += ",g0f541"
        sqlInsert += ",g0f542"
        sqlInsert += ",g0f543"
        sqlInsert += ",g0f544"
        sqlInsert += ",g0f545"
        sqlInsert += ",g0f546"
        sqlInsert += ",g0f547"
        sqlInsert += ",g0f548"
        sqlInsert += ",g0f549"
        sqlInsert += ",g0f550"
        sqlInsert += ",g0f551"
        sqlInsert += ",g0f552"
        sqlInsert += ",g0f553"
        sqlInsert += ",g0f554"
        sqlInsert += ",g0f555"
        sqlInsert += ",g0f556"
        sqlInsert += ",g0f557"
        sqlInsert += ",g0f558"
        sqlInsert += ",g0f559"
        sqlInsert += ",g0f560"
        sqlInsert += ",g0f561"
        sqlInsert += ",g0f562"
        sqlInsert += ",g0f563"
        sqlInsert += ",g0f564"
        sqlInsert += ",g0f565"
        sqlInsert += ",g0f570"
        sqlInsert += ",g0f571"
        sqlInsert += ",sel"
        sqlInsert += ",cdate"
        sqlInsert += ",fdate"
        sqlInsert += ")"
        sqlInsert += " VALUES("
        sqlInsert += " '" & gﾈﾝﾄﾞ & "'"
        sqlInsert += ",'" & gﾈﾝｹﾞﾂ & "'"
        sqlInsert += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sqlInsert += "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sqlInsert += "," & gdiv.ToString()
        sqlInsert += ",'" & gchkkey & "'"
        sqlInsert += ",0" 'g0f540
        sqlInsert += ",0" 'g0f541
        sqlInsert += ",0" 'g0f542
        sqlInsert += ",0" 'g0f543
        sqlInsert += ",0" 'g0f544
        sqlInsert += ",0" 'g0f545
        sqlInsert += ",0" 'g0f546
        sqlInsert += ",0" 'g0f547
        sqlInsert += ",0" 'g0f548
        sqlInsert += ",0" 'g0f549
        sqlInsert += ",0" 'g0f550
        sqlInsert += ",0" 'g0f551
        sqlInsert += ",0" 'g0f552
        sqlInsert += ",0" 'g0f553
        sqlInsert += ",0" 'g0f554
        sqlInsert += ",0" 'g0f555
        sqlInsert += ",0" 'g0f556
        sqlInsert += ",0" 'g0f557
        sqlInsert += ",0" 'g0f558
        sqlInsert += ",0" 'g0f559
        sqlInsert += ",0" 'g0f560
        sqlInsert += ",0" 'g0f561
        sqlInsert += ",0" 'g0f562
        sqlInsert += ",0" 'g0f563
        sqlInsert += ",0" 'g0f564
        sqlInsert += ",0" 'g0f565
        sqlInsert += ",0" 'g0f570
        sqlInsert += ",0" 'g0f571
        sqlInsert += ",0" 'sel
        sqlInsert += ", now()"
        sqlInsert += ", now()"
        sqlInsert += ");"

        Dim sqlWhere2 As String = " where tb1.nendo = '" & Me.gﾈﾝﾄﾞ & "' and tb1.tuki =  '" & Me.gﾈﾝｹﾞﾂ & "' and tb1.tcd = " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The target's hcd picks the source range, and each listed range leaves out the target's
        ' own hcd: 0 sums 1 to 887, 888 sums 300 to 887, and 999 sums 1 to 299. Any other hcd adds
        ' no range, so every hcd of the month is summed, the target row included.
        Select Case Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
            Case 0000
                sqlWhere2 += " and tb1.hcd between 1   and 887 "
            Case 888
                sqlWhere2 += " and tb1.hcd between 300 and 887 "
            Case 999
                sqlWhere2 += " and tb1.hcd between 1   and 299 "
        End Select
        ' Only source rows whose 報告マスタ entry for the same tcd and hcd has g_add = 1 are included.
        ' A row with no master entry gives a null comparison and is left out.
        sqlWhere2 += " and ((select g_add from 報告マスタ where  tcd = tb1.tcd and hcd = tb1.hcd) = 1)"
        ' The where clause already fixes nendo, tuki and tcd, so the grouping yields at most one
        ' row, and none when no source rows match.
        sqlWhere2 += " group by nendo, tuki, tcd;"
        Dim sqlSelect As String
        sqlSelect = "select "
        sqlSelect += " sum(G0F540) as tb1_G0F540"
        sqlSelect += ",sum(G0F541) as tb1_G0F541"
        sqlSelect += ",sum(G0F542) as tb1_G0F542"
        sqlSelect += ",sum(G0F543) as tb1_G0F543"
        sqlSelect += ",sum(G0F544) as tb1_G0F544"
        sqlSelect += ",sum(G0F545) as tb1_G0F545"
        sqlSelect += ",sum(G0F546) as tb1_G0F546"
        sqlSelect += ",sum(G0F547) as tb1_G0F547"
        sqlSelect += ",sum(G0F548) as tb1_G0F548"
        sqlSelect += ",sum(G0F549) as tb1_G0F549"
        sqlSelect += ",sum(G0F550) as tb1_G0F550"
        sqlSelect += ",sum(G0F551) as tb1_G0F551"
        sqlSelect += ",sum(G0F552) as tb1_G0F552"
        sqlSelect += ",sum(G0F553) as tb1_G0F553"
        sqlSelect += ",sum(G0F554) as tb1_G0F554"
        sqlSelect += ",sum(G0F555) as tb1_G0F555"
        sqlSelect += ",sum(G0F556) as tb1_G0F556"
        sqlSelect += ",sum(G0F557) as tb1_G0F557"
        sqlSelect += ",sum(G0F558) as tb1_G0F558"
        sqlSelect += ",sum(G0F559) as tb1_G0F559"
        sqlSelect += ",sum(G0F560) as tb1_G0F560"
        sqlSelect += ",sum(G0F561) as tb1_G0F561"
        sqlSelect += ",sum(G0F562) as tb1_G0F562"
        sqlSelect += ",sum(G0F563) as tb1_G0F563"
        sqlSelect += ",sum(G0F564) as tb1_G0F564"
        sqlSelect += ",sum(G0F565) as tb1_G0F565"
        sqlSelect += ",sum(G0F570) as tb1_G0F570"
        sqlSelect += ",sum(G0F571) as tb1_G0F571"
        sqlSelect += " from GETUF05 as tb1"
        sqlSelect += sqlWhere2

        Try
            ' Inserting first when the target is missing gives the update below a row to change.
            rs = db.ExecuteSql2(sqlSelectExist, -1)
            If rs.HasRows = False Then
                db.ExecuteSql(sqlInsert, -1)
            End If
            rs.Dispose()

            rs = db.ExecuteSql2(sqlSelect, -1)
            ' With no source rows the update is skipped, so a new row stays at zero and an
            ' existing row keeps its previous values.
            If rs.HasRows Then
                rs.Read()
                Dim sqlUpdate As String
                sqlUpdate = "update GETUF05 set "
                sqlUpdate &= " G0F540 = " & rs("tb1_G0F540")
                sqlUpdate &= ",G0F541 = " & rs("tb1_G0F541")
                sqlUpdate &= ",G0F542 = " & rs("tb1_G0F542")
                sqlUpdate &= ",G0F543 = " & rs("tb1_G0F543")
                sqlUpdate &= ",G0F544 = " & rs("tb1_G0F544")
                sqlUpdate &= ",G0F545 = " & rs("tb1_G0F545")
                sqlUpdate &= ",G0F546 = " & rs("tb1_G0F546")
                sqlUpdate &= ",G0F547 = " & rs("tb1_G0F547")
                sqlUpdate &= ",G0F548 = " & rs("tb1_G0F548")
                sqlUpdate &= ",G0F549 = " & rs("tb1_G0F549")
                sqlUpdate &= ",G0F550 = " & rs("tb1_G0F550")
                sqlUpdate &= ",G0F551 = " & rs("tb1_G0F551")
                sqlUpdate &= ",G0F552 = " & rs("tb1_G0F552")
                sqlUpdate &= ",G0F553 = " & rs("tb1_G0F553")
                sqlUpdate &= ",G0F554 = " & rs("tb1_G0F554")
                sqlUpdate &= ",G0F555 = " & rs("tb1_G0F555")
                sqlUpdate &= ",G0F556 = " & rs("tb1_G0F556")
                sqlUpdate &= ",G0F557 = " & rs("tb1_G0F557")
                sqlUpdate &= ",G0F558 = " & rs("tb1_G0F558")
                sqlUpdate &= ",G0F559 = " & rs("tb1_G0F559")
                sqlUpdate &= ",G0F560 = " & rs("tb1_G0F560")
                sqlUpdate &= ",G0F561 = " & rs("tb1_G0F561")
                sqlUpdate &= ",G0F562 = " & rs("tb1_G0F562")
                sqlUpdate &= ",G0F563 = " & rs("tb1_G0F563")
                sqlUpdate &= ",G0F564 = " & rs("tb1_G0F564")
                sqlUpdate &= ",G0F565 = " & rs("tb1_G0F565")
                sqlUpdate &= ",G0F570 = " & rs("tb1_G0F570")
                sqlUpdate &= ",G0F571 = " & rs("tb1_G0F571")
                ' The UPDATE has no tb1 alias, so the prefix is stripped and the target is located
                ' by the same four keys as the existence check.
                sqlUpdate += sqlWhere.Replace("tb1.", "")
                db.ExecuteSql(sqlUpdate, -1)
            End If
            rtn = True
        Catch ex As Exception
            Throw New Exception("GF0集05", ex)
        Finally
            ' Releases the reader when an exception skipped the in-line Dispose. Calling Dispose
            ' again on a reader that is already disposed has no effect.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
        Return rtn
    End Function


    ''' <summary>
    ''' Returns, as text, the first row's value of pItem from pTable, filtered by pCond when one is
    ''' given. When no row matches or the value is null, the result is "0" for a numeric column or
    ''' expression and an empty string otherwise.
    ''' </summary>
    Public Function Refer(ByVal pTable As String, ByVal pItem As String _
                                   , Optional ByVal pCond As String = "" _
                                   , Optional ByVal pDsn As String = "") As String
        Dim rtn As String = ""
        Dim str As Boolean = False
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim sqlSelect As String = ""
        Dim dtcol As New DataTable

        Dim colName As String
        Dim isNumeric As Boolean = False

        ' Any +, -, * or / in pItem marks it as an expression: it is aliased as item, treated as
        ' numeric, and the schema lookup is skipped. A column name that contains a hyphen is
        ' handled the same way.
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            str = True
            isNumeric = True
            pItem += " as item"
        End If

        sqlSelect = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            sqlSelect += " Where " & pCond
        End If
        sqlSelect += ";"

        Try
            If str = False Then
                ' Decides text or numeric from TYPE_NAME in the lower-cased table's schema,
                ' matching the lower-cased pItem against COLUMN_NAME.
                dtcol = db.GetSchema(pTable.ToLower())
                For i As Integer = 0 To dtcol.Rows.Count - 1
                    If dtcol.Rows(i).Item("COLUMN_NAME").ToString = pItem.ToLower Then
                        colName = dtcol.Rows(i).Item("TYPE_NAME")
                        ' Any type name containing char, date or time counts as text, which also
                        ' covers varchar and timestamp; every other type counts as numeric. If no
                        ' column matches, isNumeric stays False.
                        If colName.IndexOf("varchar", StringComparison.OrdinalIgnoreCase) >= 0 Or _
                            colName.IndexOf("char", StringComparison.OrdinalIgnoreCase) >= 0 Or _
                            colName.IndexOf("date", StringComparison.OrdinalIgnoreCase) >= 0 Or _
                            colName.IndexOf("time", StringComparison.OrdinalIgnoreCase) >= 0 Or _
                            colName.IndexOf("timestamp", StringComparison.OrdinalIgnoreCase) >= 0 Then
                            isNumeric = False
                            Exit For
                        Else
                            isNumeric = True
                            Exit For
                        End If

                    End If
                Next
            End If
            rs = db.ExecuteSql2(sqlSelect, -1)
            If rs.HasRows Then
                rs.Read()
                If str Then
                    rtn = GetValue(rs, "item", isNumeric)
                Else
                    rtn = GetValue(rs, pItem, isNumeric)
                End If
            Else
                If isNumeric Then
                    rtn = "0"
                Else
                    rtn = ""
                End If
            End If
            rs.Dispose()
        Catch ex As Exception
            Throw New Exception("Refer " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then rs.Dispose()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Returns the first column of the first row as a Decimal, or 0 when there is no row or the
    ''' value is null. The conversion is implicit, so a non-numeric value raises an error, which is
    ''' rethrown wrapped.
    ''' </summary>
    Public Function Refer2(ByVal pTable As String, ByVal pItem As String _
                                   , Optional ByVal pCond As String = "" _
                                   , Optional ByVal pDsn As String = "") As Decimal
        Dim rtn As Decimal = 0
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim sqlSelect As String = ""
        Dim dtcol As New DataTable

        ' Mirrors Refer, but the value is read by position 0, so the alias does not affect the
        ' result.
        If pItem.IndexOf("+") >= 0 Or pItem.IndexOf("-") >= 0 Or pItem.IndexOf("*") >= 0 Or pItem.IndexOf("/") >= 0 Then
            pItem += " as item"
        End If

        sqlSelect = "SELECT " & pItem & " FROM " & pTable
        If pCond <> "" Then
            sqlSelect += " Where " & pCond
        End If
        sqlSelect += ";"

        Try
            rs = db.ExecuteSql2(sqlSelect, -1)
            If rs.HasRows Then
                rs.Read()
                If Not rs.IsDBNull(0) Then rtn = rs.Item(0)
            End If
            rs.Dispose()
        Catch ex As Exception
            Throw New Exception("Refer2 " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then rs.Dispose()
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Checks whether any row of pTable has pItem equal to pData, together with pCond when one is
    ''' given. pKbn = 1 returns True when a row exists; any other pKbn inverts this, so pKbn 0 with
    ''' no match returns True.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As String, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Dim rtn As Boolean = False
        Dim sqlSelect As String = ""
        ' pData is quoted and its single quotes are doubled, so a'b becomes 'a''b'.
        sqlSelect = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = '" & Replace(pData, "'", "''") & "'"
        If pCond <> "" Then
            sqlSelect += " AND " & pCond
        End If
        sqlSelect += ";"
        Try
            Dim rs As Odbc.OdbcDataReader
            rs = db.ExecuteSql2(sqlSelect, -1)
            If rs.HasRows Then
                If pKbn = 1 Then
                    rtn = True
                Else
                    rtn = False
                End If
            Else
                If pKbn = 1 Then
                    rtn = False
                Else
                    rtn = True
                End If
            End If
            rs.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Same rule as the string overload, but pData is compared as an unquoted number.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As Long, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Dim rtn As Boolean = False
        Dim sqlSelect As String = ""
        sqlSelect = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = " & pData
        If pCond <> "" Then
            sqlSelect += " AND " & pCond
        End If
        sqlSelect += ";"
        Try
            Dim rs As Odbc.OdbcDataReader
            rs = db.ExecuteSql2(sqlSelect, -1)
            If rs.HasRows Then
                If pKbn = 1 Then
                    rtn = True
                Else
                    rtn = False
                End If
            Else
                If pKbn = 1 Then
                    rtn = False
                Else
                    rtn = True
                End If
            End If
            rs.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Same as the Long overload; the Decimal goes into the SQL in its default string form.
    ''' </summary>
    Public Function Exist(ByVal pKbn As Integer, ByVal pData As Decimal, ByVal pTable As String, ByVal pItem As String, Optional ByVal pCond As String = "") As Boolean
        Dim rtn As Boolean = False
        Dim sqlSelect As String = ""
        sqlSelect = "SELECT " & pItem & " FROM " & pTable & " Where " & pItem & " = " & pData
        If pCond <> "" Then
            sqlSelect += " AND " & pCond
        End If
        sqlSelect += ";"
        Try
            Dim rs As Odbc.OdbcDataReader
            rs = db.ExecuteSql2(sqlSelect, -1)
            If rs.HasRows Then
                If pKbn = 1 Then
                    rtn = True
                Else
                    rtn = False
                End If
            Else
                If pKbn = 1 Then
                    rtn = False
                Else
                    rtn = True
                End If
            End If
            rs.Dispose()
        Catch ex As Exception
            Throw New Exception("Exist " & ex.Message, ex)
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Finds the GENGO row whose SDATE to EDATE range contains pDate and returns its GENGO value, a
    ''' space and a year count, or an empty string when no row matches. The range test compares
    ''' text, so pDate must use SDATE's sortable format and carry the year in its first four
    ''' characters.
    ''' </summary>
    Public Function GetWareki(ByVal pDate As String) As String
        Dim rtn As String = ""
        Dim nenign As String
        Dim nen As String
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim sqlSelect As String = ""

        sqlSelect = "SELECT * FROM GENGO Where SDATE <= '" & Replace(pDate, "'", "''") & "' AND EDATE >= '" & Replace(pDate, "'", "''") & "';"

        Try
            rs = db.ExecuteSql2(sqlSelect, -1)
            If rs.HasRows Then
                rs.Read()
                nenign = rs.Item("GENGO")
                nen = rs.Item("SDATE")
                nen = nen.Substring(0, 4)
                ' Counts years inclusively from the row's start year: the start year itself gives
                ' 1, and a year three later gives 4.
                nen = Integer.Parse(pDate.Substring(0, 4)) - Integer.Parse(nen) + 1
                rtn = nenign & " " & nen.ToString
            End If
            rs.Dispose()
        Catch ex As Exception
            Throw New Exception("GetWareki " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then rs.Dispose()

        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Finds the GENGO2 row whose range contains pDate, adds its ADDNEN to the number in pDate's
    ''' first two characters, and keeps the rest of pDate unchanged. Returns an empty string when no
    ''' row matches.
    ''' </summary>
    Public Function GetSeireki(ByVal pDate As String) As String
        Dim rtn As String = ""
        Dim nen As String
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim sqlSelect As String = ""
        sqlSelect = "SELECT * FROM GENGO2 Where SDATE <= '" & Replace(pDate, "'", "''") & "' AND EDATE >= '" & Replace(pDate, "'", "''") & "';"

        Try
            rs = db.ExecuteSql2(sqlSelect, -1)
            If rs.HasRows Then
                rs.Read()
                nen = rs.Item("ADDNEN")
                ' Example: "05" followed by any text, with ADDNEN 100, gives "105" followed by the
                ' same text. A non-numeric prefix makes Integer.Parse throw, and the error is
                ' rethrown wrapped.
                nen = Integer.Parse(pDate.Substring(0, 2)) + Integer.Parse(nen)
                rtn = nen.ToString & pDate.Substring(2)
            End If
            rs.Dispose()
        Catch ex As Exception
            Throw New Exception("GetSeireki " & ex.Message, ex)
        Finally
            If rs IsNot Nothing Then rs.Dispose()

        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Deletes every GNERR row whose ERRCD equals an empty string and returns True. A failure is
    ''' rethrown wrapped, so False is never returned.
    ''' </summary>
    Public Function ERRCD削() As Boolean
        Dim rtn As Boolean = False
        Dim sqlDel As String

        sqlDel = "  Delete From GNERR as tb1 "
        sqlDel += " where tb1.ERRCD = '' "
        Try
            db.ExecuteSql(sqlDel, -1)
            rtn = True
        Catch ex As Exception
            Throw New Exception("ERRCD削 " & ex.Message, ex)
        Finally

        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Reads column strName from the current row as text. A null gives "0" when pNum is set and an
    ''' empty string otherwise. GetOrdinal throws when the reader has no column with that name.
    ''' </summary>
    Public Function GetValue(ByVal myReader As Odbc.OdbcDataReader, ByVal strName As String, ByVal pNum As Boolean) As String
        Dim returnValue As String = ""
        Dim o As Integer = 0
        o = myReader.GetOrdinal(strName)
        If myReader.IsDBNull(o) Then
            If pNum Then
                returnValue = "0"
            Else
                returnValue = ""
            End If
        Else
            returnValue = myReader.GetValue(o).ToString()
        End If
        Return returnValue
    End Function

End Class
