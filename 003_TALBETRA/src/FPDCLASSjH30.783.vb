' Writes one fixed-width text record per row of JISY10B, for a year range and a prefecture code
' and optionally one insurer code, to the file at gPATH in code page 932 (Shift_JIS). DJOY09006
' checks the numeric codes with 数値コード while it builds the SELECT, runs it through dbj.ExecuteSql2
' and reads the rows in TCD, HCD order. For each row it looks up extra insurer fields with Refer
' and Refer2 and appends a header and 25 signed amount fields. It shares OUTCNT and JISCNT with
' the rest of the class: OUTCNT is reset to 0 for each call, and JISCNT adds up the records over
' all calls.
Partial Public Class FPDCLASSjH30

	'-----------------------------------------
	'Ａ票符号（明細書） lngcnt_4
	'-----------------------------------------
	Function DJOY09006(g開始年度 As String, g終了年度 As String, gPATH As String, _
					  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) _
											 As Boolean

		Dim T1SQL As String
		Dim 作成日 As String
		Dim 対象年月 As String
		Dim 制度符号 As String

		' Buffer that holds one output record; it is rebuilt from empty for each row.
		Dim OUTLINE08kome As String

		Dim データ区分 As String
		Dim 共通レコード1 As String
		Dim 共通レコード2 As String

		Dim HCD As String
		Dim HNO As String

		Dim strHOKENNO As String

		' Insurer code that is printed in the record: the OLDHCD from 保険者マスタ if one is set,
		' otherwise the current HCD.
		Dim tbl_HCD As String

		Dim 備考 As String

		' On success the method returns True, and any failure surfaces as a thrown exception, so
		' False is only the value held until the end is reached.
		DJOY09006 = False

		'Ｔ１
		T1SQL = ""
		' Five groups, J01 to J05, each of five columns (x11, x21, x31, x32, x33), all aliased
		' with a tb1_ prefix. The T1Reader lookups below use these aliases, so renaming one breaks
		' the read.
		T1SQL = "select "

		T1SQL = T1SQL & " tb1.NENDO as tb1_NENDO"
		T1SQL = T1SQL & ",tb1.TCD as tb1_TCD"
		T1SQL = T1SQL & ",tb1.HCD as tb1_HCD"


		T1SQL = T1SQL & ",tb1.J0111 as tb1_J0111"
		T1SQL = T1SQL & ",tb1.J0121 as tb1_J0121"
		T1SQL = T1SQL & ",tb1.J0131 as tb1_J0131"
		T1SQL = T1SQL & ",tb1.J0132 as tb1_J0132"
		T1SQL = T1SQL & ",tb1.J0133 as tb1_J0133"
		T1SQL = T1SQL & ",tb1.J0211 as tb1_J0211"
		T1SQL = T1SQL & ",tb1.J0221 as tb1_J0221"
		T1SQL = T1SQL & ",tb1.J0231 as tb1_J0231"
		T1SQL = T1SQL & ",tb1.J0232 as tb1_J0232"
		T1SQL = T1SQL & ",tb1.J0233 as tb1_J0233"
		T1SQL = T1SQL & ",tb1.J0311 as tb1_J0311"
		T1SQL = T1SQL & ",tb1.J0321 as tb1_J0321"
		T1SQL = T1SQL & ",tb1.J0331 as tb1_J0331"
		T1SQL = T1SQL & ",tb1.J0332 as tb1_J0332"
		T1SQL = T1SQL & ",tb1.J0333 as tb1_J0333"
		T1SQL = T1SQL & ",tb1.J0411 as tb1_J0411"
		T1SQL = T1SQL & ",tb1.J0421 as tb1_J0421"
		T1SQL = T1SQL & ",tb1.J0431 as tb1_J0431"
		T1SQL = T1SQL & ",tb1.J0432 as tb1_J0432"
		T1SQL = T1SQL & ",tb1.J0433 as tb1_J0433"
		T1SQL = T1SQL & ",tb1.J0511 as tb1_J0511"
		T1SQL = T1SQL & ",tb1.J0521 as tb1_J0521"
		T1SQL = T1SQL & ",tb1.J0531 as tb1_J0531"
		T1SQL = T1SQL & ",tb1.J0532 as tb1_J0532"
		T1SQL = T1SQL & ",tb1.J0533 as tb1_J0533"

		T1SQL = T1SQL & " from JISY10B as tb1 "

		' An empty insurer number selects every insurer of the prefecture. Year bounds are quoted,
		' with single quotes doubled. TCD is inserted unquoted after 数値コード has checked it, and
		' that check runs before the Try, so a bad code throws before any file is created. Rows
		' are kept only if the insurer exists in 保険者マスタ, 報告マスタ has J_FPD=1 for it, and the HCD is
		' not '901' through '914'.
		If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
			T1SQL = T1SQL & " where " _
					   & " tb1.NENDO between " _
					   & "'" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
					   & "  and  " _
					   & " tb1.TCD=" & 数値コード(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & " " _
					   & "and  " _
					   & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
					   & " " _
					   & "and  " _
					   & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
					   & " and " _
					   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
					   & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
					   & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
		Else
			' Same filter as the all-insurers branch, plus tb1.HCD restricted to the checked
			' insurer number.
			T1SQL = T1SQL & " where " _
					   & " tb1.NENDO between " _
					   & "'" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
					   & "  and  " _
					   & " tb1.TCD=" & 数値コード(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & " " _
					   & "  and  " _
					   & " tb1.HCD=" & 数値コード(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) & " " _
					   & "and  " _
					   & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
					   & " " _
					   & "and  " _
					   & " (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
					   & " and " _
					   & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
					   & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
					   & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
		End If


		' This order fixes the line order of the output file.
		T1SQL = T1SQL & " ORDER BY TCD ASC , HCD ASC "

		Dim T1Reader As System.Data.Odbc.OdbcDataReader = Nothing

		Dim sw As System.IO.StreamWriter = Nothing
		Dim fs As System.IO.FileStream

		Try

			' Every piece appended below is ASCII digits, signs or spaces, so in this encoding one
			' character is one byte, and the column counts below are also byte offsets.
			Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

			' Reset before the file is created, so that the empty-file check in Finally counts
			' only this call.
			OUTCNT = 0

			' The False argument overwrites any existing file at gPATH instead of appending to it.
			sw = New System.IO.StreamWriter(gPATH, False, enc)

			T1Reader = dbj.ExecuteSql2(T1SQL)
			' With no rows, OUTCNT stays 0 and Finally deletes the empty file just created.
			If T1Reader.HasRows Then

				While T1Reader.Read = True

					Dim 年度 As Date = T1Reader("tb1_NENDO")

					' An OLDHCD of "0" counts as none. For example, HCD 12 with OLDHCD 7 prints
					' "007", and with OLDHCD 0 it prints "012".
					HCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & T1Reader("tb1_HCD") & " and TCD=" & T1Reader("tb1_TCD"))
					If HCD = "0" Then
						HCD = ""
					End If

					If HCD <> "" Then
						tbl_HCD = HCD
					Else
						tbl_HCD = T1Reader("tb1_HCD")
					End If


					' Header: two-digit year from NENDO, TCD as 2 digits, the insurer code as 3
					' digits, a fixed "01", today's date as yyMMdd, and DIV as 1 digit. That is 16
					' characters, and 84 spaces bring it to 100. TCD 3 with HCD 45 gives "03045"
					' after the year.
					OUTLINE08kome = ""

					OUTLINE08kome = OUTLINE08kome & Date.Parse(T1Reader("tb1_NENDO")).ToString("yy")
					OUTLINE08kome = OUTLINE08kome & Val(T1Reader("tb1_TCD")).ToString("00")
					OUTLINE08kome = OUTLINE08kome & Val(tbl_HCD).ToString("000")

					OUTLINE08kome = OUTLINE08kome & "01"
					OUTLINE08kome = OUTLINE08kome & Date.Today.ToString("yyMMdd")
					' Val turns an empty or non-numeric DIV into 0. The layout expects a single
					' digit, since a value of 10 or more would shift every later column.
					OUTLINE08kome = OUTLINE08kome & Val(Refer2("保険者マスタ", "DIV", "HCD=" & T1Reader("tb1_HCD") & " and TCD=" & T1Reader("tb1_TCD"))).ToString("0")

					OUTLINE08kome = OUTLINE08kome & Space(84)

					' Each amount field is 13 characters: "0" for values of zero or more, or "-"
					' for negatives, then the absolute value zero-padded to 12 digits. For
					' example, -1234 gives "-000000001234" and 56 gives "0000000000056". The
					' format drops any fraction by rounding, and values over 12 digits widen the
					' field.
					If T1Reader("tb1_J0111") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0111"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0111"))).ToString("000000000000")
					End If

					If T1Reader("tb1_J0121") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0121"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0121"))).ToString("000000000000")
					End If

					If T1Reader("tb1_J0131") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0131"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0131"))).ToString("000000000000")
					End If

					If T1Reader("tb1_J0132") >= 0 Then
						' Each x32 column is multiplied by 100000000 before formatting, which
						' keeps up to 8 decimal places as whole digits. For example, 0.12345678
						' becomes "0000012345678", and any value of 10000 or more exceeds 12
						' digits.
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0132") * 100000000)).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0132") * 100000000)).ToString("000000000000")
					End If

					If T1Reader("tb1_J0133") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0133"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0133"))).ToString("000000000000")
					End If

					' Group J02 starts at column 166 (1-based), after the 100-character header and
					' the five 13-character J01 fields.
					If T1Reader("tb1_J0211") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0211"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0211"))).ToString("000000000000")
					End If

					If T1Reader("tb1_J0221") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0221"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0221"))).ToString("000000000000")
					End If

					If T1Reader("tb1_J0231") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0231"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0231"))).ToString("000000000000")
					End If

					If T1Reader("tb1_J0232") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0232") * 100000000)).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0232") * 100000000)).ToString("000000000000")
					End If

					If T1Reader("tb1_J0233") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0233"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0233"))).ToString("000000000000")
					End If


					' Group J03 starts at column 231.
					If T1Reader("tb1_J0311") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0311"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0311"))).ToString("000000000000")
					End If

					If T1Reader("tb1_J0321") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0321"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0321"))).ToString("000000000000")
					End If


					If T1Reader("tb1_J0331") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0331"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0331"))).ToString("000000000000")
					End If

					If T1Reader("tb1_J0332") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0332") * 100000000)).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0332") * 100000000)).ToString("000000000000")
					End If

					If T1Reader("tb1_J0333") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0333"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0333"))).ToString("000000000000")
					End If

					' Group J04 starts at column 296.
					If T1Reader("tb1_J0411") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0411"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0411"))).ToString("000000000000")
					End If

					If T1Reader("tb1_J0421") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0421"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0421"))).ToString("000000000000")
					End If


					If T1Reader("tb1_J0431") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0431"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0431"))).ToString("000000000000")
					End If

					If T1Reader("tb1_J0432") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0432") * 100000000)).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0432") * 100000000)).ToString("000000000000")
					End If

					If T1Reader("tb1_J0433") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0433"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0433"))).ToString("000000000000")
					End If


					' Group J05 starts at column 361 and ends at column 425.
					If T1Reader("tb1_J0511") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0511"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0511"))).ToString("000000000000")
					End If

					If T1Reader("tb1_J0521") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0521"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0521"))).ToString("000000000000")
					End If

					If T1Reader("tb1_J0531") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0531"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0531"))).ToString("000000000000")
					End If

					If T1Reader("tb1_J0532") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0532") * 100000000)).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0532") * 100000000)).ToString("000000000000")
					End If

					If T1Reader("tb1_J0533") >= 0 Then
						OUTLINE08kome = OUTLINE08kome & "0" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0533"))).ToString("000000000000")
					Else
						OUTLINE08kome = OUTLINE08kome & "-" & Math.Abs(Decimal.Parse(T1Reader("tb1_J0533"))).ToString("000000000000")
					End If

					' The 25 fields give 100 + 325 = 425 characters, and 599 spaces pad the record
					' to 1024. With CRLF each line is 1026 bytes.
					OUTLINE08kome = OUTLINE08kome & Space(599)
					OUTLINE08kome = OUTLINE08kome & vbCrLf

					sw.Write(OUTLINE08kome)

					' Counts written records; Finally uses the count to keep or delete the file.
					OUTCNT = OUTCNT + 1

				End While

			End If
			' Close flushes the buffered text on the success path; the Dispose in Finally covers
			' the exception path.
			sw.Close()

		Catch ex As Exception

			' Keeps the original exception as InnerException and prefixes the method name. Finally
			' still runs before the exception leaves the method.
			Throw New Exception("DJOY09006 " & ex.Message, ex)

		Finally
			' The file handle must be released before the File.Delete below can remove the file.
			If sw IsNot Nothing Then sw.Dispose()

			' This also runs after an exception: a part-written file with at least one record is
			' kept and counted in JISCNT, while a file with no records is deleted.
			If OUTCNT = 0 And IO.File.Exists(gPATH) = True Then
				System.IO.File.Delete(gPATH)
			Else
				JISCNT = JISCNT + OUTCNT
			End If

			If Not T1Reader Is Nothing Then
				T1Reader.Dispose()
			End If

		End Try

		' Reached only when no exception was thrown.
		DJOY09006 = True

	End Function

	''' <summary>
	''' Returns the input unchanged once Long.TryParse accepts it, so the caller inserts it into SQL
	''' as a bare number. Default parsing allows a sign and surrounding spaces, so "-5" and " 13"
	''' pass as written. An empty string or "1a" throws ArgumentException.
	''' </summary>
	Private Function 数値コード(value As String) As String
		Dim n As Long
		If Not Long.TryParse(value, n) Then
			Throw New ArgumentException("Invalid numeric code: " & value)
		End If
		Return value
	End Function


End Class
