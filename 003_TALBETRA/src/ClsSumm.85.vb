' Builds per-category and total breakdown rows for the year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ by
' running generated SQL through db to copy, group and sum rows. JB59集0 deletes the year and
' prefecture's rows in JB05091 and JB05092, empties all of JISY07WK and writes a key-only JB05092
' row. It therefore has to run before JB58集1, whose JISY07WK rows it would otherwise wipe. JB58集1
' splits each source row into up to nine work rows, while JB58集3 and JB58集7 write grouped counts
' and sums from JISY07WK2 into JB05081 and JB05082. All four share the globals gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv and gchkkey.
Option Strict Off
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.Math

Partial Public Class ClsSumm

    ''' <summary>
    ''' Copies each qualifying JISY07031 row into JISY07WK as one row per non-zero amount slot,
    ''' returning True once every source row has been processed.
    ''' </summary>
    Public Function JB58集1() As Boolean

        Dim myReader As OdbcDataReader = Nothing
        JB58集1 = False

        Dim strSQL As String
        Dim strInsSQL As String = ""
        Dim strSQL2 As String

        '-----------------------------------------------------------------------------
        '  全体名称ー地方税及び貸付金元利収入内訳－地方税　　　　SELECT
        '-----------------------------------------------------------------------------
        strSQL = "Select"                                                   'ワークファイルへ退避
        strSQL &= " tb1.*"
        strSQL &= " From JISY07031 As tb1"
        strSQL &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' Only report numbers 300 to 887 with DIV 0, 1 or 2 are read.
        strSQL &= "   And tb1.HCD Between 300 And 887"
        strSQL &= "   And (tb1.DIV = 00 Or tb1.DIV = 01 Or tb1.DIV = 02)"
        ' The scalar subquery keeps an HCD only when its 報告マスタ row has J_ADD = 1; when no master
        ' row exists the comparison is NULL and the source row is dropped.
        strSQL &= "   And (Select J_ADD From 報告マスタ Where TCD = tb1.TCD And HCD = tb1.HCD) = 1"
        strSQL &= " Order By tb1.HCD"
        strSQL &= ";"

        Try
            myReader = db.ExecuteSql2(strSQL)

            If myReader.HasRows Then
                While myReader.Read
                    strSQL2 = ""
                    '全体名称ー地方税及び貸付金元利収入内訳－地方税ワークファイルへ退避
                    strInsSQL = "Insert Into JISY07WK (NENDO,TCD,HCD,DIV,J0002,J0040,J0041,J0045)"
                    ' Every insert built from this prefix writes DIV as 0 whatever the source DIV
                    ' was, and the J0040 value appended later is always an empty string.
                    strInsSQL &= " Values('" & myReader("NENDO") & "'," & myReader("TCD") & "," & myReader("HCD") & ",0,"
                    ' Slot n is emitted only when J20410n is non-zero, taking its name from
                    ' J20020n (quotes doubled so a name with an apostrophe stays inside the
                    ' literal) and its second amount from J20450n. For example, a row where only
                    ' J204101 and J204103 are non-zero yields two inserts.
                    If myReader("J204101") <> 0 Then
                        strSQL2 = strSQL2 & strInsSQL & "'" & myReader("J200201").ToString().Replace("'", "''") & "','',"
                        strSQL2 = strSQL2 & myReader("J204101") & "," & myReader("J204501") & ");"
                    End If
                    If myReader("J204102") <> 0 Then
                        strSQL2 = strSQL2 & strInsSQL & "'" & myReader("J200202").ToString().Replace("'", "''") & "','',"
                        strSQL2 = strSQL2 & myReader("J204102") & "," & myReader("J204502") & ");"
                    End If
                    If myReader("J204103") <> 0 Then
                        strSQL2 = strSQL2 & strInsSQL & "'" & myReader("J200203").ToString().Replace("'", "''") & "','',"
                        strSQL2 = strSQL2 & myReader("J204103") & "," & myReader("J204503") & ");"
                    End If
                    If myReader("J204104") <> 0 Then
                        strSQL2 = strSQL2 & strInsSQL & "'" & myReader("J200204").ToString().Replace("'", "''") & "','',"
                        strSQL2 = strSQL2 & myReader("J204104") & "," & myReader("J204504") & ");"
                    End If
                    If myReader("J204105") <> 0 Then
                        strSQL2 = strSQL2 & strInsSQL & "'" & myReader("J200205").ToString().Replace("'", "''") & "','',"
                        strSQL2 = strSQL2 & myReader("J204105") & "," & myReader("J204505") & ");"
                    End If
                    If myReader("J204106") <> 0 Then
                        strSQL2 = strSQL2 & strInsSQL & "'" & myReader("J200206").ToString().Replace("'", "''") & "','',"
                        strSQL2 = strSQL2 & myReader("J204106") & "," & myReader("J204506") & ");"
                    End If
                    If myReader("J204107") <> 0 Then
                        strSQL2 = strSQL2 & strInsSQL & "'" & myReader("J200207").ToString().Replace("'", "''") & "','',"
                        strSQL2 = strSQL2 & myReader("J204107") & "," & myReader("J204507") & ");"
                    End If
                    ' Slots 8 and 9 are considered only for DIV 0 or 2, so a DIV 1 row yields at
                    ' most seven work rows.
                    If myReader("DIV") = 0 Or myReader("DIV") = 2 Then
                        If myReader("J204108") <> 0 Then
                            strSQL2 = strSQL2 & strInsSQL & "'" & myReader("J200208").ToString().Replace("'", "''") & "','',"
                            strSQL2 = strSQL2 & myReader("J204108") & "," & myReader("J204508") & ");"
                        End If
                        If myReader("J204109") <> 0 Then
                            strSQL2 = strSQL2 & strInsSQL & "'" & myReader("J200209").ToString().Replace("'", "''") & "','',"
                            strSQL2 = strSQL2 & myReader("J204109") & "," & myReader("J204509") & ");"
                        End If
                    End If

                    ' All inserts for one source row are sent as a single semicolon-separated
                    ' batch, and a row with every slot at zero sends nothing.
                    If strSQL2 <> "" Then
                        db.ExecuteSql(strSQL2)
                    End If

                End While
            End If

            JB58集1 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception kept as the
            ' inner one, so a failure never returns False.
            Throw New Exception("JB58集1 " & ex.Message, ex)
        Finally
            ' Disposing in Finally releases the reader whether the loop finished or threw.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

    End Function
    ''' <summary>
    ''' Writes one JB05081 row per J0002 category found in JISY07WK2 for the year and prefecture,
    ''' carrying its row count, both amount sums and their difference.
    ''' </summary>
    Public Function JB58集3() As Boolean

        Dim myReader As OdbcDataReader = Nothing
        JB58集3 = False

        Dim strSQL As String
        Dim strInsSQL As String

        '-----------------------------------------------------------------------------
        '  全体名称ー地方税及び貸付金元利収入内訳－貸付金元利収入
        '-----------------------------------------------------------------------------
        strSQL = "Select"
        strSQL &= " Count(*) As CNT"
        strSQL &= ",tb1.J0002"
        strSQL &= ",Sum(tb1.J0041) As J0041"
        strSQL &= ",Sum(tb1.J0045) As J0045"
        strSQL &= " From JISY07WK2 As tb1"
        strSQL &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' Grouping by J0002 gives one result row per category name, ordered by that name.
        strSQL &= " Group By tb1.J0002"
        strSQL &= " Order By tb1.J0002"
        strSQL &= ";"
        Try
            myReader = db.ExecuteSql2(strSQL)
            If myReader.HasRows Then
                While myReader.Read
                    ' The key is the four-digit year, six zeros, a two-digit prefecture and a
                    ' three-digit insurer number followed by the category. For example, prefecture
                    ' 5 and insurer 12 give "…00000005012" plus J0002. Because it is stored in the
                    ' shared gchkkey, the last group's key is what remains after the loop.
                    gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + "000000" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + myReader("J0002")
                    strInsSQL = "Insert Into JB05081 ("             '全体名称ー地方税及び貸付金元利収入内訳－貸付金元利収入
                    strInsSQL &= " NENDO"
                    strInsSQL &= ",TCD"
                    strInsSQL &= ",HCD"
                    strInsSQL &= ",DIV"
                    strInsSQL &= ",CHKKEY" ' *20140516　追
                    strInsSQL &= ",JB0002"
                    strInsSQL &= ",JB0010"
                    strInsSQL &= ",JB0011"
                    strInsSQL &= ",JB0012"
                    strInsSQL &= ",JB0013"
                    strInsSQL &= ",JB0014"
                    strInsSQL &= ")"
                    strInsSQL &= " Values("
                    strInsSQL &= " '" & gﾈﾝﾄﾞ & "'"
                    strInsSQL &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    strInsSQL &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    strInsSQL &= "," & gdiv
                    strInsSQL &= ",'" & gchkkey.Replace("'", "''") & "'" '*20140516
                    strInsSQL &= ",'" & myReader("J0002").ToString().Replace("'", "''") & "'"
                    ' The display name is looked up in 附表大区分 for this year with 区分 = 2 and 大CD
                    ' equal to the category, falling back to the last argument when Refer finds
                    ' nothing.
                    strInsSQL &= ",'" & Refer("附表大区分", "大名称", "NENDO ='" & gﾈﾝﾄﾞ & "' And 区分 = 2 And 大CD ='" & myReader("J0002").ToString().Replace("'", "''") & "'", "").Replace("'", "''") & "'"
                    strInsSQL &= "," & myReader("CNT")
                    strInsSQL &= "," & myReader("J0041")

                    strInsSQL &= "," & myReader("J0045")
                    ' Arithmetic binds tighter than &, so the subtraction runs before
                    ' concatenation. Sums of 500 and 200 append ",300".
                    strInsSQL &= "," & myReader("J0041") - myReader("J0045")
                    strInsSQL &= ");"
                    ' Each category is inserted on its own, and an exception part-way leaves
                    ' earlier inserts in place.
                    db.ExecuteSql(strInsSQL)
                End While
            End If
            JB58集3 = True

        Catch ex As Exception
            Throw New Exception("JB58集3 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Writes the overall count, both sums and their difference into the existing JB05082 row for
    ''' the year and prefecture.
    ''' </summary>
    Public Function JB58集7() As Boolean

        Dim myReader As OdbcDataReader = Nothing
        JB58集7 = False

        Dim strSQL As String
        Dim strUpdSQL As String

        '-----------------------------------------------------------------------------
        '  全体名称ー地方税及び貸付金元利収入内訳－計
        '-----------------------------------------------------------------------------
        strSQL = "Select"
        strSQL &= " Count(*) As CNT"
        strSQL &= ",tb1.TCD"
        strSQL &= ",Sum(tb1.J0041) As J0041"
        strSQL &= ",Sum(tb1.J0045) As J0045"
        strSQL &= " From JISY07WK2 As tb1"
        strSQL &= " Where tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL &= "   And tb1.TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' TCD is fixed by the Where clause, so grouping by it yields at most one row, and none
        ' when JISY07WK2 holds nothing for the year and prefecture.
        strSQL &= " Group By tb1.TCD"
        strSQL &= ";"
        Try
            myReader = db.ExecuteSql2(strSQL)
            If myReader.HasRows Then
                While myReader.Read
                    ' An Update changes nothing unless a JB05082 row for this year and prefecture
                    ' already exists.
                    strUpdSQL = "Update JB05082 Set"
                    strUpdSQL &= " JB0911 =" & myReader("CNT")
                    strUpdSQL &= ",JB0912 =" & myReader("J0041")
                    strUpdSQL &= ",JB0913 =" & myReader("J0045")
                    strUpdSQL &= ",JB0914 =" & myReader("J0041") - myReader("J0045")
                    strUpdSQL &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
                    strUpdSQL &= "   And TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    strUpdSQL &= ";"
                    db.ExecuteSql(strUpdSQL)
                End While
            End If
            JB58集7 = True

        Catch ex As Exception
            Throw New Exception("JB58集7 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Resets the prefecture's output and work tables and inserts a JB05092 row holding only the
    ''' key columns. It first sets the shared gchkkey to year, six zeros, prefecture, insurer and
    ''' two-digit gdiv.
    ''' </summary>
    Public Function JB59集0() As Boolean

        Dim blnRet As Boolean = False
        '---------------------------------------------------------------------------
        '連携用データ(都道府県－地方税及び貸付金元利収入内訳(金額))を作成する
        '---------------------------------------------------------------------------

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '-----------------------------------------------------------------------------
        ' 地方税及び貸付金元利収入内訳
        '-----------------------------------------------------------------------------
        Dim strSQL As String

        ' The deletes and the insert are separate ExecuteSql calls, so a failing insert leaves the
        ' deletes already applied.
        Try
            '★☆★　既存レコードの削除　★☆★
            strSQL = "Delete From JB05091 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            strSQL &= "Delete From JB05092 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & ";"
            ' JISY07WK is cleared for every year and prefecture, not just the current ones.
            strSQL &= "Delete From JISY07WK;"
            db.ExecuteSql(strSQL)

            '全体名称ー地方税及び貸付金元利収入内訳（金額）地方税
            strSQL = "Insert Into JB05092 ("             ' 2014.09.29
            ' Only the key columns are written, leaving the other JB05092 columns to their
            ' defaults.
            strSQL &= " NENDO"
            strSQL &= ",TCD"
            strSQL &= ",HCD"
            strSQL &= ",DIV"
            strSQL &= ",CHKKEY"
            strSQL &= ")"
            strSQL &= " Values("
            strSQL &= " '" & gﾈﾝﾄﾞ & "'"                   ' 年度
            strSQL &= "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString              ' 都道府県CD
            strSQL &= "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            strSQL &= "," & gdiv.ToString
            strSQL &= ",'" & gchkkey & "'"              ' CHKKEY
            strSQL &= ");"
            db.ExecuteSql(strSQL)

            ' 成功
            blnRet = True

        Catch ex As Exception
            ' Because the exception is rethrown, the method either returns True or throws.
            Throw New Exception("JB59集0 " & ex.Message, ex)
        End Try

        Return blnRet

    End Function


End Class
