' Rebuilds the per-insurer summary rows of JISY07012 (DIV 11) for the fiscal year and TCD held in
' globals, in two passes that share one row filter. J060123更32 blanks every slotted column,
' J30xx01 through J36xx07, on each matching row. J060123更33 then joins JISY07WK on NENDO, TCD and
' HCD and writes each work row's values into the slot whose two-digit suffix equals that work
' row's DIV. 更33 only touches slots that have a work row, so calling 更32 first is what leaves the
' other slots empty or zero instead of holding earlier figures. Both methods send their SQL
' through db and rethrow any failure with the method name added.
Imports System.Data.Odbc

Partial Public Class ClsKousin

	''' <summary>
	''' 国保　予定額・実績額　階層５　再集計
	''' </summary>
	Public Function J060123更32(ByVal gikbn1 As Integer) As Boolean
		' Declared before the Try so the Finally block can dispose the reader whether the query
		' succeeded or threw.
		Dim dr32 As OdbcDataReader = Nothing
		' The only exits are the Exit Function after setting True and the rethrow in Catch, so a
		' caller gets True or an exception, never False.
		J060123更32 = False

		' Selects the DIV 11 rows of JISY07012 that the reset below will blank, with PKSEQ used
		' later to target each row.
		Dim wSql As String = "select "
		wSql &= " tb1.PKSEQ as tb1_PKSEQ"
		wSql &= ",tb1.NENDO as tb1_NENDO"
		wSql &= ",tb1.TUKI as tb1_TUKI"
		wSql &= ",tb1.TCD as tb1_TCD"
		wSql &= ",tb1.HCD as tb1_HCD"
		wSql &= ",tb1.DIV as tb1_DIV"
		wSql &= ",tb1.CHKKEY as tb1_CHKKEY"
		wSql &= ",tb1.J300101 as tb1_J300101"
		wSql &= ",tb1.J300102 as tb1_J300102"
		wSql &= ",tb1.J300103 as tb1_J300103"
		wSql &= ",tb1.J300104 as tb1_J300104"
		wSql &= ",tb1.J300105 as tb1_J300105"
		wSql &= ",tb1.J300106 as tb1_J300106"
		wSql &= ",tb1.J300107 as tb1_J300107"
		wSql &= ",tb1.J300201 as tb1_J300201"
		wSql &= ",tb1.J300202 as tb1_J300202"
		wSql &= ",tb1.J300203 as tb1_J300203"
		wSql &= ",tb1.J300204 as tb1_J300204"
		wSql &= ",tb1.J300205 as tb1_J300205"
		wSql &= ",tb1.J300206 as tb1_J300206"
		wSql &= ",tb1.J300207 as tb1_J300207"
		wSql &= ",tb1.J300301 as tb1_J300301"
		wSql &= ",tb1.J300302 as tb1_J300302"
		wSql &= ",tb1.J300303 as tb1_J300303"
		wSql &= ",tb1.J300304 as tb1_J300304"
		wSql &= ",tb1.J300305 as tb1_J300305"
		wSql &= ",tb1.J300306 as tb1_J300306"
		wSql &= ",tb1.J300307 as tb1_J300307"
		wSql &= ",tb1.J300401 as tb1_J300401"
		wSql &= ",tb1.J300402 as tb1_J300402"
		wSql &= ",tb1.J300403 as tb1_J300403"
		wSql &= ",tb1.J300404 as tb1_J300404"
		wSql &= ",tb1.J300405 as tb1_J300405"
		wSql &= ",tb1.J300406 as tb1_J300406"
		wSql &= ",tb1.J300407 as tb1_J300407"
		wSql &= ",tb1.J304001 as tb1_J304001"
		wSql &= ",tb1.J304002 as tb1_J304002"
		wSql &= ",tb1.J304003 as tb1_J304003"
		wSql &= ",tb1.J304004 as tb1_J304004"
		wSql &= ",tb1.J304005 as tb1_J304005"
		wSql &= ",tb1.J304006 as tb1_J304006"
		wSql &= ",tb1.J304007 as tb1_J304007"
		wSql &= ",tb1.J304101 as tb1_J304101"
		wSql &= ",tb1.J304102 as tb1_J304102"
		wSql &= ",tb1.J304103 as tb1_J304103"
		wSql &= ",tb1.J304104 as tb1_J304104"
		wSql &= ",tb1.J304105 as tb1_J304105"
		wSql &= ",tb1.J304106 as tb1_J304106"
		wSql &= ",tb1.J304107 as tb1_J304107"
		wSql &= ",tb1.J304401 as tb1_J304401"
		wSql &= ",tb1.J304402 as tb1_J304402"
		wSql &= ",tb1.J304403 as tb1_J304403"
		wSql &= ",tb1.J304404 as tb1_J304404"
		wSql &= ",tb1.J304405 as tb1_J304405"
		wSql &= ",tb1.J304406 as tb1_J304406"
		wSql &= ",tb1.J304407 as tb1_J304407"
		wSql &= ",tb1.J304501 as tb1_J304501"
		wSql &= ",tb1.J304502 as tb1_J304502"
		wSql &= ",tb1.J304503 as tb1_J304503"
		wSql &= ",tb1.J304504 as tb1_J304504"
		wSql &= ",tb1.J304505 as tb1_J304505"
		wSql &= ",tb1.J304506 as tb1_J304506"
		wSql &= ",tb1.J304507 as tb1_J304507"
		wSql &= ",tb1.J334101 as tb1_J334101"
		wSql &= ",tb1.J334102 as tb1_J334102"
		wSql &= ",tb1.J334103 as tb1_J334103"
		wSql &= ",tb1.J334104 as tb1_J334104"
		wSql &= ",tb1.J334105 as tb1_J334105"
		wSql &= ",tb1.J334106 as tb1_J334106"
		wSql &= ",tb1.J334107 as tb1_J334107"
		wSql &= ",tb1.J334501 as tb1_J334501"
		wSql &= ",tb1.J334502 as tb1_J334502"
		wSql &= ",tb1.J334503 as tb1_J334503"
		wSql &= ",tb1.J334504 as tb1_J334504"
		wSql &= ",tb1.J334505 as tb1_J334505"
		wSql &= ",tb1.J334506 as tb1_J334506"
		wSql &= ",tb1.J334507 as tb1_J334507"
		wSql &= ",tb1.J364101 as tb1_J364101"
		wSql &= ",tb1.J364102 as tb1_J364102"
		wSql &= ",tb1.J364103 as tb1_J364103"
		wSql &= ",tb1.J364104 as tb1_J364104"
		wSql &= ",tb1.J364105 as tb1_J364105"
		wSql &= ",tb1.J364106 as tb1_J364106"
		wSql &= ",tb1.J364107 as tb1_J364107"
		wSql &= ",tb1.J364501 as tb1_J364501"
		wSql &= ",tb1.J364502 as tb1_J364502"
		wSql &= ",tb1.J364503 as tb1_J364503"
		wSql &= ",tb1.J364504 as tb1_J364504"
		wSql &= ",tb1.J364505 as tb1_J364505"
		wSql &= ",tb1.J364506 as tb1_J364506"
		wSql &= ",tb1.J364507 as tb1_J364507"
		wSql &= " from JISY07012 as tb1"
		' gikbn1 picks the insurer scope. With 0, only the row for HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies.
		' With 1, every HCD whose 保険者マスタ row under the same TCD has SEL = 1 qualifies. The flag is
		' compared as a literal inside the SQL, so any other value (for example 2) makes both
		' branches false: nothing is updated, yet the method still returns True.
		wSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
			& " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
			& " and  (" _
			& "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
			& " and   " & gikbn1.ToString & " = 0)" _
			& " or " _
			& "( (select SEL from 保険者マスタ where  TCD = tb1.TCD" _
			& "  and  HCD = tb1.HCD)  = 1" _
			& "  and   " & gikbn1.ToString & "= 1)" _
			& ")" _
			& "  and  tb1.DIV = 11 "

		Try
			dr32 = db.ExecuteSql2(wSql)
			' With an empty result the loop is skipped and control falls straight through to the
			' True result.
			If dr32.HasRows Then
				While dr32.Read
					Dim strUpdate As String

					' Key columns are written back with the values just read, so only the slot
					' columns actually change. NENDO and CHKKEY are re-quoted with single quotes
					' doubled, and the & "" concatenation turns a null into an empty string.
					strUpdate = "UPDATE JISY07012 SET "
					strUpdate &= " NENDO =  " & "'" & CStr(dr32("tb1_NENDO") & "").Replace("'", "''") & "'"
					strUpdate &= "," & "TCD =  " & dr32("tb1_TCD")
					strUpdate &= "," & "HCD =  " & dr32("tb1_HCD")
					strUpdate &= "," & "DIV =  " & dr32("tb1_DIV")
					strUpdate &= "," & "CHKKEY =  " & "'" & CStr(dr32("tb1_CHKKEY") & "").Replace("'", "''") & "'"
					' The five text groups J3001, J3002, J3003, J3004 and J3040 are set to an
					' empty string for suffixes 01 to 07; these are the same columns J060123更33
					' fills as quoted text.
					strUpdate &= "," & "J300101 =  " & "''"
					strUpdate &= "," & "J300102 =  " & "''"
					strUpdate &= "," & "J300103 =  " & "''"
					strUpdate &= "," & "J300104 =  " & "''"
					strUpdate &= "," & "J300105 =  " & "''"
					strUpdate &= "," & "J300106 =  " & "''"
					strUpdate &= "," & "J300107 =  " & "''"
					strUpdate &= "," & "J300201 =  " & "''"
					strUpdate &= "," & "J300202 =  " & "''"
					strUpdate &= "," & "J300203 =  " & "''"
					strUpdate &= "," & "J300204 =  " & "''"
					strUpdate &= "," & "J300205 =  " & "''"
					strUpdate &= "," & "J300206 =  " & "''"
					strUpdate &= "," & "J300207 =  " & "''"
					strUpdate &= "," & "J300301 =  " & "''"
					strUpdate &= "," & "J300302 =  " & "''"
					strUpdate &= "," & "J300303 =  " & "''"
					strUpdate &= "," & "J300304 =  " & "''"
					strUpdate &= "," & "J300305 =  " & "''"
					strUpdate &= "," & "J300306 =  " & "''"
					strUpdate &= "," & "J300307 =  " & "''"
					strUpdate &= "," & "J300401 =  " & "''"
					strUpdate &= "," & "J300402 =  " & "''"
					strUpdate &= "," & "J300403 =  " & "''"
					strUpdate &= "," & "J300404 =  " & "''"
					strUpdate &= "," & "J300405 =  " & "''"
					strUpdate &= "," & "J300406 =  " & "''"
					strUpdate &= "," & "J300407 =  " & "''"
					strUpdate &= "," & "J304001 =  " & "''"
					strUpdate &= "," & "J304002 =  " & "''"
					strUpdate &= "," & "J304003 =  " & "''"
					strUpdate &= "," & "J304004 =  " & "''"
					strUpdate &= "," & "J304005 =  " & "''"
					strUpdate &= "," & "J304006 =  " & "''"
					strUpdate &= "," & "J304007 =  " & "''"
					' The seven numeric groups J3041, J3044, J3045, J3341, J3345, J3641 and J3645
					' are zeroed for suffixes 01 to 07. Together with the text groups this covers
					' all 84 slot columns that J060123更33 can write.
					strUpdate &= "," & "J304101 =  " & 0
					strUpdate &= "," & "J304102 =  " & 0
					strUpdate &= "," & "J304103 =  " & 0
					strUpdate &= "," & "J304104 =  " & 0
					strUpdate &= "," & "J304105 =  " & 0
					strUpdate &= "," & "J304106 =  " & 0
					strUpdate &= "," & "J304107 =  " & 0
					strUpdate &= "," & "J304401 =  " & 0
					strUpdate &= "," & "J304402 =  " & 0
					strUpdate &= "," & "J304403 =  " & 0
					strUpdate &= "," & "J304404 =  " & 0
					strUpdate &= "," & "J304405 =  " & 0
					strUpdate &= "," & "J304406 =  " & 0
					strUpdate &= "," & "J304407 =  " & 0
					strUpdate &= "," & "J304501 =  " & 0
					strUpdate &= "," & "J304502 =  " & 0
					strUpdate &= "," & "J304503 =  " & 0
					strUpdate &= "," & "J304504 =  " & 0
					strUpdate &= "," & "J304505 =  " & 0
					strUpdate &= "," & "J304506 =  " & 0
					strUpdate &= "," & "J304507 =  " & 0
					strUpdate &= "," & "J334101 =  " & 0
					strUpdate &= "," & "J334102 =  " & 0
					strUpdate &= "," & "J334103 =  " & 0
					strUpdate &= "," & "J334104 =  " & 0
					strUpdate &= "," & "J334105 =  " & 0
					strUpdate &= "," & "J334106 =  " & 0
					strUpdate &= "," & "J334107 =  " & 0
					strUpdate &= "," & "J334501 =  " & 0
					strUpdate &= "," & "J334502 =  " & 0
					strUpdate &= "," & "J334503 =  " & 0
					strUpdate &= "," & "J334504 =  " & 0
					strUpdate &= "," & "J334505 =  " & 0
					strUpdate &= "," & "J334506 =  " & 0
					strUpdate &= "," & "J334507 =  " & 0
					strUpdate &= "," & "J364101 =  " & 0
					strUpdate &= "," & "J364102 =  " & 0
					strUpdate &= "," & "J364103 =  " & 0
					strUpdate &= "," & "J364104 =  " & 0
					strUpdate &= "," & "J364105 =  " & 0
					strUpdate &= "," & "J364106 =  " & 0
					strUpdate &= "," & "J364107 =  " & 0
					strUpdate &= "," & "J364501 =  " & 0
					strUpdate &= "," & "J364502 =  " & 0
					strUpdate &= "," & "J364503 =  " & 0
					strUpdate &= "," & "J364504 =  " & 0
					strUpdate &= "," & "J364505 =  " & 0
					strUpdate &= "," & "J364506 =  " & 0
					strUpdate &= "," & "J364507 =  " & 0
					' The WHERE uses the PKSEQ of the row just read, so each statement targets
					' that row.
					strUpdate &= " where PKSEQ = " & dr32("tb1_PKSEQ") & ";"
					' One UPDATE is sent per reader row, while the reader is still open.
					db.ExecuteSql(strUpdate)
				End While
			End If
			J060123更32 = True
			Exit Function
		Catch ex As Exception
			' Prefixes the method name to the message and keeps the original exception as
			' InnerException.
			Throw New Exception("J060123更32 " & ex.Message, ex)
		Finally
			' Runs after the Exit Function as well as after the rethrow, so the reader is released
			' on both paths.
			If dr32 IsNot Nothing Then
				dr32.Dispose()
			End If
		End Try
	End Function

	''' <summary>
	''' 国保　予定額・実績額　階層７　再集計
	''' </summary>
	Public Function J060123更33(ByVal gikbn1 As Integer) As Boolean
		Dim dr33 As OdbcDataReader = Nothing
		' As in J060123更32, the initial False is never returned, because every failure leaves
		' through the rethrow.
		J060123更33 = False

		' Uses the same DIV 11 and insurer filter as J060123更32, plus the JISY07WK values for the
		' matching NENDO, TCD and HCD.
		Dim wSql As String = "select "
		wSql &= " tb1.PKSEQ as tb1_PKSEQ"
		wSql &= ",tb1.NENDO as tb1_NENDO"
		wSql &= ",tb1.TUKI as tb1_TUKI"
		wSql &= ",tb1.TCD as tb1_TCD"
		wSql &= ",tb1.HCD as tb1_HCD"
		wSql &= ",tb1.DIV as tb1_DIV"
		wSql &= ",tb1.CHKKEY as tb1_CHKKEY"
		wSql &= ",tb1.J300101 as tb1_J300101"
		wSql &= ",tb1.J300102 as tb1_J300102"
		wSql &= ",tb1.J300103 as tb1_J300103"
		wSql &= ",tb1.J300104 as tb1_J300104"
		wSql &= ",tb1.J300105 as tb1_J300105"
		wSql &= ",tb1.J300106 as tb1_J300106"
		wSql &= ",tb1.J300107 as tb1_J300107"
		wSql &= ",tb1.J300201 as tb1_J300201"
		wSql &= ",tb1.J300202 as tb1_J300202"
		wSql &= ",tb1.J300203 as tb1_J300203"
		wSql &= ",tb1.J300204 as tb1_J300204"
		wSql &= ",tb1.J300205 as tb1_J300205"
		wSql &= ",tb1.J300206 as tb1_J300206"
		wSql &= ",tb1.J300207 as tb1_J300207"
		wSql &= ",tb1.J300301 as tb1_J300301"
		wSql &= ",tb1.J300302 as tb1_J300302"
		wSql &= ",tb1.J300303 as tb1_J300303"
		wSql &= ",tb1.J300304 as tb1_J300304"
		wSql &= ",tb1.J300305 as tb1_J300305"
		wSql &= ",tb1.J300306 as tb1_J300306"
		wSql &= ",tb1.J300307 as tb1_J300307"
		wSql &= ",tb1.J300401 as tb1_J300401"
		wSql &= ",tb1.J300402 as tb1_J300402"
		wSql &= ",tb1.J300403 as tb1_J300403"
		wSql &= ",tb1.J300404 as tb1_J300404"
		wSql &= ",tb1.J300405 as tb1_J300405"
		wSql &= ",tb1.J300406 as tb1_J300406"
		wSql &= ",tb1.J300407 as tb1_J300407"
		wSql &= ",tb1.J304001 as tb1_J304001"
		wSql &= ",tb1.J304002 as tb1_J304002"
		wSql &= ",tb1.J304003 as tb1_J304003"
		wSql &= ",tb1.J304004 as tb1_J304004"
		wSql &= ",tb1.J304005 as tb1_J304005"
		wSql &= ",tb1.J304006 as tb1_J304006"
		wSql &= ",tb1.J304007 as tb1_J304007"
		wSql &= ",tb1.J304101 as tb1_J304101"
		wSql &= ",tb1.J304102 as tb1_J304102"
		wSql &= ",tb1.J304103 as tb1_J304103"
		wSql &= ",tb1.J304104 as tb1_J304104"
		wSql &= ",tb1.J304105 as tb1_J304105"
		wSql &= ",tb1.J304106 as tb1_J304106"
		wSql &= ",tb1.J304107 as tb1_J304107"
		wSql &= ",tb1.J304401 as tb1_J304401"
		wSql &= ",tb1.J304402 as tb1_J304402"
		wSql &= ",tb1.J304403 as tb1_J304403"
		wSql &= ",tb1.J304404 as tb1_J304404"
		wSql &= ",tb1.J304405 as tb1_J304405"
		wSql &= ",tb1.J304406 as tb1_J304406"
		wSql &= ",tb1.J304407 as tb1_J304407"
		wSql &= ",tb1.J304501 as tb1_J304501"
		wSql &= ",tb1.J304502 as tb1_J304502"
		wSql &= ",tb1.J304503 as tb1_J304503"
		wSql &= ",tb1.J304504 as tb1_J304504"
		wSql &= ",tb1.J304505 as tb1_J304505"
		wSql &= ",tb1.J304506 as tb1_J304506"
		wSql &= ",tb1.J304507 as tb1_J304507"
		wSql &= ",tb1.J334101 as tb1_J334101"
		wSql &= ",tb1.J334102 as tb1_J334102"
		wSql &= ",tb1.J334103 as tb1_J334103"
		wSql &= ",tb1.J334104 as tb1_J334104"
		wSql &= ",tb1.J334105 as tb1_J334105"
		wSql &= ",tb1.J334106 as tb1_J334106"
		wSql &= ",tb1.J334107 as tb1_J334107"
		wSql &= ",tb1.J334501 as tb1_J334501"
		wSql &= ",tb1.J334502 as tb1_J334502"
		wSql &= ",tb1.J334503 as tb1_J334503"
		wSql &= ",tb1.J334504 as tb1_J334504"
		wSql &= ",tb1.J334505 as tb1_J334505"
		wSql &= ",tb1.J334506 as tb1_J334506"
		wSql &= ",tb1.J334507 as tb1_J334507"
		wSql &= ",tb1.J364101 as tb1_J364101"
		wSql &= ",tb1.J364102 as tb1_J364102"
		wSql &= ",tb1.J364103 as tb1_J364103"
		wSql &= ",tb1.J364104 as tb1_J364104"
		wSql &= ",tb1.J364105 as tb1_J364105"
		wSql &= ",tb1.J364106 as tb1_J364106"
		wSql &= ",tb1.J364107 as tb1_J364107"
		wSql &= ",tb1.J364501 as tb1_J364501"
		wSql &= ",tb1.J364502 as tb1_J364502"
		wSql &= ",tb1.J364503 as tb1_J364503"
		wSql &= ",tb1.J364504 as tb1_J364504"
		wSql &= ",tb1.J364505 as tb1_J364505"
		wSql &= ",tb1.J364506 as tb1_J364506"
		wSql &= ",tb1.J364507 as tb1_J364507"
		wSql &= ",tb2.DIV as tb2_DIV"
		wSql &= ",tb2.J0001 as tb2_J0001"
		wSql &= ",tb2.J0002 as tb2_J0002"
		wSql &= ",tb2.J0003 as tb2_J0003"
		wSql &= ",tb2.J0004 as tb2_J0004"
		wSql &= ",tb2.J0040 as tb2_J0040"
		wSql &= ",tb2.J0041 as tb2_J0041"
		wSql &= ",tb2.J0044 as tb2_J0044"
		wSql &= ",tb2.J0341 as tb2_J0341"
		wSql &= ",tb2.J0641 as tb2_J0641"
		wSql &= " from JISY07012 as tb1"
		' A JISY07012 row joins to every JISY07WK row of the same year and insurer, so one PKSEQ
		' can come back several times, once per work DIV. Each pass writes a different slot of
		' that row, and two work rows with the same DIV leave the later-read values in place.
		wSql &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
		' gikbn1 works as in J060123更32. tb2.DIV <= 7 keeps the work DIV within the seven slot
		' suffixes, since 07 is the highest suffix among the listed columns.
		wSql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
			& " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
			& " and  (" _
			& "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
			& " and   " & gikbn1.ToString & " = 0)" _
			& " or " _
			& "( (select SEL from 保険者マスタ where  TCD = tb1.TCD" _
			& "  and  HCD = tb1.HCD)  = 1" _
			& "  and   " & gikbn1.ToString & "= 1)" & ")" _
			& " and  tb1.NENDO = tb2.NENDO " _
			& " and  tb1.TCD = tb2.TCD " _
			& " and  tb1.HCD = tb2.HCD " _
			& " and  tb1.DIV = 11" _
			& " and tb2.DIV <= 7"

		Try
			dr33 = db.ExecuteSql2(wSql)
			If dr33.HasRows Then
				While dr33.Read
					Dim strUpdate As String
					Dim w_人数_個別 As Decimal
					Dim w_費用額 As Decimal
					Dim w_決定件数 As Decimal
					Dim w_半年分阿多額 As Decimal
					' These reader values are converted implicitly to Decimal. A null here fails
					' the conversion and reaches the Catch below.
					w_人数_個別 = dr33("tb2_J0041")
					' w_費用額 goes through cm.Round once here. That same value is stored in J3044xx
					' and used in all three products below.
					w_費用額 = cm.Round(dr33("tb2_J0044"), 4, 0)
					w_決定件数 = dr33("tb2_J0341")
					w_半年分阿多額 = dr33("tb2_J0641")

					strUpdate = "UPDATE JISY07012 SET "
					strUpdate &= " NENDO =  " & "'" & CStr(dr33("tb1_NENDO") & "").Replace("'", "''") & "'"
					strUpdate &= "," & "TCD =  " & dr33("tb1_TCD")
					strUpdate &= "," & "HCD =  " & dr33("tb1_HCD")
					strUpdate &= "," & "DIV =  " & dr33("tb1_DIV")
					strUpdate &= "," & "CHKKEY =  " & "'" & CStr(dr33("tb1_CHKKEY") & "").Replace("'", "''") & "'"
					Dim div2 As Integer
					' div2 selects the slot. A work row with DIV 3 gives "03" from ToString("d2"),
					' so J0001 goes to J300103 and J0041 to J304103; DIV 7 gives suffix 07.
					div2 = dr33("tb2_DIV")
					' Text values are copied quoted, with single quotes doubled. A null becomes an
					' empty string, which is the same value J060123更32 leaves in these columns.
					strUpdate &= "," & "J3001" & div2.ToString("d2") & "=" & "'" & CStr(dr33("tb2_J0001") & "").Replace("'", "''") & "'"
					strUpdate &= "," & "J3002" & div2.ToString("d2") & "=" & "'" & CStr(dr33("tb2_J0002") & "").Replace("'", "''") & "'"
					strUpdate &= "," & "J3003" & div2.ToString("d2") & "=" & "'" & CStr(dr33("tb2_J0003") & "").Replace("'", "''") & "'"
					strUpdate &= "," & "J3004" & div2.ToString("d2") & "=" & "'" & CStr(dr33("tb2_J0004") & "").Replace("'", "''") & "'"
					strUpdate &= "," & "J3040" & div2.ToString("d2") & "=" & "'" & CStr(dr33("tb2_J0040") & "").Replace("'", "''") & "'"
					' Numeric values are concatenated into the SQL unquoted.
					strUpdate &= "," & "J3041" & div2.ToString("d2") & "=" & w_人数_個別
					strUpdate &= "," & "J3044" & div2.ToString("d2") & "=" & w_費用額
					' The J3045 value is the count times w_費用額, computed before cm.Round is
					' applied. With w_人数_個別 = 12 and w_費用額 = 250.5, the value passed in is 3006.0,
					' and the result goes to J3045xx.
					strUpdate &= "," & "J3045" & div2.ToString("d2") & "=" & cm.Round(w_人数_個別 * w_費用額, 0, 1)
					' J3341 and J3641 store w_決定件数 and w_半年分阿多額 as read. J3345 and J3645 are their
					' products with w_費用額, passed through cm.Round the same way as J3045.
					strUpdate &= "," & "J3341" & div2.ToString("d2") & "=" & w_決定件数
					strUpdate &= "," & "J3345" & div2.ToString("d2") & "=" & cm.Round(w_決定件数 * w_費用額, 0, 1)
					strUpdate &= "," & "J3641" & div2.ToString("d2") & "=" & w_半年分阿多額
					strUpdate &= "," & "J3645" & div2.ToString("d2") & "=" & cm.Round(w_半年分阿多額 * w_費用額, 0, 1)
					' Only the div2 slot and the rewritten key columns change in this statement;
					' the other six slots keep what J060123更32 or an earlier joined row left.
					strUpdate &= " where PKSEQ = " & dr33("tb1_PKSEQ") & ";"
					db.ExecuteSql(strUpdate)
				End While
			End If
			' Reached after every joined row has been written.
			J060123更33 = True
			Exit Function
		Catch ex As Exception
			' Prefixes the method name to the message and keeps the original exception as
			' InnerException.
			Throw New Exception("J060123更33 " & ex.Message, ex)
		Finally
			' Disposes the reader on the success path and after the rethrow alike.
			If dr33 IsNot Nothing Then
				dr33.Dispose()
			End If
		End Try
	End Function
End Class
