' Fills summary tables for one fiscal year and prefecture, both held in the shared fields gﾈﾝﾄﾞ
' and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, by building SQL text and running it through db. JB57集1 splits up to nine
' staff-count slots of each qualifying JISY07031 row into separate JISY07WK rows. JB57集3 and
' JB57集7 total JISY07WK2 per category and per prefecture into JB05071 and JB05072. JB58集0 clears
' JB05081, JB05082 and all of JISY07WK, then inserts a key-only JB05082 row. Every method returns
' True when it finishes, and otherwise rethrows with its own name prefixed; JB57集3 and JB58集0 both
' overwrite the shared gchkkey.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class ClsSumm

    '２．消防署単位職員数の転記
    Public Function JB57集1() As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim blnExists As Boolean = False
        Dim strSQL As String
        Dim strUpdate As String
        Dim strSQL2 As String = ""

        ' Keeps only rows with HCD from 300 through 887 and DIV 0 whose 報告マスタ entry for the same
        ' TCD and HCD has J_ADD = 1. A pair with no master row drops out, because comparing NULL
        ' with 1 is not true.
        strSQL = "Select"
        strSQL &= " tb1.*"
'-------------------
        strSQL &= " From JISY07031 As tb1"
        strSQL &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        '指定報告書 = 0173なので
        strSQL &= "   And tb1.HCD Between 300 And 887"
        strSQL &= "   And tb1.DIV = 00"
        '第一表にＪ－ＡＤＤが“１”と定義（用途区分を職員数の１～５区分で表示）
