' Two update steps on JISY07012 act on the DIV 09 rows of the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
' J060113更32 resets the seven slot groups (column suffixes 01 to 07) to blank text and zero
' numbers. J060113更33 fills one slot for each matching JISY07WK row, taking the suffix from that
' row's DIV and deriving amounts from its figures. Both methods pick rows with the same insurer
' filter driven by gikbn1, read them through an OdbcDataReader from db.ExecuteSql2, and send one
' UPDATE per row through db.ExecuteSql, keyed by PKSEQ. When the two run in that order, slots with
' no work-table row end up blank or zero instead of keeping earlier values.
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Web.HttpContext

Partial Public Class ClsKousin

#Region "J060113更32"
    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    '''  J060113
    '''  新旧更新32
    ''' </summary>
    ''' ------------------------------------------------------------------------------------
    Public Function J060113更32(gikbn1 As Integer) As Boolean

        ' Clears every slot column of the selected rows. The result is True once the loop
        ' completes; any failure is rethrown, so a caller never receives False.
        Dim jiRd1 As OdbcDataReader = Nothing
        ' A Boolean initialised to Nothing is False; it becomes True only after every row has been
        ' processed.
        Dim rtn As Boolean = Nothing


        Dim strSql As String = ""

        strSql = "select "
        strSql = strSql + " tb1.PKSEQ as tb1_PKSEQ"
        strSql = strSql + ",tb1.NENDO as tb1_NENDO"
        strSql = strSql + ",tb1.TUKI as tb1_TUKI"
        strSql = strSql + ",tb1.TCD as tb1_TCD"
        strSql = strSql + ",tb1.HCD as tb1_HCD"
        strSql = strSql + ",tb1.DIV as tb1_DIV"
        strSql = strSql + ",tb1.CHKKEY as tb1_CHKKEY"
        strSql = strSql + ",tb1.J300101 as tb1_J300101"
        strSql = strSql + ",tb1.J300102 as tb1_J300102"
        strSql = strSql + ",tb1.J300103 as tb1_J300103"
        strSql = strSql + ",tb1.J300104 as tb1_J300104"
        strSql = strSql + ",tb1.J300105 as tb1_J300105"
        strSql = strSql + ",tb1.J300106 as tb1_J300106"
        strSql = strSql + ",tb1.J300107 as tb1_J300107"
        strSql = strSql + ",tb1.J300201 as tb1_J300201"
        strSql = strSql + ",tb1.J300202 as tb1_J300202"
        strSql = strSql + ",tb1.J300203 as tb1_J300203"
        strSql = strSql + ",tb1.J300204 as tb1_J300204"
        strSql = strSql + ",tb1.J300205 as tb1_J300205"
        strSql = strSql + ",tb1.J300206 as tb1_J300206"
        strSql = strSql + ",tb1.J300207 as tb1_J300207"
        strSql = strSql + ",tb1.J300301 as tb1_J300301"
        strSql = strSql + ",tb1.J300302 as tb1_J300302"
        strSql = strSql + ",tb1.J300303 as tb1_J300303"
        strSql = strSql + ",tb1.J300304 as tb1_J300304"
        strSql = strSql + ",tb1.J300305 as tb1_J300305"
        strSql = strSql + ",tb1.J300306 as tb1_J300306"
        strSql = strSql + ",tb1.J300307 as tb1_J300307"
        strSql = strSql + ",tb1.J300401 as tb1_J300401"
        strSql = strSql + ",tb1.J300402 as tb1_J300402"
        strSql = strSql + ",tb1.J300403 as tb1_J300403"
        strSql = strSql + ",tb1.J300404 as tb1_J300404"
        strSql = strSql + ",tb1.J300405 as tb1_J300405"
        strSql = strSql + ",tb1.J300406 as tb1_J300406"
        strSql = strSql + ",tb1.J300407 as tb1_J300407"
        strSql = strSql + ",tb1.J304001 as tb1_J304001"
        strSql = strSql + ",tb1.J304002 as tb1_J304002"
        strSql = strSql + ",tb1.J304003 as tb1_J304003"
        strSql = strSql + ",tb1.J304004 as tb1_J304004"
        strSql = strSql + ",tb1.J304005 as tb1_J304005"
        strSql = strSql + ",tb1.J304006 as tb1_J304006"
        strSql = strSql + ",tb1.J304007 as tb1_J304007"
        strSql = strSql + ",tb1.J304101 as tb1_J304101"
        strSql = strSql + ",tb1.J304102 as tb1_J304102"
        strSql = strSql + ",tb1.J304103 as tb1_J304103"
        strSql = strSql + ",tb1.J304104 as tb1_J304104"
        strSql = strSql + ",tb1.J304105 as tb1_J304105"
        strSql = strSql + ",tb1.J304106 as tb1_J304106"
        strSql = strSql + ",tb1.J304107 as tb1_J304107"
        strSql = strSql + ",tb1.J304401 as tb1_J304401"
        strSql = strSql + ",tb1.J304402 as tb1_J304402"
        strSql = strSql + ",tb1.J304403 as tb1_J304403"
        strSql = strSql + ",tb1.J304404 as tb1_J304404"
        strSql = strSql + ",tb1.J304405 as tb1_J304405"
        strSql = strSql + ",tb1.J304406 as tb1_J304406"
        strSql = strSql + ",tb1.J304407 as tb1_J304407"
        strSql = strSql + ",tb1.J304501 as tb1_J304501"
        strSql = strSql + ",tb1.J304502 as tb1_J304502"
        strSql = strSql + ",tb1.J304503 as tb1_J304503"
        strSql = strSql + ",tb1.J304504 as tb1_J304504"
        strSql = strSql + ",tb1.J304505 as tb1_J304505"
        strSql = strSql + ",tb1.J304506 as tb1_J304506"
        strSql = strSql + ",tb1.J304507 as tb1_J304507"
        strSql = strSql + ",tb1.J334101 as tb1_J334101"
        strSql = strSql + ",tb1.J334102 as tb1_J334102"
        strSql = strSql + ",tb1.J334103 as tb1_J334103"
        strSql = strSql + ",tb1.J334104 as tb1_J334104"
        strSql = strSql + ",tb1.J334105 as tb1_J334105"
        strSql = strSql + ",tb1.J334106 as tb1_J334106"
        strSql = strSql + ",tb1.J334107 as tb1_J334107"
        strSql = strSql + ",tb1.J334501 as tb1_J334501"
        strSql = strSql + ",tb1.J334502 as tb1_J334502"
        strSql = strSql + ",tb1.J334503 as tb1_J334503"
        strSql = strSql + ",tb1.J334504 as tb1_J334504"
        strSql = strSql + ",tb1.J334505 as tb1_J334505"
        strSql = strSql + ",tb1.J334506 as tb1_J334506"
        strSql = strSql + ",tb1.J334507 as tb1_J334507"
        strSql = strSql + ",tb1.J364101 as tb1_J364101"
        strSql = strSql + ",tb1.J364102 as tb1_J364102"
        strSql = strSql + ",tb1.J364103 as tb1_J364103"
        strSql = strSql + ",tb1.J364104 as tb1_J364104"
        strSql = strSql + ",tb1.J364105 as tb1_J364105"
        strSql = strSql + ",tb1.J364106 as tb1_J364106"
        strSql = strSql + ",tb1.J364107 as tb1_J364107"
        strSql = strSql + ",tb1.J364501 as tb1_J364501"
        strSql = strSql + ",tb1.J364502 as tb1_J364502"
        strSql = strSql + ",tb1.J364503 as tb1_J364503"
        strSql = strSql + ",tb1.J364504 as tb1_J364504"
        strSql = strSql + ",tb1.J364505 as tb1_J364505"
        strSql = strSql + ",tb1.J364506 as tb1_J364506"
        strSql = strSql + ",tb1.J364507 as tb1_J364507"
        strSql = strSql + " from JISY07012 as tb1"
        ' gikbn1 is pasted into the SQL as a literal, so the database evaluates 0 = 0 or 1 = 1 to
        ' choose a branch. Example: gikbn1 0 yields (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and 0 = 0) or (... and 0 =
        ' 1), matching only that one insurer. gikbn1 1 matches each HCD whose 保険者マスタ row has SEL
        ' 1. Any other value matches nothing, and the method returns True without updating. NENDO
        ' is quoted as text; TCD and HCD are numeric.
        strSql = strSql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
             & "  and  tb1.TCD =  " & (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) _
             & "  and  ((tb1.HCD =  " & (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) _
             & "  and   " & (gikbn1.ToString) _
             & " = 0)" _
             & " or ( (select SEL from 保険者マスタ where " _
             & " TCD = tb1.TCD " _
             & " and  HCD = tb1.HCD) " _
             & " = 1 " _
             & " and   " & (gikbn1.ToString) _
             & "= 1))" _
             & "  and  tb1.DIV = 09 "

        Try
            'データセット
            Dim ret
            Dim cnt As Integer = 0
            ' ret has no declared type, so the value from ExecuteSql2 is cast to OdbcDataReader
            ' when assigned below. A value of another type raises InvalidCastException, which the
            ' Catch rewraps.
            ret = db.ExecuteSql2(strSql)

            jiRd1 = ret


            ' With no matching rows nothing is updated, and the method still returns True.
            If jiRd1.HasRows = True Then
                Dim i As Integer = 0

                Dim strUpd1 As String = ""
                Dim inskbn3 As String = ""
                Dim inskbn6 As String = ""

                ' Each pass reads one row and builds and runs its UPDATE before the next Read.
                While jiRd1.Read()
                    ' The statement is rebuilt from scratch for each row. NENDO, TCD, HCD, DIV and
                    ' CHKKEY are written back with the values just read, so the key columns keep
                    ' their contents while the slot columns are reset.
                    strUpd1 = "UPDATE JISY07012 SET "
                    strUpd1 += " NENDO =  '" & jiRd1("tb1_NENDO") & "'"
                    strUpd1 += ",TCD =  " & jiRd1("tb1_TCD")
                    strUpd1 += ",HCD =  " & jiRd1("tb1_HCD")
                    strUpd1 += ",DIV =  " & jiRd1("tb1_DIV")
                    strUpd1 += ",CHKKEY =  '" & jiRd1("tb1_CHKKEY") & "'"

                    ' Text slot groups J3001 to J3004 and J3040, each with suffixes 01 to 07,
                    ' become empty strings; these are the text columns J060113更33 writes.
                    strUpd1 += ",J300101 =  ''"
                    strUpd1 += ",J300102 =  ''"
                    strUpd1 += ",J300103 =  ''"
                    strUpd1 += ",J300104 =  ''"
                    strUpd1 += ",J300105 =  ''"
                    strUpd1 += ",J300106 =  ''"
                    strUpd1 += ",J300107 =  ''"

                    strUpd1 += ",J300201 =  ''"
                    strUpd1 += ",J300202 =  ''"
                    strUpd1 += ",J300203 =  ''"
                    strUpd1 += ",J300204 =  ''"
                    strUpd1 += ",J300205 =  ''"
                    strUpd1 += ",J300206 =  ''"
                    strUpd1 += ",J300207 =  ''"

                    strUpd1 += ",J300301 =  ''"
                    strUpd1 += ",J300302 =  ''"
                    strUpd1 += ",J300303 =  ''"
                    strUpd1 += ",J300304 =  ''"
                    strUpd1 += ",J300305 =  ''"
                    strUpd1 += ",J300306 =  ''"
                    strUpd1 += ",J300307 =  ''"

                    strUpd1 += ",J300401 =  ''"
                    strUpd1 += ",J300402 =  ''"
                    strUpd1 += ",J300403 =  ''"
                    strUpd1 += ",J300404 =  ''"
                    strUpd1 += ",J300405 =  ''"
                    strUpd1 += ",J300406 =  ''"
                    strUpd1 += ",J300407 =  ''"

                    strUpd1 += ",J304001 =  ''"
                    strUpd1 += ",J304002 =  ''"
                    strUpd1 += ",J304003 =  ''"
                    strUpd1 += ",J304004 =  ''"
                    strUpd1 += ",J304005 =  ''"
                    strUpd1 += ",J304006 =  ''"
                    strUpd1 += ",J304007 =  ''"

                    ' Numeric groups J3041, J3044, J3045, J3341, J3345, J3641 and J3645, suffixes
                    ' 01 to 07, are set to 0. Together with the text groups above, this covers
                    ' every column J060113更33 can write for DIV 1 to 7.
                    strUpd1 += ",J304101 =  " & 0
                    strUpd1 += ",J304102 =  " & 0
                    strUpd1 += ",J304103 =  " & 0
                    strUpd1 += ",J304104 =  " & 0
                    strUpd1 += ",J304105 =  " & 0
                    strUpd1 += ",J304106 =  " & 0
                    strUpd1 += ",J304107 =  " & 0

                    strUpd1 += ",J304401 =  " & 0
                    strUpd1 += ",J304402 =  " & 0
                    strUpd1 += ",J304403 =  " & 0
                    strUpd1 += ",J304404 =  " & 0
                    strUpd1 += ",J304405 =  " & 0
                    strUpd1 += ",J304406 =  " & 0
                    strUpd1 += ",J304407 =  " & 0

                    strUpd1 += ",J304501 =  " & 0
                    strUpd1 += ",J304502 =  " & 0
                    strUpd1 += ",J304503 =  " & 0
                    strUpd1 += ",J304504 =  " & 0
                    strUpd1 += ",J304505 =  " & 0
                    strUpd1 += ",J304506 =  " & 0
                    strUpd1 += ",J304507 =  " & 0

                    strUpd1 += ",J334101 =  " & 0
                    strUpd1 += ",J334102 =  " & 0
                    strUpd1 += ",J334103 =  " & 0
                    strUpd1 += ",J334104 =  " & 0
                    strUpd1 += ",J334105 =  " & 0
                    strUpd1 += ",J334106 =  " & 0
                    strUpd1 += ",J334107 =  " & 0

                    strUpd1 += ",J334501 =  " & 0
                    strUpd1 += ",J334502 =  " & 0
                    strUpd1 += ",J334503 =  " & 0
                    strUpd1 += ",J334504 =  " & 0
                    strUpd1 += ",J334505 =  " & 0
                    strUpd1 += ",J334506 =  " & 0
                    strUpd1 += ",J334507 =  " & 0

                    strUpd1 += ",J364101 =  " & 0
                    strUpd1 += ",J364102 =  " & 0
                    strUpd1 += ",J364103 =  " & 0
                    strUpd1 += ",J364104 =  " & 0
                    strUpd1 += ",J364105 =  " & 0
                    strUpd1 += ",J364106 =  " & 0
                    strUpd1 += ",J364107 =  " & 0

                    strUpd1 += ",J364501 =  " & 0
                    strUpd1 += ",J364502 =  " & 0
                    strUpd1 += ",J364503 =  " & 0
                    strUpd1 += ",J364504 =  " & 0
                    strUpd1 += ",J364505 =  " & 0
                    strUpd1 += ",J364506 =  " & 0
                    strUpd1 += ",J364507 =  " & 0
                    ' The row is chosen by PKSEQ alone, using the value read from the same result
                    ' row.
                    strUpd1 += " where PKSEQ = " & jiRd1("tb1_PKSEQ") & ";"
                    ' Each row goes out as its own statement while the reader is still open. This
                    ' method does nothing to undo rows already cleared if a later statement fails.
                    db.ExecuteSql(strUpd1)


                End While
            End If
            ' Exit Try passes through Finally, which disposes the reader, before Return runs.
            rtn = True
            Exit Try
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so the caller can tell which step failed.
            Throw New Exception("J060113更32 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure; the Nothing check covers a failure before the
            ' reader was assigned.
            If jiRd1 IsNot Nothing Then jiRd1.Dispose()
        End Try
        Return rtn
    End Function
#End Region

#Region "J060113更33"
    ''' ------------------------------------------------------------------------------------
    ''' <summary>
    '''  J060113
    '''  新旧更新33
    ''' </summary>
    ''' ------------------------------------------------------------------------------------
    Public Function J060113更33(gikbn1 As Integer) As Boolean

        ' Writes one slot per joined JISY07WK row into JISY07012. The result is True after the
        ' loop completes; failures are rethrown, so False is never returned.
        Dim jiRd1 As OdbcDataReader = Nothing
        Dim rtn As Boolean = Nothing


        Dim strSql As String = ""

        strSql = "select "
        strSql = strSql + " tb1.PKSEQ as tb1_PKSEQ"
        strSql = strSql + ",tb1.NENDO as tb1_NENDO"
        strSql = strSql + ",tb1.TUKI as tb1_TUKI"
        strSql = strSql + ",tb1.TCD as tb1_TCD"
        strSql = strSql + ",tb1.HCD as tb1_HCD"
        strSql = strSql + ",tb1.DIV as tb1_DIV"
        strSql = strSql + ",tb1.CHKKEY as tb1_CHKKEY"
        strSql = strSql + ",tb1.J300101 as tb1_J300101"
        strSql = strSql + ",tb1.J300102 as tb1_J300102"
        strSql = strSql + ",tb1.J300103 as tb1_J300103"
        strSql = strSql + ",tb1.J300104 as tb1_J300104"
        strSql = strSql + ",tb1.J300105 as tb1_J300105"
        strSql = strSql + ",tb1.J300106 as tb1_J300106"
        strSql = strSql + ",tb1.J300107 as tb1_J300107"
        strSql = strSql + ",tb1.J300201 as tb1_J300201"
        strSql = strSql + ",tb1.J300202 as tb1_J300202"
        strSql = strSql + ",tb1.J300203 as tb1_J300203"
        strSql = strSql + ",tb1.J300204 as tb1_J300204"
        strSql = strSql + ",tb1.J300205 as tb1_J300205"
        strSql = strSql + ",tb1.J300206 as tb1_J300206"
        strSql = strSql + ",tb1.J300207 as tb1_J300207"
        strSql = strSql + ",tb1.J300301 as tb1_J300301"
        strSql = strSql + ",tb1.J300302 as tb1_J300302"
        strSql = strSql + ",tb1.J300303 as tb1_J300303"
        strSql = strSql + ",tb1.J300304 as tb1_J300304"
        strSql = strSql + ",tb1.J300305 as tb1_J300305"
        strSql = strSql + ",tb1.J300306 as tb1_J300306"
        strSql = strSql + ",tb1.J300307 as tb1_J300307"
        strSql = strSql + ",tb1.J300401 as tb1_J300401"
        strSql = strSql + ",tb1.J300402 as tb1_J300402"
        strSql = strSql + ",tb1.J300403 as tb1_J300403"
        strSql = strSql + ",tb1.J300404 as tb1_J300404"
        strSql = strSql + ",tb1.J300405 as tb1_J300405"
        strSql = strSql + ",tb1.J300406 as tb1_J300406"
        strSql = strSql + ",tb1.J300407 as tb1_J300407"
        strSql = strSql + ",tb1.J304001 as tb1_J304001"
        strSql = strSql + ",tb1.J304002 as tb1_J304002"
        strSql = strSql + ",tb1.J304003 as tb1_J304003"
        strSql = strSql + ",tb1.J304004 as tb1_J304004"
        strSql = strSql + ",tb1.J304005 as tb1_J304005"
        strSql = strSql + ",tb1.J304006 as tb1_J304006"
        strSql = strSql + ",tb1.J304007 as tb1_J304007"
        strSql = strSql + ",tb1.J304101 as tb1_J304101"
        strSql = strSql + ",tb1.J304102 as tb1_J304102"
        strSql = strSql + ",tb1.J304103 as tb1_J304103"
        strSql = strSql + ",tb1.J304104 as tb1_J304104"
        strSql = strSql + ",tb1.J304105 as tb1_J304105"
        strSql = strSql + ",tb1.J304106 as tb1_J304106"
        strSql = strSql + ",tb1.J304107 as tb1_J304107"
        strSql = strSql + ",tb1.J304401 as tb1_J304401"
        strSql = strSql + ",tb1.J304402 as tb1_J304402"
        strSql = strSql + ",tb1.J304403 as tb1_J304403"
        strSql = strSql + ",tb1.J304404 as tb1_J304404"
        strSql = strSql + ",tb1.J304405 as tb1_J304405"
        strSql = strSql + ",tb1.J304406 as tb1_J304406"
        strSql = strSql + ",tb1.J304407 as tb1_J304407"
        strSql = strSql + ",tb1.J304501 as tb1_J304501"
        strSql = strSql + ",tb1.J304502 as tb1_J304502"
        strSql = strSql + ",tb1.J304503 as tb1_J304503"
        strSql = strSql + ",tb1.J304504 as tb1_J304504"
        strSql = strSql + ",tb1.J304505 as tb1_J304505"
        strSql = strSql + ",tb1.J304506 as tb1_J304506"
        strSql = strSql + ",tb1.J304507 as tb1_J304507"
        strSql = strSql + ",tb1.J334101 as tb1_J334101"
        strSql = strSql + ",tb1.J334102 as tb1_J334102"
        strSql = strSql + ",tb1.J334103 as tb1_J334103"
        strSql = strSql + ",tb1.J334104 as tb1_J334104"
        strSql = strSql + ",tb1.J334105 as tb1_J334105"
        strSql = strSql + ",tb1.J334106 as tb1_J334106"
        strSql = strSql + ",tb1.J334107 as tb1_J334107"
        strSql = strSql + ",tb1.J334501 as tb1_J334501"
        strSql = strSql + ",tb1.J334502 as tb1_J334502"
        strSql = strSql + ",tb1.J334503 as tb1_J334503"
        strSql = strSql + ",tb1.J334504 as tb1_J334504"
        strSql = strSql + ",tb1.J334505 as tb1_J334505"
        strSql = strSql + ",tb1.J334506 as tb1_J334506"
        strSql = strSql + ",tb1.J334507 as tb1_J334507"
        strSql = strSql + ",tb1.J364101 as tb1_J364101"
        strSql = strSql + ",tb1.J364102 as tb1_J364102"
        strSql = strSql + ",tb1.J364103 as tb1_J364103"
        strSql = strSql + ",tb1.J364104 as tb1_J364104"
        strSql = strSql + ",tb1.J364105 as tb1_J364105"
        strSql = strSql + ",tb1.J364106 as tb1_J364106"
        strSql = strSql + ",tb1.J364107 as tb1_J364107"
        strSql = strSql + ",tb1.J364501 as tb1_J364501"
        strSql = strSql + ",tb1.J364502 as tb1_J364502"
        strSql = strSql + ",tb1.J364503 as tb1_J364503"
        strSql = strSql + ",tb1.J364504 as tb1_J364504"
        strSql = strSql + ",tb1.J364505 as tb1_J364505"
        strSql = strSql + ",tb1.J364506 as tb1_J364506"
        strSql = strSql + ",tb1.J364507 as tb1_J364507"
        ' From tb2: DIV picks the slot suffix, J0001 to J0004 and J0040 are copied as text, and
        ' J0041, J0044, J0341 and J0641 are the numeric inputs.
        strSql = strSql + ",tb2.DIV as tb2_DIV"
        strSql = strSql + ",tb2.J0001 as tb2_J0001"
        strSql = strSql + ",tb2.J0002 as tb2_J0002"
        strSql = strSql + ",tb2.J0003 as tb2_J0003"
        strSql = strSql + ",tb2.J0004 as tb2_J0004"
        strSql = strSql + ",tb2.J0040 as tb2_J0040"
        strSql = strSql + ",tb2.J0041 as tb2_J0041"
        strSql = strSql + ",tb2.J0044 as tb2_J0044"
        strSql = strSql + ",tb2.J0341 as tb2_J0341"
        strSql = strSql + ",tb2.J0641 as tb2_J0641"
        strSql = strSql + " from JISY07012 as tb1"
        ' The inner join on NENDO, TCD and HCD yields one result row per pairing. A JISY07012 row
        ' with several work rows of different DIV therefore receives several UPDATEs, each filling
        ' a different suffix.
        strSql = strSql + " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Uses the same gikbn1 insurer filter as J060113更32, plus tb2.DIV <= 7, which caps the
        ' suffix at 07. The join conditions repeated here add no further restriction.
        strSql = strSql + "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
             & "  and  tb1.TCD =  " & (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) _
             & "  and  ((tb1.HCD =  " & (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) _
             & "  and   " & (gikbn1.ToString) _
             & " = 0)" _
             & " or ( (select SEL from 保険者マスタ where " _
             & " TCD = tb1.TCD " _
             & " and  HCD = tb1.HCD) " _
             & " = 1 " _
             & " and   " & (gikbn1.ToString) _
             & "= 1))" _
             & " and  tb1.NENDO = tb2.NENDO " _
             & " and  tb1.TCD = tb2.TCD " _
             & " and  tb1.HCD = tb2.HCD " _
             & " and  tb1.DIV = 09 and tb2.DIV <= 7"
        Try
            'データセット
            Dim ret
            Dim cnt As Integer = 0
            ret = db.ExecuteSql2(strSql)

            jiRd1 = ret


            If jiRd1.HasRows = True Then


                Dim strUpd1 As String = ""
                Dim inskbn3 As String = ""
                Dim inskbn6 As String = ""
                ' Working values for one joined row, reassigned at the start of every pass.
                Dim H20510_馬単価 As Decimal
                Dim H20510_馬件数 As Decimal
                Dim H20510_馬金額 As Decimal
                Dim H20510_初難件数 As Decimal
                Dim H20510_再難件数 As Decimal
                While jiRd1.Read()
                    ' The reader cells are converted to Decimal implicitly; a NULL cell throws
                    ' InvalidCastException, which the Catch rewraps with the method name.
                    H20510_馬単価 = jiRd1("tb2_J0041")
                    ' The count goes through cm.Round before use, and this rounded value, not the
                    ' raw J0044, is written to J3044 and used in all three products below.
                    H20510_馬件数 = cm.Round(jiRd1("tb2_J0044"), 4, 0)
                    H20510_初難件数 = jiRd1("tb2_J0341")
                    H20510_再難件数 = jiRd1("tb2_J0641")
                    strUpd1 = "UPDATE JISY07012 SET "
                    strUpd1 += " NENDO =  '" & jiRd1("tb1_NENDO") & "'"
                    strUpd1 += ",TCD =  " & jiRd1("tb1_TCD")
                    strUpd1 += ",HCD =  " & jiRd1("tb1_HCD")
                    strUpd1 += ",DIV =  " & jiRd1("tb1_DIV")
                    strUpd1 += ",CHKKEY =  '" & jiRd1("tb1_CHKKEY") & "'"
                    ' tb2_DIV formatted with d2 gives the two-digit suffix. Example: DIV 3 gives
                    ' "03", so the text goes to J300103, J300203, J300303, J300403 and J304003.
                    Dim inskbn As Integer = jiRd1("tb2_DIV")
                    ' Single quotes inside the text are doubled so each value stays within its SQL
                    ' string literal.
                    strUpd1 += ",J3001" & inskbn.ToString("d2") & "='" & jiRd1("tb2_J0001").ToString().Replace("'", "''") & "'"
                    strUpd1 += ",J3002" & inskbn.ToString("d2") & "='" & jiRd1("tb2_J0002").ToString().Replace("'", "''") & "'"
                    strUpd1 += ",J3003" & inskbn.ToString("d2") & "='" & jiRd1("tb2_J0003").ToString().Replace("'", "''") & "'"
                    strUpd1 += ",J3004" & inskbn.ToString("d2") & "='" & jiRd1("tb2_J0004").ToString().Replace("'", "''") & "'"
                    strUpd1 += ",J3040" & inskbn.ToString("d2") & "='" & jiRd1("tb2_J0040").ToString().Replace("'", "''") & "'"
                    ' Numeric values are appended without quotes, in their default string form.
                    strUpd1 += ",J3041" & inskbn.ToString("d2") & "=" & H20510_馬単価
                    strUpd1 += ",J3044" & inskbn.ToString("d2") & "=" & H20510_馬件数
                    ' The amount is unit price times rounded count, passed through cm.Round with 0
                    ' and 1. Example with DIV 3: J304103 gets the price, J304403 the count, and
                    ' J304503 the rounded product.
                    strUpd1 += ",J3045" & inskbn.ToString("d2") & "=" & cm.Round(H20510_馬単価 * H20510_馬件数, 0, 1)
                    strUpd1 += ",J3341" & inskbn.ToString("d2") & "=" & H20510_初難件数
                    ' The 初難 and 再難 counts are each multiplied by the same rounded 馬件数 (not by the
                    ' unit price), and their products go to the J3345 and J3645 groups.
                    strUpd1 += ",J3345" & inskbn.ToString("d2") & "=" & cm.Round(H20510_初難件数 * H20510_馬件数, 0, 1)
                    strUpd1 += ",J3641" & inskbn.ToString("d2") & "=" & H20510_再難件数
                    strUpd1 += ",J3645" & inskbn.ToString("d2") & "=" & cm.Round(H20510_再難件数 * H20510_馬件数, 0, 1)
                    ' The row is keyed by tb1's PKSEQ. Each statement sets only its own suffix's
                    ' slot columns, so writes to other suffixes for the same PKSEQ remain. Two
                    ' work rows with the same DIV write the same columns, and the one read last
                    ' wins.
                    strUpd1 += " where PKSEQ = " & jiRd1("tb1_PKSEQ") & ";"
                    ' Statements run one per joined row while the reader is open; rows written
                    ' before a failure are not undone here.
                    db.ExecuteSql(strUpd1)


                End While
            End If
            ' Exit Try leaves through Finally, so the reader is disposed before True is returned.
            rtn = True
            Exit Try
        Catch ex As Exception
            ' The method name is prefixed to the message and the cause is kept as InnerException,
            ' matching J060113更32.
            Throw New Exception("J060113更33 " & ex.Message, ex)
        Finally
            ' Runs on both paths; the check covers a failure before the reader was assigned.
            If jiRd1 IsNot Nothing Then jiRd1.Dispose()
        End Try
        Return rtn
    End Function
#End Region
End Class
