' Clears and then refills column groups of table JISY07012 for the DIV 12 rows that match gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and an insurer filter switched by the gikbn1 argument. J060114更32 blanks the text
' columns and zeroes the numeric columns for every suffix 01 through 07. J060114更33 joins the same
' rows to JISY07WK and writes each work row's values into the group whose suffix is that work
' row's DIV. Both read the matching rows through db.ExecuteSql2 and issue one UPDATE per row,
' keyed by PKSEQ, through db.ExecuteSql. When 更32 runs before 更33, suffixes with no work row keep
' the cleared values.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports VB = Microsoft.VisualBasic

Partial Public Class ClsKousin

	''' <summary>
	''' Resets every J30xxxx, J33xxxx and J36xxxx column of the selected rows to an empty string or
	''' zero. It returns True when every UPDATE succeeds, including when no row matches. Any failure
	''' surfaces as an exception, so the caller never receives False.
	''' </summary>
	Public Function J060114更32(ByVal gikbn1 As Integer) As Boolean
		Dim myReader As OdbcDataReader = Nothing
		' Assigning to the function name sets the return value. The only path that changes it to
		' True is full completion of the Try block.
		J060114更32 = False
		
		Dim strSQL As String = ""
		' The column list is read back only for PKSEQ, NENDO, TCD, HCD, DIV and CHKKEY. The J
		' columns are selected but not used in the loop.
		strSQL = "" _
			 & "select " _
			 & " tb1.PKSEQ as tb1_PKSEQ" _
			 & ",tb1.NENDO as tb1_NENDO" _
			 & ",tb1.TUKI as tb1_TUKI" _
			 & ",tb1.TCD as tb1_TCD" _
			 & ",tb1.HCD as tb1_HCD" _
			 & ",tb1.DIV as tb1_DIV" _
			 & ",tb1.CHKKEY as tb1_CHKKEY" _
			 & ",tb1.J300101 as tb1_J300101" _
			 & ",tb1.J300102 as tb1_J300102" _
			 & ",tb1.J300103 as tb1_J300103" _
			 & ",tb1.J300104 as tb1_J300104" _
			 & ",tb1.J300105 as tb1_J300105" _
			 & ",tb1.J300106 as tb1_J300106" _
			 & ",tb1.J300107 as tb1_J300107" _
			 & ",tb1.J300201 as tb1_J300201" _
			 & ",tb1.J300202 as tb1_J300202" _
			 & ",tb1.J300203 as tb1_J300203" _
			 & ",tb1.J300204 as tb1_J300204" _
			 & ",tb1.J300205 as tb1_J300205" _
			 & ",tb1.J300206 as tb1_J300206" _
			 & ",tb1.J300207 as tb1_J300207" _
			 & ",tb1.J300301 as tb1_J300301" _
			 & ",tb1.J300302 as tb1_J300302" _
			 & ",tb1.J300303 as tb1_J300303" _
			 & ",tb1.J300304 as tb1_J300304" _
			 & ",tb1.J300305 as tb1_J300305" _
			 & ",tb1.J300306 as tb1_J300306" _
			 & ",tb1.J300307 as tb1_J300307" _
			 & ",tb1.J300401 as tb1_J300401" _
			 & ",tb1.J300402 as tb1_J300402" _
			 & ",tb1.J300403 as tb1_J300403" _
			 & ",tb1.J300404 as tb1_J300404" _
			 & ",tb1.J300405 as tb1_J300405" _
			 & ",tb1.J300406 as tb1_J300406" _
			 & ",tb1.J300407 as tb1_J300407" _
			 & ",tb1.J304001 as tb1_J304001" _
			 & ",tb1.J304002 as tb1_J304002" _
			 & ",tb1.J304003 as tb1_J304003" _
			 & ",tb1.J304004 as tb1_J304004" _
			 & ",tb1.J304005 as tb1_J304005" _
			 & ",tb1.J304006 as tb1_J304006" _
			 & ",tb1.J304007 as tb1_J304007" _
			 & ",tb1.J304101 as tb1_J304101" _
			 & ",tb1.J304102 as tb1_J304102" _
			 & ",tb1.J304103 as tb1_J304103" _
			 & ",tb1.J304104 as tb1_J304104" _
			 & ",tb1.J304105 as tb1_J304105" _
			 & ",tb1.J304106 as tb1_J304106" _
			 & ",tb1.J304107 as tb1_J304107" _
			 & ",tb1.J304401 as tb1_J304401" _
			 & ",tb1.J304402 as tb1_J304402" _
			 & ",tb1.J304403 as tb1_J304403" _
			 & ",tb1.J304404 as tb1_J304404" _
			 & ",tb1.J304405 as tb1_J304405" _
			 & ",tb1.J304406 as tb1_J304406" _
			 & ",tb1.J304407 as tb1_J304407" _
			 & ",tb1.J304501 as tb1_J304501" _
			 & ",tb1.J304502 as tb1_J304502" _
			 & ",tb1.J304503 as tb1_J304503" _
			 & ",tb1.J304504 as tb1_J304504" _
			 & ",tb1.J304505 as tb1_J304505" _
			 & ",tb1.J304506 as tb1_J304506" _
			 & ",tb1.J304507 as tb1_J304507" _
			 & ",tb1.J334101 as tb1_J334101" _
			 & ",tb1.J334102 as tb1_J334102" _
			 & ",tb1.J334103 as tb1_J334103" _
			 & ",tb1.J334104 as tb1_J334104" _
			 & ",tb1.J334105 as tb1_J334105" _
			 & ",tb1.J334106 as tb1_J334106" _
			 & ",tb1.J334107 as tb1_J334107" _
			 & ",tb1.J334501 as tb1_J334501" _
			 & ",tb1.J334502 as tb1_J334502" _
			 & ",tb1.J334503 as tb1_J334503" _
			 & ",tb1.J334504 as tb1_J334504" _
			 & ",tb1.J334505 as tb1_J334505" _
			 & ",tb1.J334506 as tb1_J334506" _
			 & ",tb1.J334507 as tb1_J334507" _
			 & ",tb1.J364101 as tb1_J364101" _
			 & ",tb1.J364102 as tb1_J364102" _
			 & ",tb1.J364103 as tb1_J364103" _
			 & ",tb1.J364104 as tb1_J364104" _
			 & ",tb1.J364105 as tb1_J364105" _
			 & ",tb1.J364106 as tb1_J364106" _
			 & ",tb1.J364107 as tb1_J364107" _
			 & ",tb1.J364501 as tb1_J364501" _
			 & ",tb1.J364502 as tb1_J364502" _
			 & ",tb1.J364503 as tb1_J364503" _
			 & ",tb1.J364504 as tb1_J364504" _
			 & ",tb1.J364505 as tb1_J364505" _
			 & ",tb1.J364506 as tb1_J364506" _
			 & ",tb1.J364507 as tb1_J364507" _
			 & " from JISY07012 as tb1"
		' gikbn1 is embedded as a literal, so the SQL itself chooses the branch. For gikbn1 = 0,
		' "0 = 0" holds and only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. For gikbn1 = 1, every HCD whose
		' 保険者マスタ row has SEL = 1 matches. Any other value makes both branches false and selects
		' nothing. An HCD with no master row gives a NULL subquery, which never equals 1.
		strSQL = strSQL & "" _
			 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
			 & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
			 & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1  and   " & gikbn1.ToString & "= 1)) " _
			 & " and  tb1.DIV = 12 "
		Try
            myReader = db.ExecuteSql2(strSQL)
            ' With no rows the loop is skipped and the method still returns True.
            If myReader.HasRows Then
                Do Until myReader.Read = False
                    Dim SQLadd As String = ""
                    SQLadd = "UPDATE JISY07012 SET "
                    ' The key columns are written back with their own values, so the row keeps its
                    ' identity. Doubling single quotes keeps text containing an apostrophe a valid
                    ' SQL literal.
                    SQLadd += " NENDO =  '" & Replace(myReader("tb1_NENDO").ToString, "'", "''") & "'"
                    SQLadd += ",TCD =  " & myReader("tb1_TCD")
                    SQLadd += ",HCD =  " & myReader("tb1_HCD")
                    SQLadd += ",DIV =  " & myReader("tb1_DIV")
                    SQLadd += ",CHKKEY =  '" & Replace(myReader("tb1_CHKKEY").ToString, "'", "''") & "'"
                    ' Text groups J3001xx to J3004xx and J3040xx become empty strings for each
                    ' suffix 01 to 07. These are the columns 更33 fills with quoted values.
                    SQLadd += ",J300101 =  ''"
                    SQLadd += ",J300102 =  ''"
                    SQLadd += ",J300103 =  ''"
                    SQLadd += ",J300104 =  ''"
                    SQLadd += ",J300105 =  ''"
                    SQLadd += ",J300106 =  ''"
                    SQLadd += ",J300107 =  ''"
                    SQLadd += ",J300201 =  ''"
                    SQLadd += ",J300202 =  ''"
                    SQLadd += ",J300203 =  ''"
                    SQLadd += ",J300204 =  ''"
                    SQLadd += ",J300205 =  ''"
                    SQLadd += ",J300206 =  ''"
                    SQLadd += ",J300207 =  ''"
                    SQLadd += ",J300301 =  ''"
                    SQLadd += ",J300302 =  ''"
                    SQLadd += ",J300303 =  ''"
                    SQLadd += ",J300304 =  ''"
                    SQLadd += ",J300305 =  ''"
                    SQLadd += ",J300306 =  ''"
                    SQLadd += ",J300307 =  ''"
                    SQLadd += ",J300401 =  ''"
                    SQLadd += ",J300402 =  ''"
                    SQLadd += ",J300403 =  ''"
                    SQLadd += ",J300404 =  ''"
                    SQLadd += ",J300405 =  ''"
                    SQLadd += ",J300406 =  ''"
                    SQLadd += ",J300407 =  ''"
                    SQLadd += ",J304001 =  ''"
                    SQLadd += ",J304002 =  ''"
                    SQLadd += ",J304003 =  ''"
                    SQLadd += ",J304004 =  ''"
                    SQLadd += ",J304005 =  ''"
                    SQLadd += ",J304006 =  ''"
                    SQLadd += ",J304007 =  ''"
                    ' Numeric groups J3041, J3044, J3045, J3341, J3345, J3641 and J3645 become 0
                    ' for each suffix. 更33 refills only the J3041, J3044 and J3045 groups, so the
                    ' J33 and J36 groups stay at 0 after this method.
                    SQLadd += ",J304101 =  " & 0
                    SQLadd += ",J304102 =  " & 0
                    SQLadd += ",J304103 =  " & 0
                    SQLadd += ",J304104 =  " & 0
                    SQLadd += ",J304105 =  " & 0
                    SQLadd += ",J304106 =  " & 0
                    SQLadd += ",J304107 =  " & 0
                    SQLadd += ",J304401 =  " & 0
                    SQLadd += ",J304402 =  " & 0
                    SQLadd += ",J304403 =  " & 0
                    SQLadd += ",J304404 =  " & 0
                    SQLadd += ",J304405 =  " & 0
                    SQLadd += ",J304406 =  " & 0
                    SQLadd += ",J304407 =  " & 0
                    SQLadd += ",J304501 =  " & 0
                    SQLadd += ",J304502 =  " & 0
                    SQLadd += ",J304503 =  " & 0
                    SQLadd += ",J304504 =  " & 0
                    SQLadd += ",J304505 =  " & 0
                    SQLadd += ",J304506 =  " & 0
                    SQLadd += ",J304507 =  " & 0
                    SQLadd += ",J334101 =  " & 0
                    SQLadd += ",J334102 =  " & 0
                    SQLadd += ",J334103 =  " & 0
                    SQLadd += ",J334104 =  " & 0
                    SQLadd += ",J334105 =  " & 0
                    SQLadd += ",J334106 =  " & 0
                    SQLadd += ",J334107 =  " & 0
                    SQLadd += ",J334501 =  " & 0
                    SQLadd += ",J334502 =  " & 0
                    SQLadd += ",J334503 =  " & 0
                    SQLadd += ",J334504 =  " & 0
                    SQLadd += ",J334505 =  " & 0
                    SQLadd += ",J334506 =  " & 0
                    SQLadd += ",J334507 =  " & 0
                    SQLadd += ",J364101 =  " & 0
                    SQLadd += ",J364102 =  " & 0
                    SQLadd += ",J364103 =  " & 0
                    SQLadd += ",J364104 =  " & 0
                    SQLadd += ",J364105 =  " & 0
                    SQLadd += ",J364106 =  " & 0
                    SQLadd += ",J364107 =  " & 0
                    SQLadd += ",J364501 =  " & 0
                    SQLadd += ",J364502 =  " & 0
                    SQLadd += ",J364503 =  " & 0
                    SQLadd += ",J364504 =  " & 0
                    SQLadd += ",J364505 =  " & 0
                    SQLadd += ",J364506 =  " & 0
                    SQLadd += ",J364507 =  " & 0
                    ' Only PKSEQ identifies the row, so each UPDATE touches exactly the row just
                    ' read.
                    SQLadd += " where PKSEQ = " & myReader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(SQLadd)
                Loop
            End If
			J060114更32 = True
		Catch ex As Exception
			' Prefixing the method name and keeping ex as the inner exception tells the caller
			' which step failed without losing the original stack.
			Throw New Exception("J060114更32 " & ex.Message, ex)
		Finally
			' Runs on success and on failure alike, so the reader is released even when an UPDATE
			' throws partway through the loop. Rows already updated before the failure stay
			' updated.
			If myReader IsNot Nothing Then myReader.Dispose()
		End Try
	End Function

	''' <summary>
	''' Copies the work-table figures for each DIV from 1 to 7 into the matching suffix columns of
	''' the DIV 12 rows. Success and failure behave as in J060114更32: True on completion, otherwise
	''' a wrapped exception.
	''' </summary>
	Public Function J060114更33(ByVal gikbn1 As Integer) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        J060114更33 = False

        Dim strSQL As String = ""
        strSQL = "" _
             & "select " _
             & " tb1.PKSEQ as tb1_PKSEQ" _
             & ",tb1.NENDO as tb1_NENDO" _
             & ",tb1.TUKI as tb1_TUKI" _
             & ",tb1.TCD as tb1_TCD" _
             & ",tb1.HCD as tb1_HCD" _
             & ",tb1.DIV as tb1_DIV" _
             & ",tb1.CHKKEY as tb1_CHKKEY" _
             & ",tb1.J300101 as tb1_J300101" _
             & ",tb1.J300102 as tb1_J300102" _
             & ",tb1.J300103 as tb1_J300103" _
             & ",tb1.J300104 as tb1_J300104" _
             & ",tb1.J300105 as tb1_J300105" _
             & ",tb1.J300106 as tb1_J300106" _
             & ",tb1.J300107 as tb1_J300107" _
             & ",tb1.J300201 as tb1_J300201" _
             & ",tb1.J300202 as tb1_J300202" _
             & ",tb1.J300203 as tb1_J300203" _
             & ",tb1.J300204 as tb1_J300204" _
             & ",tb1.J300205 as tb1_J300205" _
             & ",tb1.J300206 as tb1_J300206" _
             & ",tb1.J300207 as tb1_J300207" _
             & ",tb1.J300301 as tb1_J300301" _
             & ",tb1.J300302 as tb1_J300302" _
             & ",tb1.J300303 as tb1_J300303" _
             & ",tb1.J300304 as tb1_J300304" _
             & ",tb1.J300305 as tb1_J300305" _
             & ",tb1.J300306 as tb1_J300306" _
             & ",tb1.J300307 as tb1_J300307" _
             & ",tb1.J300401 as tb1_J300401" _
             & ",tb1.J300402 as tb1_J300402" _
             & ",tb1.J300403 as tb1_J300403" _
             & ",tb1.J300404 as tb1_J300404" _
             & ",tb1.J300405 as tb1_J300405" _
             & ",tb1.J300406 as tb1_J300406" _
             & ",tb1.J300407 as tb1_J300407" _
             & ",tb1.J304001 as tb1_J304001" _
             & ",tb1.J304002 as tb1_J304002" _
             & ",tb1.J304003 as tb1_J304003" _
             & ",tb1.J304004 as tb1_J304004" _
             & ",tb1.J304005 as tb1_J304005" _
             & ",tb1.J304006 as tb1_J304006" _
             & ",tb1.J304007 as tb1_J304007" _
             & ",tb1.J304101 as tb1_J304101" _
             & ",tb1.J304102 as tb1_J304102" _
             & ",tb1.J304103 as tb1_J304103" _
             & ",tb1.J304104 as tb1_J304104" _
             & ",tb1.J304105 as tb1_J304105" _
             & ",tb1.J304106 as tb1_J304106" _
             & ",tb1.J304107 as tb1_J304107" _
             & ",tb1.J304401 as tb1_J304401" _
             & ",tb1.J304402 as tb1_J304402" _
             & ",tb1.J304403 as tb1_J304403" _
             & ",tb1.J304404 as tb1_J304404" _
             & ",tb1.J304405 as tb1_J304405" _
             & ",tb1.J304406 as tb1_J304406" _
             & ",tb1.J304407 as tb1_J304407" _
             & ",tb1.J304501 as tb1_J304501" _
             & ",tb1.J304502 as tb1_J304502" _
             & ",tb1.J304503 as tb1_J304503" _
             & ",tb1.J304504 as tb1_J304504" _
             & ",tb1.J304505 as tb1_J304505" _
             & ",tb1.J304506 as tb1_J304506" _
             & ",tb1.J304507 as tb1_J304507" _
             & ",tb1.J334101 as tb1_J334101" _
             & ",tb1.J334102 as tb1_J334102" _
             & ",tb1.J334103 as tb1_J334103" _
             & ",tb1.J334104 as tb1_J334104" _
             & ",tb1.J334105 as tb1_J334105" _
             & ",tb1.J334106 as tb1_J334106" _
             & ",tb1.J334107 as tb1_J334107" _
             & ",tb1.J334501 as tb1_J334501" _
             & ",tb1.J334502 as tb1_J334502" _
             & ",tb1.J334503 as tb1_J334503" _
             & ",tb1.J334504 as tb1_J334504" _
             & ",tb1.J334505 as tb1_J334505" _
             & ",tb1.J334506 as tb1_J334506" _
             & ",tb1.J334507 as tb1_J334507" _
             & ",tb1.J364101 as tb1_J364101" _
             & ",tb1.J364102 as tb1_J364102" _
             & ",tb1.J364103 as tb1_J364103" _
             & ",tb1.J364104 as tb1_J364104" _
             & ",tb1.J364105 as tb1_J364105" _
             & ",tb1.J364106 as tb1_J364106" _
             & ",tb1.J364107 as tb1_J364107" _
             & ",tb1.J364501 as tb1_J364501" _
             & ",tb1.J364502 as tb1_J364502" _
             & ",tb1.J364503 as tb1_J364503" _
             & ",tb1.J364504 as tb1_J364504" _
             & ",tb1.J364505 as tb1_J364505" _
             & ",tb1.J364506 as tb1_J364506" _
             & ",tb1.J364507 as tb1_J364507" _
             & ",tb2.DIV as tb2_DIV" _
             & ",tb2.J0001 as tb2_J0001" _
             & ",tb2.J0002 as tb2_J0002" _
             & ",tb2.J0003 as tb2_J0003" _
             & ",tb2.J0004 as tb2_J0004" _
             & ",tb2.J0040 as tb2_J0040" _
             & ",tb2.J0041 as tb2_J0041" _
             & ",tb2.J0044 as tb2_J0044" _
             & ",tb2.J0341 as tb2_J0341" _
             & ",tb2.J0641 as tb2_J0641" _
             & " from JISY07012 as tb1"
        ' The inner join drops any JISY07012 row with no JISY07WK row for the same NENDO, TCD and
        ' HCD. Such rows are left untouched. One target row can appear several times, once per
        ' work row.
        strSQL = strSQL & "" _
                 & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The insurer filter is identical to J060114更32, so both methods address the same set of
        ' rows. The tb2.DIV <= 7 limit keeps the suffix within the 01 to 07 columns written below.
        strSQL = strSQL & "" _
             & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
             & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
             & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1  and   " & gikbn1.ToString & "= 1))" _
             & " and  tb1.NENDO = tb2.NENDO " _
             & " and  tb1.TCD = tb2.TCD " _
             & " and  tb1.HCD = tb2.HCD " _
             & " and  tb1.DIV = 12" _
             & " and tb2.DIV <= 7"
        Try
            myReader = db.ExecuteSql2(strSQL)
            If myReader.HasRows Then
                Do Until myReader.Read = False
                    Dim SQLadd As String = ""
                    ' With Option Strict Off these are late conversions of the reader values to
                    ' Decimal. A NULL in J0041, J0044, J0341 or J0641 throws and aborts the whole
                    ' run through the catch.
                    Dim w_ritu As Decimal = myReader("tb2_J0041")
                    ' J0044 is passed through cm.Round with arguments 4 and 0 before it is stored
                    ' and before it feeds the J3045 product.
                    Dim w_kaisu As Decimal = cm.Round(myReader("tb2_J0044"), 4, 0)
                    Dim w_J0341 As Decimal = myReader("tb2_J0341")
                    Dim w_TH As Decimal = myReader("tb2_J0641")
                    SQLadd = "UPDATE JISY07012 SET "
                    SQLadd += " NENDO =  '" & Replace(myReader("tb1_NENDO").ToString, "'", "''") & "'"
                    SQLadd += ",TCD =  " & myReader("tb1_TCD")
                    SQLadd += ",HCD =  " & myReader("tb1_HCD")
                    SQLadd += ",DIV =  " & myReader("tb1_DIV")
                    SQLadd += ",CHKKEY =  '" & Replace(myReader("tb1_CHKKEY").ToString, "'", "''") & "'"
                    ' The "d2" format pads the work row's DIV to two digits. For DIV 3, "J3001" &
                    ' "03" names column J300103, so each work row fills only its own suffix. Two
                    ' work rows with the same DIV update the same columns, and the one read last
                    ' wins.
                    Dim wkDIV As Integer = myReader("tb2_DIV")
                    ' Text values from tb2 have their quotes doubled, matching how the key columns
                    ' are written.
                    SQLadd += ",J3001" & wkDIV.ToString("d2") & "='" & Replace(myReader("tb2_J0001").ToString, "'", "''") & "'"
                    SQLadd += ",J3002" & wkDIV.ToString("d2") & "='" & Replace(myReader("tb2_J0002").ToString, "'", "''") & "'"
                    SQLadd += ",J3003" & wkDIV.ToString("d2") & "='" & Replace(myReader("tb2_J0003").ToString, "'", "''") & "'"
                    SQLadd += ",J3004" & wkDIV.ToString("d2") & "='" & Replace(myReader("tb2_J0004").ToString, "'", "''") & "'"
                    SQLadd += ",J3040" & wkDIV.ToString("d2") & "='" & Replace(myReader("tb2_J0040").ToString, "'", "''") & "'"
                    ' The rate is written unquoted, so it goes into the SQL as the Decimal's
                    ' string form.
                    SQLadd += ",J3041" & wkDIV.ToString("d2") & "=" & w_ritu
                    SQLadd += ",J3044" & wkDIV.ToString("d2") & "=" & w_kaisu
                    ' J3045xx is derived, not copied. It is the rate times the rounded count,
                    ' passed through cm.Round with arguments 0 and 1. For example, a rate of 1.5
                    ' and a count of 2 give 3.0 before that rounding.
                    SQLadd += ",J3045" & wkDIV.ToString("d2") & "=" & cm.Round(w_ritu * w_kaisu, 0, 1)
                    ' PKSEQ comes from tb1, so every work row joined to the same target updates
                    ' the same physical row.
                    SQLadd += " where PKSEQ = " & myReader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(SQLadd)
                Loop
            End If
            ' Reached only after every joined row has been written. An empty join still returns
            ' True.
            J060114更33 = True
        Catch ex As Exception
            ' Wrapped the same way as 更32, keeping the original exception as the inner one.
            Throw New Exception("J060114更33 " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try
    End Function

End Class
