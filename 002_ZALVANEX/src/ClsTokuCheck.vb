Partial Public Class ClsTokuCheck
    ''' <summary>
    ''' dbj starts as a plain Object and is replaced in Open, so every call on it is late-bound, and
    ''' Open must run before any other method uses it.
    ''' </summary>
    Public dbj = New Object
    ''' <summary>
    ''' gBack decides which interface class Open creates, and whether Close disposes the object
    ''' after disconnecting (only when it is False).
    ''' </summary>
    Public gBack As Boolean = False
    Public OUTCNT As Integer = 0                'INSERT件数
    Public gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer = 0
    Public gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer = 0
    Public gﾈﾝﾄﾞ As Date = Nothing
    Public gﾈﾝｹﾞﾂ As Date = Nothing
    Public gdiv As Integer = 0
    Private gchkkey As String = ""
    Private ConFlg As Boolean = False
    ''' <summary>
    ''' errmast is an in-memory copy of the GNERRMST2 catalogue with columns 様式, エラー and 内容; CHKGN作
    ''' rebuilds it on each call and sets it to Nothing in its Finally, so it holds data only during
    ''' that call.
    ''' </summary>
    Dim errmast As New DataTable("errmast")

    Private INIT_FLG As Boolean = False

    Public gopt1 As String = ""        '指定されたシート名(エラーﾁｪｯｸ用)

    ''' <summary>
    ''' GETUERRW is indexed (field, record): field 0 is the year, 1 the month, 2 to 4 the numeric
    ''' TCD, HCD and KBN, 5 the 様式, and for check i (1 to 84) the code is at 5+i, the left side at
    ''' 89+i, the right side at 173+i and the result at 257+i; check 3, for example, uses fields 8,
    ''' 92, 176 and 260.
    ''' </summary>
    Public GETUERRW(,) As String = Nothing
    Public JISCNT As Integer = 0

    ''' <summary>
    ''' Returns True and does nothing else.
    ''' </summary>
    Public Function ERRCD削() As Boolean
        ERRCD削 = True
    End Function

