' Copies per-slot harvest figures from JISY07001 into the JISY07WK work table, totals JISY07WK2
' rows by major division into JB05041 and by prefecture into JB05042, and resets the 5-5 output
' tables with one header row. Every method filters by the shared year gﾈﾝﾄﾞ and prefecture number
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, builds its SQL text by concatenation and sends it through db, reading with
' ExecuteSql2 and writing with ExecuteSql. JB54集3 and JB55集0 both overwrite the shared gchkkey
' field. JB55集0 empties all of JISY07WK, so calling it after JB54集1 discards the rows JB54集1
' wrote. Each method returns True on success and otherwise throws an exception whose message
' starts with its own name, so False is never returned.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsSumm


#Region "附表５－４－１ 処理 大区分２"
    ''' <summary>出力独自.附表５－４－１ 処理　大区分２（収穫量）</summary>
    Public Function JB54集1() As Boolean
        ' Each selected source row can carry up to fifteen numbered slots. A slot becomes one
        ' JISY07WK row only when its J2041nn value is nonzero, and slots 10 to 15 are read only
        ' when DIV is 0 or 4.
        Dim myReader As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim Sql As String
        Dim upSql As String
        Dim Insert As String = ""

        Sql = "Select"
        Sql &= " tb1.*"
        Sql &= " From JISY07001 As tb1"
        Sql &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        Sql &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Sql &= "   And tb1.HCD Between 1 And 299"
        Sql &= "   And (tb1.DIV = 00 Or tb1.DIV = 01 Or tb1.DIV = 04)"   'DIV指定あり(00:なし,01:あり,04:一部)
        ' Keeps only reporter codes whose 報告マスタ entry has J_ADD = 1. A missing master row makes
        ' the subquery NULL, which fails the comparison and drops the source row.
        Sql &= "   And (Select J_ADD From 報告マスタ Where TCD = tb1.TCD And HCD = tb1.HCD) = 1"
        Sql &= " Order By tb1.HCD"
        Sql &= ";"
        Try
            myReader = db.ExecuteSql2(Sql)
            If myReader.HasRows Then
                While myReader.Read()
                    ' upSql collects every insert for the current source row so they reach the
                    ' database in one ExecuteSql call. It is reset here so slots from the previous
                    ' row are not sent again.
                    upSql = ""
                    ' The shared prefix fixes DIV to 0 in the work table whatever the source DIV
                    ' was. Each slot then appends its name from J2002nn with quotes doubled, an
                    ' empty J0040, its J2041nn value and the matching J2045nn value.
                    Insert = "Insert Into JISY07WK (NENDO,TCD,HCD,DIV,J0002,J0040,J0041,J0045)"
                    Insert &= " Values('" & myReader("NENDO") & "'," & myReader("TCD") & "," & myReader("HCD") & ",0,"

                    ' Worked slot: if J204103 is 12 and J204503 is 4, one row is added with J0041
                    ' = 12 and J0045 = 4 under the name in J200203. A zero J204103 adds nothing,
                    ' even when J204503 is nonzero.
                    If myReader("J204101") <> 0 Then
                        upSql &= Insert & "'" & Convert.ToString(myReader("J200201")).Replace("'", "''") & "','',"
                        upSql &= myReader("J204101") & "," & myReader("J204501") & ");"
                    End If
                    If myReader("J204102") <> 0 Then
                        upSql &= Insert & "'" & Convert.ToString(myReader("J200202")).Replace("'", "''") & "','',"
                        upSql &= myReader("J204102") & "," & myReader("J204502") & ");"
                    End If
                    If myReader("J204103") <> 0 Then
                        upSql &= Insert & "'" & Convert.ToString(myReader("J200203")).Replace("'", "''") & "','',"
                        upSql &= myReader("J204103") & "," & myReader("J204503") & ");"
                    End If
                    If myReader("J204104") <> 0 Then
                        upSql &= Insert & "'" & Convert.ToString(myReader("J200204")).Replace("'", "''") & "','',"
                        upSql &= myReader("J204104") & "," & myReader("J204504") & ");"
                    End If
                    If myReader("J204105") <> 0 Then
                        upSql &= Insert & "'" & Convert.ToString(myReader("J200205")).Replace("'", "''") & "','',"
                        upSql &= myReader("J204105") & "," & myReader("J204505") & ");"
                    End If
                    If myReader("J204106") <> 0 Then
                        upSql &= Insert & "'" & Convert.ToString(myReader("J200206")).Replace("'", "''") & "','',"
                        upSql &= myReader("J204106") & "," & myReader("J204506") & ");"
                    End If
                    If myReader("J204107") <> 0 Then
                        upSql &= Insert & "'" & Convert.ToString(myReader("J200207")).Replace("'", "''") & "','',"
                        upSql &= myReader("J204107") & "," & myReader("J204507") & ");"
                    End If
                    If myReader("J204108") <> 0 Then
                        upSql &= Insert & "'" & Convert.ToString(myReader("J200208")).Replace("'", "''") & "','',"
                        upSql &= myReader("J204108") & "," & myReader("J204508") & ");"
                    End If
                    If myReader("J204109") <> 0 Then
                        upSql &= Insert & "'" & Convert.ToString(myReader("J200209")).Replace("'", "''") & "','',"
                        upSql &= myReader("J204109") & "," & myReader("J204509") & ");"
                    End If

                    ' For DIV 1 only slots 1 to 9 are used, so anything stored in slots 10 to 15
                    ' of such rows never reaches the work table.
                    If myReader("DIV") = 00 Or myReader("DIV") = 04 Then
                        'DIV = 00 or 04の場合のみ、10～15番目の内容も含める
                        If myReader("J204110") <> 0 Then
                            upSql &= Insert & "'" & Convert.ToString(myReader("J200210")).Replace("'", "''") & "','',"
                            upSql &= myReader("J204110") & "," & myReader("J204510") & ");"
                        End If
                        If myReader("J204111") <> 0 Then
                            upSql &= Insert & "'" & Convert.ToString(myReader("J200211")).Replace("'", "''") & "','',"
                            upSql &= myReader("J204111") & "," & myReader("J204511") & ");"
                        End If
                        If myReader("J204112") <> 0 Then
                            upSql &= Insert & "'" & Convert.ToString(myReader("J200212")).Replace("'", "''") & "','',"
                            upSql &= myReader("J204112") & "," & myReader("J204512") & ");"
                        End If
                        If myReader("J204113") <> 0 Then
                            upSql &= Insert & "'" & Convert.ToString(myReader("J200213")).Replace("'", "''") & "','',"
                            upSql &= myReader("J204113") & "," & myReader("J204513") & ");"
                        End If
                        If myReader("J204114") <> 0 Then
                            upSql &= Insert & "'" & Convert.ToString(myReader("J200214")).Replace("'", "''") & "','',"
                            upSql &= myReader("J204114") & "," & myReader("J204514") & ");"
                        End If
                        If myReader("J204115") <> 0 Then
                            upSql &= Insert & "'" & Convert.ToString(myReader("J200215")).Replace("'", "''") & "','',"
                            upSql &= myReader("J204115") & "," & myReader("J204515") & ");"
                        End If
                    End If

                    ' A row whose slots are all zero builds no statement, so no empty batch is
                    ' sent.
                    If upSql <> "" Then
                        db.ExecuteSql(upSql)
                    End If
                End While
            End If
            rtn = True
        Catch ex As Exception
            ' The original exception is kept as the inner exception. rtn is still False here, but
            ' it is not returned because the new exception propagates.
            Throw New Exception("JB54集1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure. It is still Nothing if
            ' ExecuteSql2 throws before the assignment, hence the check.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Groups the JISY07WK2 rows of the current year and prefecture by major division J0002 and
    ''' writes one JB05041 row per division with the row count, both sums and their difference. The
    ''' Order By makes the inserts run in division order.
    ''' </summary>
    Public Function JB54集3() As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim Sql As String

        Sql = "Select"
        Sql &= " Count(*) As CNT"
        Sql &= ",tb1.J0002"
        Sql &= ",Sum(tb1.J0041) As J0041"
        Sql &= ",Sum(tb1.J0045) As J0045"
        Sql &= " From JISY07WK2 As tb1"
        Sql &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        Sql &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Sql &= " Group By tb1.J0002"      '大区分ごとにUPDATE
        Sql &= " Order By tb1.J0002"      '大区分の順にしておく
        Sql &= ";"
        Try
            myReader = db.ExecuteSql2(Sql)

            If myReader.HasRows Then
                While myReader.Read()
                    ' The key is the four-digit year, six zeros, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as two digits,
                    ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ as three digits, then the division code. For example,
                    ' prefecture 1, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 5 and division "10" give yyyy0000000100510, where
                    ' yyyy is the year.
                    gchkkey = (gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3")) + myReader("J0002")
                    Sql = "Insert Into JB05041 ("
                    Sql &= " NENDO"
                    Sql &= ",TCD"
                    Sql &= ",HCD"
                    Sql &= ",DIV"
                    Sql &= ",CHKKEY"
                    Sql &= ",JB0002"
                    Sql &= ",JB0010"
                    Sql &= ",JB0011"
                    Sql &= ",JB0012"
                    Sql &= ",JB0013"
                    Sql &= ",JB0014"
                    Sql &= ")"
                    Sql &= " Values("
                    Sql &= " '" & gﾈﾝﾄﾞ & "'"               'NENDO
                    Sql &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                  'TCD
                    Sql &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ                  'HCD
                    Sql &= "," & gdiv                   'DIV
                    Sql &= ",'" & gchkkey.Replace("'", "''") & "'"         'CHKKEY
                    Sql &= ",'" & Convert.ToString(myReader("J0002")).Replace("'", "''") & "'"      '大区分
                    ' The name is looked up in 附表大区分 for the same year with 区分 = 2 and the current
                    ' division code, quotes doubled both in the lookup condition and in the
                    ' returned name.
                    Sql &= ",'" & (Refer("附表大区分", "大名称", "NENDO ='" & gﾈﾝﾄﾞ & "' And 区分 = 2 And 大CD ='" & Convert.ToString(myReader("J0002")).Replace("'", "''") & "'", "") & "").Replace("'", "''") & "'"               '大区分名称
                    Sql &= "," & myReader("CNT")
                    Sql &= "," & myReader("J0041")
                    Sql &= "," & myReader("J0045")
                    ' JB0014 stores the first sum minus the second: sums of 120 and 45 store 75.
                    Sql &= "," & (myReader("J0041") - myReader("J0045"))
                    Sql &= ");"

                    db.ExecuteSql(Sql)
                End While
            End If

            rtn = True
        Catch ex As Exception
            Throw New Exception("JB54集3 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try
        Return rtn
    End Function

    ''' <summary>
    ''' Grouping by TCD while filtering on a single TCD returns at most one row, so the update runs
    ''' at most once. With no JISY07WK2 rows for the year and prefecture, no row comes back and
    ''' JB05042 is left unchanged.
    ''' </summary>
    Public Function JB54集7() As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim Sql As String
        Dim upSql As String

        Sql = "Select"
        Sql &= " Count(*) As CNT"
        Sql &= ",tb1.TCD"
        Sql &= ",Sum(tb1.J0041) As J0041"
        Sql &= ",Sum(tb1.J0045) As J0045"
        Sql &= " From JISY07WK2 As tb1"
        Sql &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        Sql &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Sql &= " Group By tb1.TCD"      'TCDはUNIQUE
        Sql &= ";"
        Try
            myReader = db.ExecuteSql2(Sql)

            If myReader.HasRows Then
                While myReader.Read()
                    ' This only changes JB05042 rows that already exist for the year and
                    ' prefecture and inserts none. If no such row exists, the totals are not
                    ' written anywhere.
                    upSql = "Update JB05042 Set"
                    upSql &= " JB0911 =" & myReader("CNT")
                    upSql &= ",JB0912 =" & myReader("J0041")
                    upSql &= ",JB0913 =" & myReader("J0045")
                    ' Same derived difference as in JB54集3: J0041 sum minus J0045 sum.
                    upSql &= ",JB0914 =" & (myReader("J0041") - myReader("J0045"))

                    upSql &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    upSql &= "   And TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    upSql &= ";"

                    db.ExecuteSql(upSql)
                End While
            End If

            rtn = True
        Catch ex As Exception
            Throw New Exception("JB54集7 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try
        Return rtn
    End Function

#End Region

#Region "附表５－５ 処理"
    ''' <summary>附表５－５ 出力用データを初期化し、ヘッダを作成する</summary>
    Public Function JB55集0() As Boolean
        ' Clears the current year's and prefecture's rows in both 5-5 tables, empties JISY07WK,
        ' then inserts the single header row into JB05052 keyed by gchkkey.
        Dim rtn As Boolean = False
        Dim Sql As String

        ' Same layout as the JB54集3 key, but it ends with gdiv as two digits instead of a division
        ' code, so gdiv 4 ends the key in "04".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        Try
            '対象となる都道府県データが既存の場合、削除する
            Sql = "Delete From JB05051 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            Sql &= "Delete From JB05052 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            ' This delete has no filter, so work rows of every year and prefecture are removed,
            ' not only the current ones.
            Sql &= "Delete From JISY07WK;"

            ' The three deletes run as one batch before the insert, so rerunning for the same year
            ' and prefecture leaves one header row rather than duplicates.
            db.ExecuteSql(Sql)
            '------------------------------------------------------------------------------
            'ヘッダは１データ
            '------------------------------------------------------------------------------

            Sql = "Insert Into JB05052 ("
            Sql &= " NENDO"
            Sql &= ",TCD"
            Sql &= ",HCD"
            Sql &= ",DIV"
            Sql &= ",CHKKEY"
            Sql &= ")"
            Sql &= " Values("
            Sql &= " '" & gﾈﾝﾄﾞ & "'"               'NENDO
            ' Plain ToString gives unpadded digits here; the zero-padded forms appear only inside
            ' CHKKEY.
            Sql &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString          'TCD
            Sql &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString          'HCD
            Sql &= "," & gdiv.ToString          'DIV
            Sql &= ",'" & gchkkey & "'"         'CHKKEY
            Sql &= ");"

            db.ExecuteSql(Sql)
            rtn = True
        Catch ex As Exception
            Throw New Exception("JB55集0 " & ex.Message, ex)
        End Try
        Return rtn
    End Function

#End Region

End Class