'-------------------
        strSQL &= "   And (Select J_ADD From 報告マスタ Where TCD = tb1.TCD And HCD = tb1.HCD) = 1"
        strSQL &= " Order By tb1.HCD"
        strSQL &= ";"

        Try
            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows Then
                Do While dr.Read
                    strUpdate = ""
                    ' Holds the insert prefix shared by every slot of this source row. DIV is
                    ' always written as 0 and J0040 as an empty string, whatever the source row
                    ' holds.
                    strSQL2 = "Insert Into JISY07WK (NENDO,TCD,HCD,DIV,J0002,J0040,J0041,J0045)"
                    strSQL2 &= " Values('" & dr.Item("NENDO") & "',"
                    strSQL2 &= "" & dr.Item("TCD") & ","
                    strSQL2 &= "" & dr.Item("HCD") & ",0,"

                    ' Each of the nine slots n = 01..09 pairs the name J10020n with the counts
                    ' J10410n and J10450n. A slot is written only when J10410n is nonzero, so a
                    ' nonzero J10450n alone never creates a row. For example, if slots 01 and 03
                    ' are set and the rest are zero, two inserts are produced in one batch.
                    If dr.Item("J104101") <> 0 Then
                        strUpdate &= strSQL2 & "'"
                        ' Appending an empty string turns a DBNull name into empty text, and any
                        ' single quotes are then doubled so the SQL literal stays valid.
                        strUpdate &= "" & Replace(dr.Item("J100201") & "", "'", "''") & "',"
                        strUpdate &= "'',"
                        strUpdate &= "" & dr.Item("J104101") & ","
                        strUpdate &= "" & dr.Item("J104501") & ");"
                    End If
                    If dr.Item("J104102") <> 0 Then
                        strUpdate &= strSQL2 & "'"
                        strUpdate &= "" & Replace(dr.Item("J100202") & "", "'", "''") & "',"
                        strUpdate &= "'',"
                        strUpdate &= "" & dr.Item("J104102") & ","
                        strUpdate &= "" & dr.Item("J104502") & ");"
                    End If
                    If dr.Item("J104103") <> 0 Then
                        strUpdate &= strSQL2 & "'"
                        strUpdate &= "" & Replace(dr.Item("J100203") & "", "'", "''") & "',"
                        strUpdate &= "'',"
                        strUpdate &= "" & dr.Item("J104103") & ","
                        strUpdate &= "" & dr.Item("J104503") & ");"
                    End If
                    If dr.Item("J104104") <> 0 Then
                        strUpdate &= strSQL2 & "'"
                        strUpdate &= "" & Replace(dr.Item("J100204") & "", "'", "''") & "',"
                        strUpdate &= "'',"
                        strUpdate &= "" & dr.Item("J104104") & ","
                        strUpdate &= "" & dr.Item("J104504") & ");"
                    End If
                    If dr.Item("J104105") <> 0 Then
                        strUpdate &= strSQL2 & "'"
                        strUpdate &= "" & Replace(dr.Item("J100205") & "", "'", "''") & "',"
                        strUpdate &= "'',"
                        strUpdate &= "" & dr.Item("J104105") & ","
                        strUpdate &= "" & dr.Item("J104505") & ");"
                    End If
                    If dr.Item("J104106") <> 0 Then
                        strUpdate &= strSQL2 & "'"
                        strUpdate &= "" & Replace(dr.Item("J100206") & "", "'", "''") & "',"
                        strUpdate &= "'',"
                        strUpdate &= "" & dr.Item("J104106") & ","
                        strUpdate &= "" & dr.Item("J104506") & ");"
                    End If
                    If dr.Item("J104107") <> 0 Then
                        strUpdate &= strSQL2 & "'"
                        strUpdate &= "" & Replace(dr.Item("J100207") & "", "'", "''") & "',"
                        strUpdate &= "'',"
                        strUpdate &= "" & dr.Item("J104107") & ","
                        strUpdate &= "" & dr.Item("J104507") & ");"
                    End If
                    If dr.Item("J104108") <> 0 Then
                        strUpdate &= strSQL2 & "'"
                        strUpdate &= "" & Replace(dr.Item("J100208") & "", "'", "''") & "',"
                        strUpdate &= "'',"
                        strUpdate &= "" & dr.Item("J104108") & ","
                        strUpdate &= "" & dr.Item("J104508") & ");"
                    End If
                    If dr.Item("J104109") <> 0 Then
                        strUpdate &= strSQL2 & "'"
                        strUpdate &= "" & Replace(dr.Item("J100209") & "", "'", "''") & "',"
                        strUpdate &= "'',"
                        strUpdate &= "" & dr.Item("J104109") & ","
                        strUpdate &= "" & dr.Item("J104509") & ");"
                    End If

                    ' All inserts for one source row are sent as a single batch. A row whose slots
                    ' are all zero sends nothing.
                    If strUpdate <> "" Then
                        db.ExecuteSql(strUpdate)
                    End If
                Loop
            End If

            ' Reached only when no exception occurred. A failure never returns False; it rethrows
            ' and keeps the original exception as the inner one.
            blnExists = True
        Catch ex As Exception
            Throw New Exception("JB57集1 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return blnExists
    End Function

    '４．消防職員数
    Public Function JB57集3() As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim blnExists As Boolean = False
        Dim strSQL As String
        Dim strUpdate As String

        ' Groups this year's and prefecture's JISY07WK2 rows by the category J0002, counting rows
        ' and totalling J0041 and J0045 for each category.
        strSQL = "Select"
        strSQL &= " Count(*) As CNT"
        strSQL &= ",tb1.J0002"
        strSQL &= ",Sum(tb1.J0041) As J0041"
        strSQL &= ",Sum(tb1.J0045) As J0045"
        strSQL &= " From JISY07WK2 As tb1"
        strSQL &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL &= " Group By tb1.J0002"
        strSQL &= " Order By tb1.J0002"
        strSQL &= ";"

        Try
            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows Then
                Do While dr.Read
                    ' The check key joins the four-digit year, six zeros, the prefecture code
                    ' padded to two digits, the insurer code padded to three, and then the
                    ' category. For example, prefecture 7, insurer 5 and category "3" give the
                    ' year followed by "000000070053". The last key built stays in gchkkey after
                    ' the loop.
                    gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + dr.Item("J0002")

                    strUpdate = "Insert Into JB05071 ("
                    strUpdate &= " NENDO"
                    strUpdate &= ",TCD"
                    strUpdate &= ",HCD"
                    strUpdate &= ",DIV"
                    strUpdate &= ",CHKKEY"
                    strUpdate &= ",JB0002"
                    strUpdate &= ",JB0010"
                    strUpdate &= ",JB0011"
                    strUpdate &= ",JB0012"
                    strUpdate &= ",JB0013"
                    strUpdate &= ",JB0014"
                    strUpdate &= ")"
                    strUpdate &= " Values("
                    strUpdate &= " '" & gﾈﾝﾄﾞ & "'"
                    strUpdate &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    strUpdate &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    strUpdate &= "," & gdiv
                    strUpdate &= ",'" & Replace(gchkkey, "'", "''") & "'"
                    strUpdate &= ",'" & Replace(dr.Item("J0002") & "", "'", "''") & "'"
                    ' JB0010 takes 大名称 from the 附表大区分 row for this year with 区分 = 2 and 大CD equal
                    ' to the category. The category is quote-escaped inside the lookup condition,
                    ' and the returned name is quote-escaped again for the insert.
                    strUpdate &= ",'" & Replace(Refer("附表大区分", "大名称", "NENDO ='" & gﾈﾝﾄﾞ & "' And 区分 = 2 And 大CD ='" & Replace(dr.Item("J0002") & "", "'", "''") & "'", "") & "", "'", "''") & "'"
                    strUpdate &= "," & dr.Item("CNT")
                    strUpdate &= "," & dr.Item("J0041")
                    strUpdate &= "," & dr.Item("J0045")
                    ' JB0014 is the first total minus the second; for example, 120 and 95 give 25.
                    ' The row count goes to JB0011 and the two totals to JB0012 and JB0013.
                    strUpdate &= "," & (dr.Item("J0041") - dr.Item("J0045"))
                    strUpdate &= ");"
                    ' Runs one insert per category. Nothing in this method removes earlier JB05071
                    ' rows first.
                    db.ExecuteSql(strUpdate)
                Loop
            End If

            blnExists = True
        Catch ex As Exception
            Throw New Exception("JB57集3 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return blnExists
    End Function

    '６．消防職員,消防団員数
    Public Function JB57集7() As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim blnExists As Boolean = False
        Dim strSQL As String
        Dim strUpdate As String

        ' Because TCD is both filtered and grouped, the result has at most one row, holding the
        ' prefecture-wide count and totals. If there are no matching JISY07WK2 rows, there is no
        ' result row and nothing is updated.
        strSQL = "Select"
        strSQL &= " Count(*) As CNT"
        strSQL &= ",tb1.TCD"
        strSQL &= ",Sum(tb1.J0041) As J0041"
        strSQL &= ",Sum(tb1.J0045) As J0045"
        strSQL &= " From JISY07WK2 As tb1"
        strSQL &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL &= " Group By tb1.TCD"
        strSQL &= ";"

        Try
            dr = db.ExecuteSql2(strSQL)
            If dr.HasRows Then
                Do While dr.Read
                    ' Updates existing JB05072 rows for the year and prefecture instead of
                    ' inserting, so if no such row exists the totals are not stored. The four
                    ' columns take the same count, totals and difference that JB57集3 writes to
                    ' JB0011 through JB0014.
                    strUpdate = "Update JB05072 Set"
                    strUpdate &= " JB0911 =" & dr.Item("CNT")
                    strUpdate &= ",JB0912 =" & dr.Item("J0041")
                    strUpdate &= ",JB0913 =" & dr.Item("J0045")
                    strUpdate &= ",JB0914 =" & (dr.Item("J0041") - dr.Item("J0045"))
                    strUpdate &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    strUpdate &= "   And TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    strUpdate &= ";"
                    db.ExecuteSql(strUpdate)
                Loop
            End If

            blnExists = True
        Catch ex As Exception
            Throw New Exception("JB57集7 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return blnExists
    End Function

    'JB58 規模集計
    Public Function JB58集0() As Boolean
        Dim blnExists As Boolean = False
        Dim strSQL As String
        ' Here the key ends with gdiv padded to two digits instead of a category; for example,
        ' division 1 ends the key with "01".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        Try
            'JB05081削除
            strSQL = "Delete From JB05081 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            'JB05082削除
            strSQL &= "Delete From JB05082 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            'WK削除
            strSQL &= "Delete From JISY07WK;"
            ' The three deletes run as one batch before the insert. JISY07WK is emptied for every
            ' year and prefecture, which also removes any rows JB57集1 wrote there.
            db.ExecuteSql(strSQL)

            ' Recreates a single JB05082 row that carries only the key columns; every other column
            ' gets the table's default.
            strSQL = "Insert Into JB05082 ("
            strSQL &= " NENDO"
            strSQL &= ",TCD"
            strSQL &= ",HCD"
            strSQL &= ",DIV"
            strSQL &= ",CHKKEY"
            strSQL &= ")"
            strSQL &= " Values("
            strSQL &= " '" & gﾈﾝﾄﾞ & "'"
            strSQL &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            strSQL &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            strSQL &= "," & gdiv.ToString
            strSQL &= ",'" & gchkkey & "'"
            strSQL &= ");"

            db.ExecuteSql(strSQL)
            blnExists = True
        Catch ex As Exception
            Throw New Exception("JB58集0 " & ex.Message, ex)
        End Try

        Return blnExists
    End Function

End Class