#Region "Open/Close"

    ''' <summary>
    ''' Each call creates a new interface object; the function returns True on success, and any
    ''' connection error is thrown again with the method name in front, so it never returns False.
    ''' </summary>
    Public Function Open() As Boolean
        If gBack = True Then
            dbj = New ZALVANEX.OdbcDbIf2
        Else
            dbj = New ZALVANEX.OdbcDbIf
        End If
        Const ﾒｿｯﾄﾞ_NAME = "Open"
        Open = False
        Try
            dbj.Connect()
            ConFlg = True
            Open = True
        Catch ex As Exception
            Throw New Exception(ﾒｿｯﾄﾞ_NAME & " " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Same as the overload above, but connects to the given DSN with fixed login values and a
    ''' final argument of 0.
    ''' </summary>
    Public Function Open(pDsn As String) As Boolean
        If gBack = True Then
            dbj = New ZALVANEX.OdbcDbIf2
        Else
            dbj = New ZALVANEX.OdbcDbIf
        End If
        Const ﾒｿｯﾄﾞ_NAME = "Open"
        Open = False
        Try
            dbj.Connect(pDsn, "kokuho", "<DB_PASSWORD>", 0)
            ConFlg = True
            Open = True
        Catch ex As Exception
            Throw New Exception(ﾒｿｯﾄﾞ_NAME & " " & ex.Message, ex)
        End Try
    End Function

    Public Function Close() As Boolean
        Const ﾒｿｯﾄﾞ_NAME = "Close"
        Close = False
        Try
            dbj.Disconnect()
            ' With the gBack object, the connection is only disconnected and the object is not
            ' disposed.
            If gBack = False Then dbj.Dispose()
            ConFlg = False
            Close = True
        Catch ex As Exception
            Throw New Exception(ﾒｿｯﾄﾞ_NAME & " " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "鍵付き"

    ''' <summary>
    ''' 【ZALVANEX】
    ''' ｴﾗｰWの削除
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GERRW削() As Boolean
        Const ﾒｿｯﾄﾞNAME = "GERRW削"
        GERRW削 = False
        Dim strSQL As String
        Try
            '件数の初期化
            Me.OUTCNT = -1
            '------------------------
            '内部ｴﾗｰﾁｪｯｸV以降の削除
            '------------------------
            strSQL = " Delete From GNERR "
            ' The delete has no WHERE clause, so every row of GNERR is removed, not only the
            ' current year and month. The array is erased only after the delete succeeds, and once
            ' it is Nothing, CHKGN作 returns False until a new array is assigned.
            dbj.ExecuteSql(strSQL)

            Erase GETUERRW

            GERRW削 = True

            Exit Function

        Catch ex As Exception
            Throw New Exception(ﾒｿｯﾄﾞNAME & " " & ex.Message, ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit between quotes in SQL text, for example a'b
    ''' becomes a''b; Nothing gives an empty string, so a missing value is written as '' rather than
    ''' NULL.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' The value is trimmed and parsed with the invariant culture, then written back in invariant
    ''' form, so " 1.50 " gives 1.50 and "1e2" gives 100. Thousands separators such as "1,000",
    ''' empty text and Nothing all throw, and CHKGN作 turns that throw into a rollback of the whole
    ''' run.
    ''' </summary>
    Private Shared Function SqlNumber(ByVal value As String) As String
        Dim n As Decimal
        If value Is Nothing OrElse Not Decimal.TryParse(value.Trim(), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, n) Then
            Throw New ArgumentException("数値ではありません")
        End If
        Return n.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Loads the error catalogue, then writes one GNERR row for every non-blank check code of every
    ''' record in GETUERRW, all in one transaction. It returns False without opening the transaction
    ''' when the array or its first year cell is Nothing.
    ''' </summary>
    Public Function CHKGN作(ByVal CNT As Integer) As Boolean
        Const ﾒｿｯﾄﾞNAME = "CHKGN作"
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim BeginFlg As Boolean = False
        CHKGN作 = False
        Try
            '-----------------------------------------
            'ｴﾗｰﾏｽﾀからｴﾗｰ名称を取り込む
            '-----------------------------------------
            errmast = New DataTable("errmast")
            errmast.Columns.Add("様式", GetType(String))
            errmast.Columns.Add("エラー", GetType(String))
            errmast.Columns.Add("内容", GetType(String))
            strSQL = ""
            strSQL = strSQL & "SELECT * FROM GNERRMST2"
            ' The catalogue is read in full before any check, so the early False returns below
            ' still pay for this read.
            dr = dbj.ExecuteSql2(strSQL, 0)
            If dr.HasRows = True Then
                While dr.Read()
                    Dim nr As DataRow
                    nr = errmast.NewRow
                    nr.Item("様式") = dr("様式")
                    nr.Item("エラー") = dr("エラー")
                    nr.Item("内容") = dr("内容")
                    errmast.Rows.Add(nr)
                End While
            End If
            ' Marks the copied rows as unchanged; the table is only searched with Select, never
            ' written back.
            errmast.AcceptChanges()
            dr.Dispose()
            dr = Nothing
            '-----------------------------------------
            If GETUERRW Is Nothing Then
                CHKGN作 = False : Exit Function
            End If
            If GETUERRW(0, 0) Is Nothing Then
                CHKGN作 = False : Exit Function
            End If
            '---------------------　
            'UPDATE(SKAI以降）
            '---------------------
            Call dbj.BeginTransaction()
            ' The flag is set right after the transaction begins, so the Finally rolls back after
            ' any exception. It is cleared after the commit so that a committed run is not rolled
            ' back.
            BeginFlg = True

            ''-----------ｽﾄｱｰﾄﾞｾｯﾄ用--------------------'20120810
            For ii As Integer = 0 To GETUERRW.GetLength(1) - 1
                For i As Integer = 1 To 84
                    ' A code that is Nothing or blank produces no row.
                    If GETUERRW(5 + i, ii) Is Nothing = False Then
                        If GETUERRW(5 + i, ii).Trim() <> "" Then
                            Dim nr() As DataRow
                            'パフォーマンス改善 START
                            '最初にワークテーブルへSELECTしておいたｴﾗｰﾏｽﾀから内容を設定している
                            nr = errmast.Select("エラー='" & SqlLiteral(GETUERRW(5 + i, ii)) & "'")
                            'パフォーマンス改善 END
                            Dim strNO As String = GETUERRW(5 + i, ii).Trim()   'ｴﾗｰｺｰﾄﾞはチェックの値（ClsCheck.GNERR作 と同じ）
                            Dim strNM As String = ""
                            Dim strKN As String = ""
                            ' With no catalogue match the record is still written, with the
                            ' check's own error code and empty check text.
                            If nr Is Nothing = False Then
                                ' When several catalogue rows share the code, the first one
                                ' supplies the code and the check text. 対象項目 is always written
                                ' empty because strNM stays "".
                                If nr.Length > 0 Then
                                    strNO = nr(0).Item("エラー")
                                    strNM = ""
                                    strKN = nr(0).Item("内容")
                                End If
                            End If
                            '
                            strSQL = ""
                            strSQL = strSQL & "INSERT INTO GNERR("
                            strSQL = strSQL & "NENDO"
                            strSQL = strSQL & ",TUKI"
                            strSQL = strSQL & ",TCD"
                            strSQL = strSQL & ",HCD"
                            strSQL = strSQL & ",KBN"
                            strSQL = strSQL & ",ERRCD"
                            strSQL = strSQL & ",様式"
                            strSQL = strSQL & ",対象項目"
                            strSQL = strSQL & ",ﾁｪｯｸ内容"
                            strSQL = strSQL & ",左辺"
                            strSQL = strSQL & ",右辺"
                            strSQL = strSQL & ",正誤"
                            strSQL = strSQL & ",差額"
                            strSQL = strSQL & ") VALUES ("
                            '年度
                            If GETUERRW(0, ii) <> "" Then
                                strSQL = strSQL & "'" & SqlLiteral(GETUERRW(0, ii)) & "'"
                            Else
                                strSQL = strSQL & "NULL"
                            End If
                            '月
                            If GETUERRW(1, ii) <> "" Then
                                strSQL = strSQL & ",'" & SqlLiteral(GETUERRW(1, ii)) & "'"
                            Else
                                strSQL = strSQL & ",NULL"
                            End If
                            ' TCD, HCD and KBN go into the SQL unquoted; a non-numeric value
                            ' throws and undoes every insert already made in this run.
                            strSQL = strSQL & "," & SqlNumber(GETUERRW(2, ii))
                            strSQL = strSQL & "," & SqlNumber(GETUERRW(3, ii))
                            strSQL = strSQL & "," & SqlNumber(GETUERRW(4, ii))
                            'その他
                            strSQL = strSQL & ",'" & SqlLiteral(strNO) & "'"
                            ' 様式 is taken from field 5 of the record, not from the catalogue row.
                            strSQL = strSQL & ",'" & SqlLiteral(GETUERRW(5, ii)) & "'"
                            strSQL = strSQL & ",'" & SqlLiteral(strNM) & "'"
                            strSQL = strSQL & ",'" & SqlLiteral(strKN) & "'"
                            '
                            strSQL = strSQL & ",'" & SqlLiteral(GETUERRW(89 + i, ii)) & "'"
                            strSQL = strSQL & ",'" & SqlLiteral(GETUERRW(173 + i, ii)) & "'"
                            strSQL = strSQL & ",'" & SqlLiteral(GETUERRW(257 + i, ii)) & "'"
                            Dim NUMFLG As Integer = 1
                            ' The difference is filled only for the results ×, △ or ▲ when the
                            ' left side is numeric. Val ignores the commas that were removed, so
                            ' "1,200" and "950" give "250", and "1000" and "2,500" give "-1,500";
                            ' all other cases write ''.
                            If GETUERRW(257 + i, ii) = "×" Or _
                            GETUERRW(257 + i, ii) = "△" Or _
                            GETUERRW(257 + i, ii) = "▲" Then
                                If NUMFLG = 1 Then
                                    If IsNumeric(GETUERRW(89 + i, ii)) = True Then
                                        strSQL = strSQL & ",'" & Format(Val(GETUERRW(89 + i, ii).Replace(",", "")) - _
                                                                   Val(GETUERRW(173 + i, ii).Replace(",", "")), "#,0") & "'"
                                    Else
                                        strSQL = strSQL & ",''"
                                    End If
                                End If
                            Else
                                strSQL = strSQL & ",''"
                            End If
                            strSQL = strSQL & ")"
                            ' Each row is a separate statement inside the open transaction, so
                            ' nothing is visible until the commit.
                            dbj.ExecuteSql2(strSQL, 0)
                        End If
                    End If
                Next
            Next
            ''-----------ｽﾄｱｰﾄﾞｾｯﾄ用--------------------'20120810

            Call dbj.CommitTransaction()
            BeginFlg = False

            CHKGN作 = True
            Exit Function

        Catch ex As Exception
            Throw New Exception(ﾒｿｯﾄﾞNAME & " " & ex.Message, ex)
        Finally
            ' The reader is still open here only when an error occurred while the catalogue was
            ' being read.
            If dr Is Nothing = False Then
                dr.Dispose()
            End If
            If BeginFlg = True Then
                Call dbj.RollbackTransaction()
            End If
            errmast = Nothing
        End Try
    End Function
#End Region
End Class
