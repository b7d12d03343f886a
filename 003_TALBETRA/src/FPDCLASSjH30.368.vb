' Builds fixed-width output records for a range of fiscal years in one prefecture, optionally
' narrowed to one insurer, and leaves them in the shared JISYFDW array with OUTCNT as the last
' filled record index. One query on JISY07011 selects the qualifying rows. For each row a second
' query on JISY07012 fetches one more figure, and a Refer2 call on the insurer master supplies
' another value. Every value is turned into a padded string and stored by field slot, so callers
' read JISYFDW and OUTCNT only after this call returns. Errors while reading are wrapped with the
' method name and rethrown.
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30
	''' <summary>
	''' The year bounds are spliced into the SQL as quoted strings and compared with BETWEEN, so
	''' both ends are inclusive. The prefecture and insurer codes are spliced as numbers.
	''' </summary>
	Public Function DJOY060121(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
		' Rs walks the outer JISY07011 result. Rs1 holds the JISY07012 result for the current
		' outer row and is replaced on each row.
		Dim Rs As OdbcDataReader = Nothing
		Dim Rs1 As OdbcDataReader = Nothing
		' SQLtxt holds the outer query, and SQLtxtB is rebuilt for every outer row.
		Dim SQLtxt As String = ""
		Dim SQLtxtB As String = ""
		' -1 means no records; each row read raises it first, so it always holds the last filled
		' record index.
		OUTCNT = -1
		' Discards any earlier results and leaves 201 field slots for one record. With no rows the
		' array still has one empty record column while OUTCNT stays -1, so callers must go by
		' OUTCNT rather than by the array bound.
		ReDim JISYFDW(200, 0)
		' SQL文の設定(Where句以外)
		SQLtxt = "Select "
		SQLtxt &= " tb1.NENDO As tb1_NENDO"
		SQLtxt &= ", tb1.TCD As tb1_TCD"
		SQLtxt &= ", tb1.HCD As tb1_HCD"
		SQLtxt &= ", tb1.J2021 As tb1_J2021"
		SQLtxt &= ", tb1.J2031 As tb1_J2031"
		SQLtxt &= ", tb1.J200101 As tb1_J200101"
		SQLtxt &= ", tb1.J204101 As tb1_J204101"
		SQLtxt &= ", tb1.J204401 As tb1_J204401"
		SQLtxt &= ", tb1.J204501 As tb1_J204501"
		SQLtxt &= ", tb1.J200102 As tb1_J200102"
		SQLtxt &= ", tb1.J204102 As tb1_J204102"
		SQLtxt &= ", tb1.J204402 As tb1_J204402"
		SQLtxt &= ", tb1.J204502 As tb1_J204502"
		SQLtxt &= ", tb1.J200103 As tb1_J200103"
		SQLtxt &= ", tb1.J204103 As tb1_J204103"
		SQLtxt &= ", tb1.J204403 As tb1_J204403"
		SQLtxt &= ", tb1.J204503 As tb1_J204503"
		SQLtxt &= ", tb1.J200104 As tb1_J200104"
		SQLtxt &= ", tb1.J204104 As tb1_J204104"
		SQLtxt &= ", tb1.J204404 As tb1_J204404"
		SQLtxt &= ", tb1.J204504 As tb1_J204504"
		SQLtxt &= ", tb1.J200105 As tb1_J200105"
		SQLtxt &= ", tb1.J204105 As tb1_J204105"
		SQLtxt &= ", tb1.J204405 As tb1_J204405"
		SQLtxt &= ", tb1.J204505 As tb1_J204505"
		SQLtxt &= ", tb1.J200106 As tb1_J200106"
		SQLtxt &= ", tb1.J204106 As tb1_J204106"
		SQLtxt &= ", tb1.J204406 As tb1_J204406"
		SQLtxt &= ", tb1.J204506 As tb1_J204506"
		SQLtxt &= ", tb1.J200107 As tb1_J200107"
		SQLtxt &= ", tb1.J204107 As tb1_J204107"
		SQLtxt &= ", tb1.J204407 As tb1_J204407"
		SQLtxt &= ", tb1.J204507 As tb1_J204507"
		SQLtxt &= ", tb1.NENDO  As tb1_NENDO "
		SQLtxt &= ", tb1.TCD  As tb1_TCD "
		SQLtxt &= ", tb1.HCD  As tb1_HCD "
		SQLtxt &= ", tb1.J2201 As tb1_J2201"
		SQLtxt &= ", tb1.J2205 As tb1_J2205"
		SQLtxt &= ", tb1.J2211 As tb1_J2211"
		SQLtxt &= ", tb1.J2215 As tb1_J2215"
		' Both branches below keep only rows whose insurer exists in the insurer master for the
		' same prefecture, whose report master J_FPD is 1, whose HCD is outside 901 to 914, and
		' whose DIV is 01.
		SQLtxt &= " from JISY07011 As tb1 "
		' An empty insurer number selects every insurer in the prefecture.
		If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
			' Year bounds have quotes doubled; the prefecture passes through Val, so non-numeric
			' input becomes 0.
			SQLtxt &= " where " _
				& " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
				& " and  " _
				& " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
				& " and  " _
				& " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
				& " and  " _
				& " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
				& " and  " _
				& " HCD=tb1.HCD)=1" _
				& " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
				& " and  " _
				& " tb1.DIV=01"
		Else
			' The insurer code also passes through Val, so leading zeros are dropped and
			' non-numeric input becomes 0; for example, "012" is matched as 12.
			SQLtxt &= " where " _
				& " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " _
				& " and  " _
				& " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " _
				& " and  " _
				& " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
				& " and  " _
				& " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
				& " and  " _
				& " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
				& " and  " _
				& " HCD=tb1.HCD)=1" _
				& " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
				& " and  " _
				& " tb1.DIV=01 "
		End If
		' Failures leave by exception, so a completed call always returns True.
		DJOY060121 = False
		' The loop runs once; Exit Do leaves it on success and errors are rethrown.
		Do
			Try
				' 読込開始
				Rs = dbj.ExecuteSql2(SQLtxt)
				' Rows become records in reader order, and the query has no ORDER BY, so record
				' order is whatever the database returns.
				If Rs.HasRows Then
					While Rs.Read
						' The year column must convert to a Date here. The value keys the second
						' query and also supplies the two-digit year at slot 0.
						Dim dateNENDO As Date = Rs.Item("tb1_NENDO")
						SQLtxtB = ""
						SQLtxtB &= "SELECT t1.J2191 As t1_J2191"
						SQLtxtB &= " FROM JISY07012 As t1"
						' The year is written back as yyyy/MM/dd, and in a .NET custom format the
						' slash is the current culture's date separator, so the literal depends on
						' the machine's culture settings. The prefecture and insurer values are
						' spliced as read from Rs.
						SQLtxtB &= " WHERE " _
							& " t1.NENDO='" & dateNENDO.ToString("yyyy/MM/dd") & "'" _
							& " AND " _
							& "t1.TCD=" & Rs.Item("tb1_TCD") _
							& " AND " _
							& "t1.HCD=" & Rs.Item("tb1_HCD")
						SQLtxtB &= " AND t1.DIV=01"
						' Closes the previous row's inner reader before opening the next one, so
						' at most one inner reader is open alongside Rs.
						If Rs1 IsNot Nothing Then Rs1.Dispose()
						Rs1 = dbj.ExecuteSql2(SQLtxtB)
						Dim varMin(1) As String
						varMin(0) = "0"
						' Part stays "0" when there is no matching row or the value is null.
						If Rs1.HasRows AndAlso Rs1.Read() AndAlso (Not IsDBNull(Rs1.Item("t1_J2191"))) Then
							' Only the first matching JISY07012 row is read, and any further rows
							' are ignored.
							varMin(0) = Rs1.Item("t1_J2191")
						End If
						Dim Part As String = varMin(0)
						' OUTCNT is raised before the ReDim so the new record index is also the
						' new upper bound; the first row gives index 0.
						OUTCNT += 1
						' ReDim Preserve can only grow the last dimension, so records run along
						' the second index and field slots along the first.
						ReDim Preserve JISYFDW(200, OUTCNT)
						' Only the two-digit year of the fiscal-year date is written.
						JISYFDW(0, OUTCNT) = Date.Parse(Rs.Item("tb1_NENDO")).ToString("yy")
						' Prefecture is written as 2 digits and insurer as 3, e.g. 5 gives "05"
						' and "005".
						JISYFDW(1, OUTCNT) = Val(Rs.Item("tb1_TCD")).ToString("00")
						JISYFDW(2, OUTCNT) = Val(Rs.Item("tb1_HCD")).ToString("000")
						' Every record carries the constant "01" in slot 3.
						JISYFDW(3, OUTCNT) = "01"
						' Today's date goes into every record, so output differs between run days.
						JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
						' The insurer master is looked up by insurer and prefecture codes and written as
						' one digit.
						JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Rs.Item("tb1_HCD") & " and TCD=" & Rs.Item("tb1_TCD"))).ToString("0")
						' Slots 7 to 46 are never assigned and stay Nothing.
						JISYFDW(6, OUTCNT) = New String(" "c, 84)
						' Amount fields are 13 characters: a sign character ("0" or "-") then the
						' absolute value in 12 zero-padded digits, e.g. -1234 gives
						' "-000000001234" and 1234 gives "0000000001234"; values over 12 digits
						' make a longer field.
						JISYFDW(77, OUTCNT) = If(Rs.Item("tb1_J2021") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J2021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J2021"))).ToString("000000000000"))
						' Slots 77 and 78 take the two single totals ahead of the grouped fields.
						' Every signed amount below uses the same 13-character form.
						JISYFDW(78, OUTCNT) = If(Rs.Item("tb1_J2031") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J2031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J2031"))).ToString("000000000000"))
						' Text fields are right-padded with spaces to 10 as measured by LenB;
						' values already 10 or more pass through untruncated.
						JISYFDW(47, OUTCNT) = If(LenB(Rs.Item("tb1_J200101")) < 10, Rs.Item("tb1_J200101") & New String(" "c, 10 - LenB(Rs.Item("tb1_J200101"))), Rs.Item("tb1_J200101"))
						' Group n (1 to 7) writes its text column to slot 46+n and its three
						' figures to slots 79+3(n-1) through 81+3(n-1). For example, group 2 fills
						' slot 48 and slots 82, 83 and 84, and group 7 fills slot 53 and slots 97
						' to 99.
						JISYFDW(79, OUTCNT) = If(Rs.Item("tb1_J204101") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204101"))).ToString("000000000000"))
						' This figure is scaled by 100000 and always written with a "0" sign, e.g.
						' 0.12345 becomes "0000000012345".
						JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204401") * 100000)).ToString("000000000000").ToString
						JISYFDW(81, OUTCNT) = If(Rs.Item("tb1_J204501") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204501"))).ToString("000000000000"))
						JISYFDW(48, OUTCNT) = If(LenB(Rs.Item("tb1_J200102")) < 10, Rs.Item("tb1_J200102") & New String(" "c, 10 - LenB(Rs.Item("tb1_J200102"))), Rs.Item("tb1_J200102"))
						JISYFDW(82, OUTCNT) = If(Rs.Item("tb1_J204102") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204102"))).ToString("000000000000"))
						' As with slot 80, the scaled value is formatted with no decimals, so any
						' fraction left after scaling is rounded. For example, 0.123456 scales to
						' 12345.6 and is written as "0000000012346".
						JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204402") * 100000)).ToString("000000000000").ToString
						JISYFDW(84, OUTCNT) = If(Rs.Item("tb1_J204502") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204502"))).ToString("000000000000"))
						JISYFDW(49, OUTCNT) = If(LenB(Rs.Item("tb1_J200103")) < 10, Rs.Item("tb1_J200103") & New String(" "c, 10 - LenB(Rs.Item("tb1_J200103"))), Rs.Item("tb1_J200103"))
						JISYFDW(85, OUTCNT) = If(Rs.Item("tb1_J204103") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204103"))).ToString("000000000000"))
						JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204403") * 100000)).ToString("000000000000").ToString
						JISYFDW(87, OUTCNT) = If(Rs.Item("tb1_J204503") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204503"))).ToString("000000000000"))
						JISYFDW(50, OUTCNT) = If(LenB(Rs.Item("tb1_J200104")) < 10, Rs.Item("tb1_J200104") & New String(" "c, 10 - LenB(Rs.Item("tb1_J200104"))), Rs.Item("tb1_J200104"))
						JISYFDW(88, OUTCNT) = If(Rs.Item("tb1_J204104") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204104"))).ToString("000000000000"))
						JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204404") * 100000)).ToString("000000000000").ToString
						JISYFDW(90, OUTCNT) = If(Rs.Item("tb1_J204504") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204504"))).ToString("000000000000"))
						JISYFDW(51, OUTCNT) = If(LenB(Rs.Item("tb1_J200105")) < 10, Rs.Item("tb1_J200105") & New String(" "c, 10 - LenB(Rs.Item("tb1_J200105"))), Rs.Item("tb1_J200105"))
						JISYFDW(91, OUTCNT) = If(Rs.Item("tb1_J204105") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204105"))).ToString("000000000000"))
						JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204405") * 100000)).ToString("000000000000").ToString
						JISYFDW(93, OUTCNT) = If(Rs.Item("tb1_J204505") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204505"))).ToString("000000000000"))
						JISYFDW(52, OUTCNT) = If(LenB(Rs.Item("tb1_J200106")) < 10, Rs.Item("tb1_J200106") & New String(" "c, 10 - LenB(Rs.Item("tb1_J200106"))), Rs.Item("tb1_J200106"))
						JISYFDW(94, OUTCNT) = If(Rs.Item("tb1_J204106") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204106"))).ToString("000000000000"))
						JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204406") * 100000)).ToString("000000000000").ToString
						JISYFDW(96, OUTCNT) = If(Rs.Item("tb1_J204506") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204506"))).ToString("000000000000"))
						JISYFDW(53, OUTCNT) = If(LenB(Rs.Item("tb1_J200107")) < 10, Rs.Item("tb1_J200107") & New String(" "c, 10 - LenB(Rs.Item("tb1_J200107"))), Rs.Item("tb1_J200107"))
						JISYFDW(97, OUTCNT) = If(Rs.Item("tb1_J204107") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204107"))).ToString("000000000000"))
						JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204407") * 100000)).ToString("000000000000").ToString
						JISYFDW(99, OUTCNT) = If(Rs.Item("tb1_J204507") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J204507"))).ToString("000000000000"))
						' Part is a string and is compared with 0 through late-bound numeric
						' conversion. With the "0" default this field becomes "0000000000000".
						JISYFDW(100, OUTCNT) = If(Part >= 0, "0" & Math.Abs(Decimal.Parse(Part)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Part)).ToString("000000000000"))
						' Slots 101 to 104 take J2201, J2205, J2211 and J2215 in that order.
						' Within this method, slots 54 to 76 and 105 to 200 are never assigned.
						JISYFDW(101, OUTCNT) = If(Rs.Item("tb1_J2201") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J2201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J2201"))).ToString("000000000000"))
						JISYFDW(102, OUTCNT) = If(Rs.Item("tb1_J2205") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J2205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J2205"))).ToString("000000000000"))
						JISYFDW(103, OUTCNT) = If(Rs.Item("tb1_J2211") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J2211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J2211"))).ToString("000000000000"))
						JISYFDW(104, OUTCNT) = If(Rs.Item("tb1_J2215") >= 0, "0" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J2215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Rs.Item("tb1_J2215"))).ToString("000000000000"))
					End While
				End If
				Exit Do
			Catch ex As Exception
				' The method name is prefixed to the message and the original exception kept as
				' inner.
				Throw New Exception("DJOY060121 " & ex.Message, ex)
			Finally
				' Runs on success and failure alike, closing the inner reader first and then the
				' outer one. If an error is rethrown, OUTCNT and JISYFDW still hold the records
				' stored before the failure, because neither is reset.
				If Rs1 IsNot Nothing Then Rs1.Dispose()
				If Not Rs Is Nothing Then
					Rs.Dispose()
				End If
			End Try
		Loop
		' On this path OUTCNT + 1 equals the number of records built.
		DJOY060121 = True
	End Function
End Class
