' Resets and refills the seven numbered slot columns (suffixes 01 to 07) of JISY07012 rows whose
' DIV is 08. Rows are chosen by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and either the single gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every
' HCD flagged SEL = 1 in 保険者マスタ. J060122更32 blanks the text columns and zeroes the numeric columns
' of all seven slots, while J060122更33 fills one slot per joined JISY07WK row, picking the slot
' from that work row's DIV. Both read candidates through db.ExecuteSql2 and send one UPDATE per
' row through db.ExecuteSql keyed on PKSEQ, so the globals must be set before either runs. A slot
' with no work row keeps its earlier contents unless 更32 has cleared it.
Imports System.Web
Imports System.Data.Odbc
Imports System.Text
Imports System.Math

Partial Public Class ClsKousin
    ''' <summary>
    ''' Clears every slot of each matching DIV 08 row in JISY07012, using gikbn1 to choose between
    ''' the single gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ (0) and all SEL = 1 insurers of gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ (1); returns True
    ''' once the select and every update succeed.
    ''' </summary>
    Public Function J060122更32(ByVal gikbn1 As Integer) As Boolean

        ' Held outside the Try so the Finally block can dispose it even when ExecuteSql2 throws
        ' before assignment.
        Dim R32 As OdbcDataReader = Nothing
        Dim sql As New StringBuilder

        ' Starts False, but any failure is rethrown from the Catch, so the only value that
        ' actually reaches a caller is True.
        J060122更32 = False
        ' *** 2012/09/07 追加(S) ***
        sql.Append("select ")
        ' The aliases carry a tb1_ prefix so the reader fields are looked up as tb1_PKSEQ,
        ' tb1_NENDO and so on below.
        sql.Append(" tb1.PKSEQ as tb1_PKSEQ")
        sql.Append(",tb1.NENDO as tb1_NENDO")
        sql.Append(",tb1.TUKI as tb1_TUKI")
        sql.Append(",tb1.TCD as tb1_TCD")
        sql.Append(",tb1.HCD as tb1_HCD")
        sql.Append(",tb1.DIV as tb1_DIV")
        sql.Append(",tb1.CHKKEY as tb1_CHKKEY")
        sql.Append(",tb1.J300101 as tb1_J300101")
        sql.Append(",tb1.J300102 as tb1_J300102")
        sql.Append(",tb1.J300103 as tb1_J300103")
        sql.Append(",tb1.J300104 as tb1_J300104")
        sql.Append(",tb1.J300105 as tb1_J300105")
        sql.Append(",tb1.J300106 as tb1_J300106")
        sql.Append(",tb1.J300107 as tb1_J300107")
        sql.Append(",tb1.J300201 as tb1_J300201")
        sql.Append(",tb1.J300202 as tb1_J300202")
        sql.Append(",tb1.J300203 as tb1_J300203")
        sql.Append(",tb1.J300204 as tb1_J300204")
        sql.Append(",tb1.J300205 as tb1_J300205")
        sql.Append(",tb1.J300206 as tb1_J300206")
        sql.Append(",tb1.J300207 as tb1_J300207")
        sql.Append(",tb1.J300301 as tb1_J300301")
        sql.Append(",tb1.J300302 as tb1_J300302")
        sql.Append(",tb1.J300303 as tb1_J300303")
        sql.Append(",tb1.J300304 as tb1_J300304")
        sql.Append(",tb1.J300305 as tb1_J300305")
        sql.Append(",tb1.J300306 as tb1_J300306")
        sql.Append(",tb1.J300307 as tb1_J300307")
        sql.Append(",tb1.J300401 as tb1_J300401")
        sql.Append(",tb1.J300402 as tb1_J300402")
        sql.Append(",tb1.J300403 as tb1_J300403")
        sql.Append(",tb1.J300404 as tb1_J300404")
        sql.Append(",tb1.J300405 as tb1_J300405")
        sql.Append(",tb1.J300406 as tb1_J300406")
        sql.Append(",tb1.J300407 as tb1_J300407")
        sql.Append(",tb1.J304001 as tb1_J304001")
        sql.Append(",tb1.J304002 as tb1_J304002")
        sql.Append(",tb1.J304003 as tb1_J304003")
        sql.Append(",tb1.J304004 as tb1_J304004")
        sql.Append(",tb1.J304005 as tb1_J304005")
        sql.Append(",tb1.J304006 as tb1_J304006")
        sql.Append(",tb1.J304007 as tb1_J304007")
        sql.Append(",tb1.J304101 as tb1_J304101")
        sql.Append(",tb1.J304102 as tb1_J304102")
        sql.Append(",tb1.J304103 as tb1_J304103")
        sql.Append(",tb1.J304104 as tb1_J304104")
        sql.Append(",tb1.J304105 as tb1_J304105")
        sql.Append(",tb1.J304106 as tb1_J304106")
        sql.Append(",tb1.J304107 as tb1_J304107")
        sql.Append(",tb1.J304401 as tb1_J304401")
        sql.Append(",tb1.J304402 as tb1_J304402")
        sql.Append(",tb1.J304403 as tb1_J304403")
        sql.Append(",tb1.J304404 as tb1_J304404")
        sql.Append(",tb1.J304405 as tb1_J304405")
        sql.Append(",tb1.J304406 as tb1_J304406")
        sql.Append(",tb1.J304407 as tb1_J304407")
        sql.Append(",tb1.J304501 as tb1_J304501")
        sql.Append(",tb1.J304502 as tb1_J304502")
        sql.Append(",tb1.J304503 as tb1_J304503")
        sql.Append(",tb1.J304504 as tb1_J304504")
        sql.Append(",tb1.J304505 as tb1_J304505")
        sql.Append(",tb1.J304506 as tb1_J304506")
        sql.Append(",tb1.J304507 as tb1_J304507")
        sql.Append(",tb1.J334101 as tb1_J334101")
        sql.Append(",tb1.J334102 as tb1_J334102")
        sql.Append(",tb1.J334103 as tb1_J334103")
        sql.Append(",tb1.J334104 as tb1_J334104")
        sql.Append(",tb1.J334105 as tb1_J334105")
        sql.Append(",tb1.J334106 as tb1_J334106")
        sql.Append(",tb1.J334107 as tb1_J334107")
        sql.Append(",tb1.J334501 as tb1_J334501")
        sql.Append(",tb1.J334502 as tb1_J334502")
        sql.Append(",tb1.J334503 as tb1_J334503")
        sql.Append(",tb1.J334504 as tb1_J334504")
        sql.Append(",tb1.J334505 as tb1_J334505")
        sql.Append(",tb1.J334506 as tb1_J334506")
        sql.Append(",tb1.J334507 as tb1_J334507")
        sql.Append(",tb1.J364101 as tb1_J364101")
        sql.Append(",tb1.J364102 as tb1_J364102")
        sql.Append(",tb1.J364103 as tb1_J364103")
        sql.Append(",tb1.J364104 as tb1_J364104")
        sql.Append(",tb1.J364105 as tb1_J364105")
        sql.Append(",tb1.J364106 as tb1_J364106")
        sql.Append(",tb1.J364107 as tb1_J364107")
        sql.Append(",tb1.J364501 as tb1_J364501")
        sql.Append(",tb1.J364502 as tb1_J364502")
        sql.Append(",tb1.J364503 as tb1_J364503")
        sql.Append(",tb1.J364504 as tb1_J364504")
        sql.Append(",tb1.J364505 as tb1_J364505")
        sql.Append(",tb1.J364506 as tb1_J364506")
        sql.Append(",tb1.J364507 as tb1_J364507")
        sql.Append(" from JISY07012 as tb1")
        ' NENDO is compared as a quoted string, while TCD and HCD below are inserted unquoted as
        ' numbers.
        sql.Append("  where tb1.NENDO = " + " '" & gﾈﾝﾄﾞ & "' ")
        sql.Append(" and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " ")
        ' gikbn1 is spliced in as a literal so exactly one branch can be true: with 0 the text
        ' becomes "(HCD = n and 0 = 0) or (... and 0= 1)", keeping just gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; with 1 only
        ' HCDs whose 保険者マスタ SEL is 1 pass. Any other value makes both branches false, so nothing
        ' is selected and the method still returns True. An HCD missing from 保険者マスタ yields NULL,
        ' which never equals 1.
        sql.Append(" and  (" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or" & " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1)" & ") ")
        ' Only the DIV 08 rows are targeted; these are the rows whose slot columns 更33 later
        ' fills.
        sql.Append(" and  tb1.DIV = 08 ")
        ' *** 2012/09/07 追加(E) ***
        Try

            ' The reader stays open while the per-row UPDATEs below run, so each update is issued
            ' during the read loop.
            R32 = db.ExecuteSql2(sql.ToString)

            ' With no matching rows the loop is skipped and the method reports success without
            ' touching the table.
            If R32.HasRows = True Then
                Dim UPsql As String
                Do While (R32.Read)
                    ' The statement is rebuilt from scratch for each row, so nothing from a
                    ' previous row carries over.
                    UPsql = "UPDATE JISY07012 SET "
                    ' *** 2012/09/07 追加(S) ***
                    UPsql += " NENDO = " + " '" & SqlText(R32("tb1_NENDO")) & "'"
                    ' The key columns are written back with the values just read, leaving them
                    ' unchanged; TCD, HCD and DIV go in unquoted, and the string columns pass
                    ' through SqlText before quoting.
                    UPsql += ",TCD = " + " " & R32("tb1_TCD")
                    UPsql += ",HCD = " + " " & R32("tb1_HCD")
                    UPsql += ",DIV = " + " " & R32("tb1_DIV")
                    UPsql += ",CHKKEY = " + " '" & SqlText(R32("tb1_CHKKEY")) & "'"
                    ' *** 2012/09/07 追加(E) ***
                    UPsql += ",J300101 = " + " ''"
                    ' Text columns of all seven slots (groups 3001 to 3004 and 3040) are set to
                    ' empty strings.
                    UPsql += ",J300102 = " + " ''"
                    UPsql += ",J300103 = " + " ''"
                    UPsql += ",J300104 = " + " ''"
                    UPsql += ",J300105 = " + " ''"
                    UPsql += ",J300106 = " + " ''"
                    UPsql += ",J300107 = " + " ''"
                    UPsql += ",J300201 = " + " ''"
                    UPsql += ",J300202 = " + " ''"
                    UPsql += ",J300203 = " + " ''"
                    UPsql += ",J300204 = " + " ''"
                    UPsql += ",J300205 = " + " ''"
                    UPsql += ",J300206 = " + " ''"
                    UPsql += ",J300207 = " + " ''"
                    UPsql += ",J300301 = " + " ''"
                    UPsql += ",J300302 = " + " ''"
                    UPsql += ",J300303 = " + " ''"
                    UPsql += ",J300304 = " + " ''"
                    UPsql += ",J300305 = " + " ''"
                    UPsql += ",J300306 = " + " ''"
                    UPsql += ",J300307 = " + " ''"
                    UPsql += ",J300401 = " + " ''"
                    UPsql += ",J300402 = " + " ''"
                    UPsql += ",J300403 = " + " ''"
                    UPsql += ",J300404 = " + " ''"
                    UPsql += ",J300405 = " + " ''"
                    UPsql += ",J300406 = " + " ''"
                    UPsql += ",J300407 = " + " ''"
                    UPsql += ",J304001 = " + " ''"
                    UPsql += ",J304002 = " + " ''"
                    UPsql += ",J304003 = " + " ''"
                    UPsql += ",J304004 = " + " ''"
                    UPsql += ",J304005 = " + " ''"
                    UPsql += ",J304006 = " + " ''"
                    UPsql += ",J304007 = " + " ''"
                    ' Numeric columns of all seven slots (groups 3041, 3044, 3045, 3341, 3345,
                    ' 3641, 3645) are set to zero, so a slot that 更33 does not refill reads as
                    ' empty and zero.
                    UPsql += ",J304101 = " & " " & 0
                    UPsql += ",J304102 = " & " " & 0
                    UPsql += ",J304103 = " & " " & 0
                    UPsql += ",J304104 = " & " " & 0
                    UPsql += ",J304105 = " & " " & 0
                    UPsql += ",J304106 = " & " " & 0
                    UPsql += ",J304107 = " & " " & 0
                    UPsql += ",J304401 = " & " " & 0
                    UPsql += ",J304402 = " & " " & 0
                    UPsql += ",J304403 = " & " " & 0
                    UPsql += ",J304404 = " & " " & 0
                    UPsql += ",J304405 = " & " " & 0
                    UPsql += ",J304406 = " & " " & 0
                    UPsql += ",J304407 = " & " " & 0
                    UPsql += ",J304501 = " & " " & 0
                    UPsql += ",J304502 = " & " " & 0
                    UPsql += ",J304503 = " & " " & 0
                    UPsql += ",J304504 = " & " " & 0
                    UPsql += ",J304505 = " & " " & 0
                    UPsql += ",J304506 = " & " " & 0
                    UPsql += ",J304507 = " & " " & 0
                    UPsql += ",J334101 = " & " " & 0
                    UPsql += ",J334102 = " & " " & 0
                    UPsql += ",J334103 = " & " " & 0
                    UPsql += ",J334104 = " & " " & 0
                    UPsql += ",J334105 = " & " " & 0
                    UPsql += ",J334106 = " & " " & 0
                    UPsql += ",J334107 = " & " " & 0
                    UPsql += ",J334501 = " & " " & 0
                    UPsql += ",J334502 = " & " " & 0
                    UPsql += ",J334503 = " & " " & 0
                    UPsql += ",J334504 = " & " " & 0
                    UPsql += ",J334505 = " & " " & 0
                    UPsql += ",J334506 = " & " " & 0
                    UPsql += ",J334507 = " & " " & 0
                    UPsql += ",J364101 = " & " " & 0
                    UPsql += ",J364102 = " & " " & 0
                    UPsql += ",J364103 = " & " " & 0
                    UPsql += ",J364104 = " & " " & 0
                    UPsql += ",J364105 = " & " " & 0
                    UPsql += ",J364106 = " & " " & 0
                    UPsql += ",J364107 = " & " " & 0
                    UPsql += ",J364501 = " & " " & 0
                    UPsql += ",J364502 = " & " " & 0
                    UPsql += ",J364503 = " & " " & 0
                    UPsql += ",J364504 = " & " " & 0
                    UPsql += ",J364505 = " & " " & 0
                    UPsql += ",J364506 = " & " " & 0
                    UPsql += ",J364507 = " & " " & 0
                    ' PKSEQ alone identifies the row, so each UPDATE affects just the row it was
                    ' built from.
                    UPsql += " where PKSEQ = " & R32("tb1_PKSEQ") & ";"

                    db.ExecuteSql(UPsql)
                Loop
            End If
            ' Reached only after every row has been updated without an exception.
            J060122更32 = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so callers can tell which step failed.
            Throw New Exception("J060122更32 " & ex.Message, ex)
        Finally
            ' The reader is null only if ExecuteSql2 threw, so disposal is guarded.
            If R32 IsNot Nothing Then
                R32.Dispose()
            End If
        End Try
Exitpath:
        ' Returns the function's own result variable, which is True on every path that does not
        ' throw.
        Return J060122更32
    End Function
    ''' <summary>
    ''' Copies each JISY07WK row into the slot of its matching DIV 08 JISY07012 row, where the slot
    ''' number comes from the work row's DIV, and stores three products derived from J0044; uses the
    ''' same gikbn1 filter as 更32.
    ''' </summary>
    Public Function J060122更33(ByVal gikbn1 As Integer) As Boolean
        ' *** 2012/09/07 追加(S) ***
        Dim R33 As OdbcDataReader = Nothing
        Dim sql As New StringBuilder

        ' As in 更32, failures are rethrown, so a returned value is always True.
        J060122更33 = False

        sql.Append("select ")
        sql.Append(" tb1.PKSEQ as tb1_PKSEQ")
        sql.Append(",tb1.NENDO as tb1_NENDO")
        sql.Append(",tb1.TUKI as tb1_TUKI")
        sql.Append(",tb1.TCD as tb1_TCD")
        sql.Append(",tb1.HCD as tb1_HCD")
        sql.Append(",tb1.DIV as tb1_DIV")
        sql.Append(",tb1.CHKKEY as tb1_CHKKEY")
        sql.Append(",tb1.J300101 as tb1_J300101")
        sql.Append(",tb1.J300102 as tb1_J300102")
        sql.Append(",tb1.J300103 as tb1_J300103")
        sql.Append(",tb1.J300104 as tb1_J300104")
        sql.Append(",tb1.J300105 as tb1_J300105")
        sql.Append(",tb1.J300106 as tb1_J300106")
        sql.Append(",tb1.J300107 as tb1_J300107")
        sql.Append(",tb1.J300201 as tb1_J300201")
        sql.Append(",tb1.J300202 as tb1_J300202")
        sql.Append(",tb1.J300203 as tb1_J300203")
        sql.Append(",tb1.J300204 as tb1_J300204")
        sql.Append(",tb1.J300205 as tb1_J300205")
        sql.Append(",tb1.J300206 as tb1_J300206")
        sql.Append(",tb1.J300207 as tb1_J300207")
        sql.Append(",tb1.J300301 as tb1_J300301")
        sql.Append(",tb1.J300302 as tb1_J300302")
        sql.Append(",tb1.J300303 as tb1_J300303")
        sql.Append(",tb1.J300304 as tb1_J300304")
        sql.Append(",tb1.J300305 as tb1_J300305")
        sql.Append(",tb1.J300306 as tb1_J300306")
        sql.Append(",tb1.J300307 as tb1_J300307")
        sql.Append(",tb1.J300401 as tb1_J300401")
        sql.Append(",tb1.J300402 as tb1_J300402")
        sql.Append(",tb1.J300403 as tb1_J300403")
        sql.Append(",tb1.J300404 as tb1_J300404")
        sql.Append(",tb1.J300405 as tb1_J300405")
        sql.Append(",tb1.J300406 as tb1_J300406")
        sql.Append(",tb1.J300407 as tb1_J300407")
        sql.Append(",tb1.J304001 as tb1_J304001")
        sql.Append(",tb1.J304002 as tb1_J304002")
        sql.Append(",tb1.J304003 as tb1_J304003")
        sql.Append(",tb1.J304004 as tb1_J304004")
        sql.Append(",tb1.J304005 as tb1_J304005")
        sql.Append(",tb1.J304006 as tb1_J304006")
        sql.Append(",tb1.J304007 as tb1_J304007")
        sql.Append(",tb1.J304101 as tb1_J304101")
        sql.Append(",tb1.J304102 as tb1_J304102")
        sql.Append(",tb1.J304103 as tb1_J304103")
        sql.Append(",tb1.J304104 as tb1_J304104")
        sql.Append(",tb1.J304105 as tb1_J304105")
        sql.Append(",tb1.J304106 as tb1_J304106")
        sql.Append(",tb1.J304107 as tb1_J304107")
        sql.Append(",tb1.J304401 as tb1_J304401")
        sql.Append(",tb1.J304402 as tb1_J304402")
        sql.Append(",tb1.J304403 as tb1_J304403")
        sql.Append(",tb1.J304404 as tb1_J304404")
        sql.Append(",tb1.J304405 as tb1_J304405")
        sql.Append(",tb1.J304406 as tb1_J304406")
        sql.Append(",tb1.J304407 as tb1_J304407")
        sql.Append(",tb1.J304501 as tb1_J304501")
        sql.Append(",tb1.J304502 as tb1_J304502")
        sql.Append(",tb1.J304503 as tb1_J304503")
        sql.Append(",tb1.J304504 as tb1_J304504")
        sql.Append(",tb1.J304505 as tb1_J304505")
        sql.Append(",tb1.J304506 as tb1_J304506")
        sql.Append(",tb1.J304507 as tb1_J304507")
        sql.Append(",tb1.J334101 as tb1_J334101")
        sql.Append(",tb1.J334102 as tb1_J334102")
        sql.Append(",tb1.J334103 as tb1_J334103")
        sql.Append(",tb1.J334104 as tb1_J334104")
        sql.Append(",tb1.J334105 as tb1_J334105")
        sql.Append(",tb1.J334106 as tb1_J334106")
        sql.Append(",tb1.J334107 as tb1_J334107")
        sql.Append(",tb1.J334501 as tb1_J334501")
        sql.Append(",tb1.J334502 as tb1_J334502")
        sql.Append(",tb1.J334503 as tb1_J334503")
        sql.Append(",tb1.J334504 as tb1_J334504")
        sql.Append(",tb1.J334505 as tb1_J334505")
        sql.Append(",tb1.J334506 as tb1_J334506")
        sql.Append(",tb1.J334507 as tb1_J334507")
        sql.Append(",tb1.J364101 as tb1_J364101")
        sql.Append(",tb1.J364102 as tb1_J364102")
        sql.Append(",tb1.J364103 as tb1_J364103")
        sql.Append(",tb1.J364104 as tb1_J364104")
        sql.Append(",tb1.J364105 as tb1_J364105")
        sql.Append(",tb1.J364106 as tb1_J364106")
        sql.Append(",tb1.J364107 as tb1_J364107")
        sql.Append(",tb1.J364501 as tb1_J364501")
        sql.Append(",tb1.J364502 as tb1_J364502")
        sql.Append(",tb1.J364503 as tb1_J364503")
        sql.Append(",tb1.J364504 as tb1_J364504")
        sql.Append(",tb1.J364505 as tb1_J364505")
        sql.Append(",tb1.J364506 as tb1_J364506")
        sql.Append(",tb1.J364507 as tb1_J364507")
        ' Work-table columns get a tb2_ prefix so they do not clash with the tb1 fields of the
        ' same name (for example DIV).
        sql.Append(",tb2.DIV as tb2_DIV")
        sql.Append(",tb2.J0001 as tb2_J0001")
        sql.Append(",tb2.J0002 as tb2_J0002")
        sql.Append(",tb2.J0003 as tb2_J0003")
        sql.Append(",tb2.J0004 as tb2_J0004")
        sql.Append(",tb2.J0040 as tb2_J0040")
        sql.Append(",tb2.J0041 as tb2_J0041")
        sql.Append(",tb2.J0044 as tb2_J0044")
        sql.Append(",tb2.J0341 as tb2_J0341")
        sql.Append(",tb2.J0641 as tb2_J0641")
        sql.Append(" from JISY07012 as tb1")
        ' Each JISY07012 row pairs with every JISY07WK row sharing NENDO, TCD and HCD, so one
        ' target row can be updated several times, once per work row.
        sql.Append(" inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD")
        sql.Append("  where tb1.NENDO = " + " '" & gﾈﾝﾄﾞ & "' ")
        sql.Append(" and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " ")
        ' Same selection as in 更32: gikbn1 = 0 keeps only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps SEL = 1 insurers,
        ' and other values select nothing.
        sql.Append(" and  (" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or" & " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1)" & ")")
        sql.Append(" and  tb1.NENDO = tb2.NENDO ")
        sql.Append(" and  tb1.TCD = tb2.TCD ")
        sql.Append(" and  tb1.HCD = tb2.HCD ")
        ' The target rows must be DIV 08, while the work rows supply the slot number through their
        ' own DIV.
        sql.Append(" and  tb1.DIV = 08")
        ' Limits work rows to DIV values up to 7, matching the seven slot suffixes 01 to 07.
        sql.Append(" and tb2.DIV <= 7")

        Try

            R33 = db.ExecuteSql2(sql.ToString)

            If R33.HasRows = True Then
                Dim UPsql As String
                Do While (R33.Read)

                    ' Values are read into Decimal locals so the products below are computed in
                    ' decimal arithmetic.
                    Dim J0041 As Decimal = R33("tb2_J0041")                         'ADD 2019/10/18
                    ' J0044 is passed through cm.Round with 4 digits before use, and the same
                    ' rounded value is both stored and used as the multiplier in all three
                    ' products.
                    Dim J0044 As Decimal = cm.Round(R33("tb2_J0044"), 4, 0)         'ADD 2019/09/03
                    Dim J0341 As Decimal = R33("tb2_J0341")
                    Dim J0641 As Decimal = R33("tb2_J0641")
                    UPsql = "UPDATE JISY07012 SET "
                    ' *** 2012/09/07 追加(S) ***
                    UPsql += " NENDO = " + " '" & SqlText(R33("tb1_NENDO")) & "'"
                    UPsql += ",TCD = " + " " & R33("tb1_TCD")
                    UPsql += ",HCD = " + " " & R33("tb1_HCD")
                    UPsql += ",DIV = " + " " & R33("tb1_DIV")
                    UPsql += ",CHKKEY = " + " '" & SqlText(R33("tb1_CHKKEY")) & "'"
                    ' *** 2012/09/07 追加(E) ***
                    Dim n As Integer
                    ' The work row's DIV picks the slot: n = 3 gives the suffix "03" through
                    ' ToString("d2"), so J0001 lands in J300103 and the J0041 product in J304503.
                    n = CType(R33("tb2_DIV"), Integer)
                    ' Text values pass through SqlText and are wrapped in quotes; numeric values
                    ' below are concatenated unquoted.
                    UPsql += ",J3001" & n.ToString("d2") & "='" & SqlText(R33("tb2_J0001")) & "'"
                    UPsql += ",J3002" & n.ToString("d2") & "='" & SqlText(R33("tb2_J0002")) & "'"
                    UPsql += ",J3003" & n.ToString("d2") & "='" & SqlText(R33("tb2_J0003")) & "'"
                    UPsql += ",J3004" & n.ToString("d2") & "='" & SqlText(R33("tb2_J0004")) & "'"
                    UPsql += ",J3040" & n.ToString("d2") & "='" & SqlText(R33("tb2_J0040")) & "'"
                    ' When several work rows share a DIV for one target row, each UPDATE
                    ' overwrites the same slot, leaving the values of the last row read.
                    UPsql += ",J3041" & n.ToString("d2") & "=" & J0041
                    UPsql += ",J3044" & n.ToString("d2") & "=" & J0044              'ADD 2019/09/03
                    ' Amount equals J0041 times the rounded J0044, passed to cm.Round with 0
                    ' digits; for example J0041 = 1500 and J0044 = 0.8 give 1200.0 before
                    ' rounding, stored in J3045nn.
                    UPsql += ",J3045" & n.ToString("d2") & "=" & cm.Round(J0041 * J0044, 0, 1)           'ADD 2019/09/03
                    UPsql += ",J3341" & n.ToString("d2") & "=" & J0341
                    ' Same derivation for J0341: J0341 = 250 with J0044 = 0.8 gives 200.0, passed
                    ' to cm.Round with 0 digits, stored in J3345nn.
                    UPsql += ",J3345" & n.ToString("d2") & "=" & cm.Round(J0341 * J0044, 0, 1)           'ADD 2019/09/03
                    UPsql += ",J3641" & n.ToString("d2") & "=" & J0641
                    ' Same derivation for J0641, stored in J3645nn; all three products share the
                    ' one rounded J0044.
                    UPsql += ",J3645" & n.ToString("d2") & "=" & cm.Round(J0641 * J0044, 0, 1)           'ADD 2019/09/03
                    ' PKSEQ comes from the tb1 side, so the update lands on the DIV 08 row, not on
                    ' the work row.
                    UPsql += " where PKSEQ = " & R33("tb1_PKSEQ") & ";"

                    db.ExecuteSql(UPsql)
                Loop
            End If

            ' Reached only once every joined row has been written.
            J060122更33 = True
        Catch ex As Exception
            ' Wrapped the same way as in 更32, prefixing this method's name and keeping the
            ' original as the inner exception.
            Throw New Exception("J060122更33 " & ex.Message, ex)
        Finally
            If R33 IsNot Nothing Then
                R33.Dispose()
            End If
        End Try
        ' *** 2012/09/07 追加(E) ***
Exitpath:
        ' True here means every selected work row has been copied into its slot.
        Return J060122更33
    End Function
End Class
