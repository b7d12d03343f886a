' Builds fixed-width output records for report "08" from the JISY08F21D and JISY08F22D tables. The
' function selects DIV 35 rows for a fiscal-year range and a prefecture, optionally narrowed to
' one insurer. For each row it reads the DIV 36 row with the same year, prefecture and insurer,
' and the JISY08F22D row with the same keys. It then formats those counts and amounts into
' numbered slots of a new column of the shared JISYFDW array. OUTCNT, the shared column counter,
' advances once per record, so each call appends after whatever columns earlier calls left.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Globalization


Partial Public Class FPDCLASSjH30
	
	''' <summary>
	''' Parses the text as a whole number in the invariant culture and writes it back without
	''' padding, so "07" becomes "7". Leading or trailing spaces and a sign are accepted. Anything
	''' else throws FormatException or OverflowException, so only digits ever reach the SQL text.
	''' </summary>
	Private Shared Function NumericLiteral3(ByVal value As String) As String
		Return Long.Parse(value, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
	End Function
	
	''' <summary>
	''' The start and end years are compared as strings against NENDO. The insurer number is
	''' optional: empty means every insurer in the prefecture. The function returns True whenever it
	''' completes; any failure inside the query loop is thrown as an exception rather than returned
	''' as False.
	''' </summary>
	Function DJOY07023F08(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
		Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
		Dim rs2 As System.Data.Odbc.OdbcDataReader = Nothing
		Dim sql As String = ""
		Dim sql2 As String = ""
		
		sql = "Select " 
		sql = sql & " tb1.NENDO As tb1_NENDO"
		sql = sql & ", tb1.TCD As tb1_TCD"
		sql = sql & ", tb1.HCD As tb1_HCD"
		
		sql = sql & ", tb1.J0001 As tb1_J0001"
		sql = sql & ", tb1.J0011 As tb1_J0011"
		sql = sql & ", tb1.J0012 As tb1_J0012"
		sql = sql & ", tb1.J0013 As tb1_J0013"
		sql = sql & ", tb1.J0014 As tb1_J0014"
		sql = sql & ", tb1.J0015 As tb1_J0015"
		
		sql = sql & ", tb1.J0017 As tb1_J0017"
		sql = sql & ", tb1.J0018 As tb1_J0018"
		sql = sql & ", tb1.J0019 As tb1_J0019"
		sql = sql & ", tb1.NENDO  As tb1_NENDO " 
		sql = sql & ", tb1.TCD  As tb1_TCD " 
		sql = sql & ", tb1.HCD  As tb1_HCD " 
		sql = sql & " from JISY08F21D As tb1 "
		
		' Both branches build the same filter, except that the Else branch adds an exact HCD match
		' for the given insurer.
		If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
			sql = sql & " where " 
			' Doubling each single quote keeps a quote inside a year string from ending the SQL
			' literal early.
			sql = sql & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " 
			sql = sql & " and  " 
			' This runs before the Try, so a non-numeric prefecture or insurer number throws a
			' plain FormatException here and no query is sent.
			sql = sql & " tb1.TCD=" & NumericLiteral3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " 
			
			sql = sql & " and  " 
			sql = sql & " tb1.DIV=35" 
			sql = sql & " and  " 
			sql = sql & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " 
			sql = sql & " and  " 
			sql = sql & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " 
			sql = sql & " and  " 
			sql = sql & " HCD=tb1.HCD)=1 and " 
			' Insurer codes 901 to 914 are left out; they are compared as quoted strings, unlike
			' the numeric HCD match above.
			sql = sql & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
		Else
			sql = sql & " where " 
			sql = sql & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " 
			sql = sql & " and  " 
			sql = sql & " tb1.TCD=" & NumericLiteral3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " 
			sql = sql & " and  " 
			sql = sql & " tb1.HCD=" & NumericLiteral3(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  " 
			sql = sql & " and  " 
			sql = sql & " tb1.DIV=35" 
			sql = sql & " and  " 
			sql = sql & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " 
			sql = sql & " and  " 
			sql = sql & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " 
			sql = sql & " and  " 
			sql = sql & " HCD=tb1.HCD)=1 and " 
			sql = sql & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
		End If
		DJOY07023F08 = False
		
		Try
			
			rs = dbj.ExecuteSql2(sql)
			
			
			' When no DIV 35 row matches, nothing is appended and OUTCNT is left unchanged.
			If rs.HasRows Then
				While rs.Read
					Dim wNENDO As Date
					' The year is held as a Date so that it can be written back as a literal in
					' the lookups below.
					wNENDO = rs("tb1_NENDO")
					
					sql2 = ""
					sql2 = sql2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
					sql2 = sql2 & " FROM JISY08F21D As t1"
					' In a custom format string "/" is replaced by the current culture's date
					' separator, so the literal depends on the machine's culture. The prefecture
					' and insurer values go into the SQL unquoted, exactly as the outer reader
					' returns them.
					sql2 = sql2 & " WHERE  t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs("tb1_TCD") & " AND t1.HCD=" & rs("tb1_HCD")
					' The companion row is DIV 36, one above the DIV 35 row being processed.
					sql2 = sql2 & " AND t1.DIV=1+35"
					' Disposing the previous inner reader before each new query leaves at most one
					' inner reader open; the last one is released in the Finally block.
					If rs2 IsNot Nothing Then rs2.Dispose()
					rs2 = dbj.ExecuteSql2(sql2)
					' Slots 1 to 8 start as "0", so a missing DIV 36 row or a NULL column formats
					' as zero. Slot 0 is not preset, and slot 9 is never used.
					Dim tb1 As String() = New String(9) {} 
					For k As Integer = 1 To 8
						tb1(k) = "0"
					Next
					' Only the first matching row is read; any further rows with the same keys are
					' ignored.
					If rs2.HasRows Then
						rs2.Read()
						
						If Not IsDBNull(rs2("t1_J0001")) Then
							tb1(0) = rs2("t1_J0001")
						End If
						If Not IsDBNull(rs2("t1_J0011")) Then
							tb1(1) = rs2("t1_J0011")
						End If
						If Not IsDBNull(rs2("t1_J0012")) Then
							tb1(2) = rs2("t1_J0012")
						End If
						If Not IsDBNull(rs2("t1_J0013")) Then
							tb1(3) = rs2("t1_J0013")
						End If
						If Not IsDBNull(rs2("t1_J0014")) Then
							tb1(4) = rs2("t1_J0014")
						End If
						If Not IsDBNull(rs2("t1_J0015")) Then
							tb1(5) = rs2("t1_J0015")
						End If
						
						If Not IsDBNull(rs2("t1_J0017")) Then
							tb1(6) = rs2("t1_J0017")
						End If
						If Not IsDBNull(rs2("t1_J0018")) Then
							tb1(7) = rs2("t1_J0018")
						End If
						If Not IsDBNull(rs2("t1_J0019")) Then
							tb1(8) = rs2("t1_J0019")
						End If
					End If

					' JISY08F22D is looked up by year, prefecture and insurer only, with no DIV
					' filter.
					sql2 = ""
					sql2 = sql2 & "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
					sql2 = sql2 & " FROM JISY08F22D As t1"
					sql2 = sql2 & " WHERE  t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & rs("tb1_TCD") & " AND t1.HCD=" & rs("tb1_HCD")
					If rs2 IsNot Nothing Then rs2.Dispose()
					rs2 = dbj.ExecuteSql2(sql2)
					' Slots 0 to 6 are preset to "0" for the same reason as tb1; slot 7 is unused.
					Dim tb2 As String() = New String(7) {}
					For k As Integer = 0 To 6
						tb2(k) = "0"
					Next
					If rs2.HasRows Then
						rs2.Read()

						If Not IsDBNull(rs2("t1_J4501")) Then
							tb2(0) = rs2("t1_J4501")
						End If
						If Not IsDBNull(rs2("t1_J4502")) Then
							tb2(1) = rs2("t1_J4502")
						End If
						If Not IsDBNull(rs2("t1_J4503")) Then
							tb2(2) = rs2("t1_J4503")
						End If
						If Not IsDBNull(rs2("t1_J4504")) Then
							tb2(3) = rs2("t1_J4504")
						End If
						If Not IsDBNull(rs2("t1_J4505")) Then
							tb2(4) = rs2("t1_J4505")
						End If
						If Not IsDBNull(rs2("t1_J4508")) Then
							tb2(5) = rs2("t1_J4508")
						End If
						If Not IsDBNull(rs2("t1_J4509")) Then
							tb2(6) = rs2("t1_J4509")
						End If
					End If

					' With no DIV 36 or JISY08F22D row, or a NULL amount, these amounts keep "0".
					Dim wJ0001 As String = ""
					Dim wJ0011 As String = ""
					Dim wJ0012 As String = ""
					Dim wJ0013 As String = ""
					Dim wJ0014 As String = ""
					Dim wJ0015 As String = ""
					Dim wJ0017 As String = ""
					Dim wJ0018 As String = ""
					Dim wJ0019 As String = ""

					' Slot order follows the SELECT list: slot 0 is J0001, slots 1 to 5 are J0011
					' to J0015, and slots 6 to 8 are J0017 to J0019.
					wJ0001 = tb1(0)
					wJ0011 = tb1(1)
					wJ0012 = tb1(2)
					wJ0013 = tb1(3)
					wJ0014 = tb1(4)
					wJ0015 = tb1(5)

					wJ0017 = tb1(6)
					wJ0018 = tb1(7)
					wJ0019 = tb1(8)

					Dim wJ100501 As String = ""
					Dim wJ100502 As String = ""
					Dim wJ100503 As String = ""
					Dim wJ100504 As String = ""
					Dim wJ100505 As String = ""
					Dim wJ100506 As String = ""
					Dim wJ100507 As String = ""

					wJ100501 = tb2(0)
					wJ100502 = tb2(1)
					wJ100503 = tb2(2)
					wJ100504 = tb2(3)
					wJ100505 = tb2(4)
					wJ100506 = tb2(5)
					wJ100507 = tb2(6)

					' Columns are numbered from OUTCNT + 1, so the first record of an empty run
					' lands in column 1.
					OUTCNT = OUTCNT + 1
					' ReDim Preserve can only grow the last dimension, so the first bound must
					' stay 200 on every call for the existing data to survive.
					ReDim Preserve JISYFDW(200, OUTCNT)

					' "yy" keeps the last two digits of the year, so a NENDO of 2016-04-01 gives
					' "16".
					JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy") '[年度]
					' Val turns the code into a number before padding, so a prefecture of 7
					' becomes "07" and an insurer of 1 becomes "001" on the next line.
					JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00") '[都道府県]
					JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000") '[保険者]
					JISYFDW(3, OUTCNT) = "08" '[帳票]
					JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '[作成年月日]
					' The insurer's DIV is read from the insurer master for the same HCD and TCD
					' and written as a single unpadded number.
					JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0") '[H17.1添付資料41f]
					JISYFDW(6, OUTCNT) = Space(84) '[H17.1添付資料41f]

					' LenB measures length in bytes, so the count is padded with spaces on the
					' right to 10 bytes. A value that is already 10 bytes or longer is kept as is.
					JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & Space(10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001")) '[一般被保険者数(世帯主)]
					' Each amount field is a sign character followed by 12 zero-padded digits of
					' the absolute value, so 5678 gives "0000000005678" and -1234 gives
					' "-000000001234". The integer format rounds away any fraction, and values
					' longer than 12 digits are not cut short.
					JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000")) '[一般療養給付費（世帯主）]
					JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000")) '[こう弁]
					JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000")) '[8]
					JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000")) '[高額療養費]
					JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000")) '[食事]
					' J0017 is scaled by 100000 before formatting, so 0.12345 is written as
					' "0000000012345".
					JISYFDW(82, OUTCNT) = If(rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000")) '[11]
					JISYFDW(83, OUTCNT) = If(rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000")) '[12]
					JISYFDW(84, OUTCNT) = If(rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000")) '[13(世帯主)]

					' Slots 48 and 85 to 92 repeat the layout of 47 and 77 to 84, but take their
					' values from the DIV 36 row rather than the DIV 35 row.
					JISYFDW(48, OUTCNT) = If(LenB(wJ0001) < 10, wJ0001 & Space(10 - LenB(wJ0001)), wJ0001) '[一般被保険者数(家族)]

					' With Option Strict Off, comparing the string to 0 converts it to a number
					' first, so a non-numeric value throws here.
					JISYFDW(85, OUTCNT) = If(wJ0011 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0011)).ToString("000000000000")) '[一般療養給付費（家族）]
					JISYFDW(86, OUTCNT) = If(wJ0012 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0012)).ToString("000000000000")) '[こう弁]
					JISYFDW(87, OUTCNT) = If(wJ0013 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0013)).ToString("000000000000")) '[8]
					JISYFDW(88, OUTCNT) = If(wJ0014 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0014)).ToString("000000000000")) '[高額療養費]
					JISYFDW(89, OUTCNT) = If(wJ0015 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0015)).ToString("000000000000")) '[食事]

					' The same 100000 scaling as slot 82 applies to the DIV 36 value.
					JISYFDW(90, OUTCNT) = If(wJ0017 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0017 * 100000)).ToString("000000000000")) '[11]
					JISYFDW(91, OUTCNT) = If(wJ0018 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0018)).ToString("000000000000")) '[12]
					JISYFDW(92, OUTCNT) = If(wJ0019 >= 0, "0" & Math.Abs(Decimal.Parse(wJ0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ0019)).ToString("000000000000")) '[13(家族)]

					' Slots 93 to 99 take the seven JISY08F22D columns in SELECT order, formatted
					' like the other amounts.
					JISYFDW(93, OUTCNT) = If(wJ100501 >= 0, "0" & Math.Abs(Decimal.Parse(wJ100501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ100501)).ToString("000000000000")) '[一般療養給付費（一般）]
					JISYFDW(94, OUTCNT) = If(wJ100502 >= 0, "0" & Math.Abs(Decimal.Parse(wJ100502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ100502)).ToString("000000000000")) '[一般療養給付費（退職）]
					JISYFDW(95, OUTCNT) = If(wJ100503 >= 0, "0" & Math.Abs(Decimal.Parse(wJ100503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ100503)).ToString("000000000000")) '[+j5021（世帯主）+j5022（世帯主）
					JISYFDW(96, OUTCNT) = If(wJ100504 >= 0, "0" & Math.Abs(Decimal.Parse(wJ100504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ100504)).ToString("000000000000")) '[4(こう弁−世帯主)]
					JISYFDW(97, OUTCNT) = If(wJ100505 >= 0, "0" & Math.Abs(Decimal.Parse(wJ100505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ100505)).ToString("000000000000")) '[5(高額療養費 −世帯主)]
					JISYFDW(98, OUTCNT) = If(wJ100506 >= 0, "0" & Math.Abs(Decimal.Parse(wJ100506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ100506)).ToString("000000000000")) '[5023（食事-世帯主）]
					JISYFDW(99, OUTCNT) = If(wJ100507 >= 0, "0" & Math.Abs(Decimal.Parse(wJ100507)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ100507)).ToString("000000000000")) '[6(支給件数−世帯主)]

				End While
			End If
		Catch ex As Exception
			' The original exception is kept as the inner exception, and its message is prefixed
			' with the function name.
			Throw New Exception("DJOY07023F08 " & ex.Message, ex)
		Finally
			' The Finally block runs on both success and failure, so both readers are released
			' even when a row fails to format.
			If rs2 IsNot Nothing Then rs2.Dispose()
			' The readers are disposed here.
			If Not rs Is Nothing Then
				rs.Dispose()
			End If

		End Try

		' Reaching this line means every matched row was appended without an exception.
		DJOY07023F08 = True
	End Function
End Class
