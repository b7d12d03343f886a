' Copies records from the two-dimensional array JISYFDW2 into table JISY07001, one row per
' qualifying record, by updating the row with a matching CHKKEY and inserting it when the update
' reports no rows. A record qualifies when its field 7 is "Y06004", its field 3 is "01", its year
' falls within the caller's start and end dates, and its field 2 passes the ワーク有 check against
' 保険者マスタ for the given TCD with SEL=1. Each record carries nine repeating groups of four fields.
' Each group becomes one code column, three two-character slices of that code, a name looked up
' through Refer from 附表事業名, and three numeric columns. Any failure is rethrown with the method
' name prefixed.
Option Explicit On
Imports System.Data.SqlClient
Imports System.Web.HttpServerUtility

Partial Public Class FPDCLASSjH30
	'査察指導
	Public Function DJIY0600411(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
		' The result stays False only on the early return for a missing JISYFDW2. Once the loop
		' completes without an exception, the method returns True, even if no record qualified.
		Dim r As Boolean = False
		Try
			' JISYFDW2 is shared class state and must be filled before this method is called. When
			' it is Nothing, nothing is written and the caller gets False.
			If JISYFDW2 Is Nothing Then
				Return False
			End If
			' One SQL string is reused for each record's UPDATE and then, if needed, its INSERT.
			' It is reset before each statement is built.
			Dim sSql As String = ""
			'JISYFDW2筆数分処理
			For intI As Integer = 0 To JISYFDW2.GetLength(1) - 1
				' The first index of JISYFDW2 is the field number and the second is the record, so
				' the loop walks records. dtJISYFDW holds the record's year start as a date
				' converted to text, and that text is both compared and written into the SQL.
				Dim dtJISYFDW As String
				' A Nothing or empty year field ends the whole loop rather than skipping the
				' record, so every record after the first blank one is ignored.
				If JISYFDW2(0, intI) Is Nothing OrElse JISYFDW2(0, intI) = "" Then
					Exit For
				End If
				' Field 0 holds a year relative to 2000. For example, "21" gives Val 21, plus 2000
				' is 2021, which formats as "20210101". A non-numeric field gives Val 0 and so
				' "20000101".
				Dim wNENDO As String = (Val(JISYFDW2(0, intI)) + 2000).ToString("0000") + "0101"
				' The yyyyMMdd text is rebuilt as "yyyy/MM/dd" so Date.Parse reads it
				' unambiguously. The parsed date is then stored back into a String variable in the
				' current culture's date format.
				dtJISYFDW = Date.Parse(wNENDO.Substring(0, 4) & "/" & wNENDO.Substring(4, 2) & "/" & wNENDO.Substring(6, 2))
				' Both date bounds are inclusive and are converted with CDate, so g開始年度 and g終了年度
				' must be date text that CDate accepts. All four conditions are evaluated with
				' And, so the field 7 and field 3 tests do not short-circuit the date conversions.
				If JISYFDW2(7, intI) = "Y06004" And JISYFDW2(3, intI) = "01" And CDate(dtJISYFDW) >= CDate(g開始年度) And CDate(dtJISYFDW) <= CDate(g終了年度) Then
					Dim wTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
					' The division value 3 is kept as text here only so it can be formatted as
					' "03" in the key. The SQL below writes the literal 3 directly.
					Dim wDIV As String = 3
					' The key is the year, six zeros, the TCD parameter as given, field 2 as three
					' digits, and the division as two digits. For example, year 2021, TCD "13" and
					' field 2 "5" give "2021" & "000000" & "13" & "005" & "03" =
					' "20210000001300503". Because TCD is not padded, its length changes the key's
					' length.
					Dim wCHKKEY As String = Date.Parse(dtJISYFDW).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, intI)).ToString("000") & Integer.Parse(wDIV).ToString("00")
					' Only records whose field 2 passes ワーク有 against 保険者マスタ (column HCD, filtered
					' by this TCD and SEL=1) are written. All other qualifying records are
					' silently skipped.
					If ワーク有(JISYFDW2(2, intI), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then
						' The nine group code fields sit every four columns, at 10, 14, 18 and so
						' on up to 42. Each group's three following fields (11–13, 15–17, …,
						' 43–45) hold its numeric values.
						Dim w200101 As String = JISYFDW2(10, intI)
						Dim w200201 As String = JISYFDW2(14, intI)
						Dim w200301 As String = JISYFDW2(18, intI)
						Dim w200401 As String = JISYFDW2(22, intI)
						Dim w200501 As String = JISYFDW2(26, intI)
						Dim w200601 As String = JISYFDW2(30, intI)
						Dim w200701 As String = JISYFDW2(34, intI)
						Dim w200801 As String = JISYFDW2(38, intI)
						Dim w200901 As String = JISYFDW2(42, intI)
						' The UPDATE sets every column, including the key columns, so an existing
						' row is fully overwritten by the latest matching record. If two records
						' produce the same CHKKEY, the later one wins.
						sSql = ""
						sSql = sSql & "UPDATE JISY07001"
						sSql = sSql & "   SET "
						' NENDO is written as quoted date text, so the database must be able to
						' parse the culture-formatted date produced above.
						sSql = sSql & "NENDO = " & "'" & dtJISYFDW & "'"
						sSql = sSql & ",TUKI = null"
						' TCD and HCD are written unquoted, so they reach the database as numeric
						' literals. A three-digit HCD such as "005" is therefore stored as the
						' number 5 if the column is numeric.
						sSql = sSql & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
						sSql = sSql & ",HCD = " & Val(JISYFDW2(2, intI)).ToString("000")
						sSql = sSql & ",DIV = " & 3
						' The key is escaped with EscapeSqlText like the other text values. The
						' same escaped key is used in the WHERE clause below, so the UPDATE
						' matches exactly the row this record would insert.
						sSql = sSql & ",CHKKEY = " & "'" & EscapeSqlText(wCHKKEY) & "'"
						' Val returns 0 for blank or non-numeric text, so a missing amount is
						' written as 0 rather than NULL.
						sSql = sSql & ",J2021 = " & Val(JISYFDW2(8, intI))
						sSql = sSql & ",J2031 = " & Val(JISYFDW2(9, intI))
						' The full code is written as-is. The next three columns take
						' two-character slices of the same code at positions 1, 3 and 5, for
						' example "010203" gives "01", "02" and "03".
						sSql = sSql & ",J200101 = " & "'" & EscapeSqlText(JISYFDW2(10, intI)) & "'"
						' The blank test uses Trim but Mid slices the untrimmed text, so leading
						' spaces shift the slices. A code shorter than six characters yields
						' shorter or empty slices, because Mid does not fail past the end.
						sSql = sSql & ",J200201 = " & "'" & EscapeSqlText(If(Not w200101.Trim = "", Mid(w200101, 1, 2), "")) & "'"
						sSql = sSql & ",J200301 = " & "'" & EscapeSqlText(If(Not w200101.Trim = "", Mid(w200101, 3, 2), "")) & "'"
						sSql = sSql & ",J200401 = " & "'" & EscapeSqlText(If(Not w200101.Trim = "", Mid(w200101, 5, 2), "")) & "'"
						' The name lookup runs only for a non-blank code. A blank code writes an
						' empty name instead of querying 附表事業名.
						If Not wNENDO.Trim = "" And Not w200101.Trim = "" Then
							' The name is taken from the 中名称 column of 附表事業名 for this year with
							' 区分=2 and the trimmed code. The result is escaped before being
							' embedded, like every other text value.
							sSql = sSql & ",J204001 = " & "'" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200101.Trim) & "'")) & "'"
						Else
							sSql = sSql & ",J204001 = " & "''"
						End If
						sSql = sSql & ",J204101 = " & Val(JISYFDW2(11, intI))
						' The fourth value in each group is stored scaled down by 10^5. For
						' example, "1234567" becomes 12.34567. The result is a Double concatenated
						' as text into the SQL.
						sSql = sSql & ",J204401 = " & Val(JISYFDW2(12, intI)) / 10 ^ (5)
						sSql = sSql & ",J204501 = " & Val(JISYFDW2(13, intI))
						' Groups 2 through 9 repeat the same pattern as group 1, with both the
						' source field index and the column suffix advancing for each group.
						sSql = sSql & ",J200102 = " & "'" & EscapeSqlText(JISYFDW2(14, intI)) & "'"
						sSql = sSql & ",J200202 = " & "'" & EscapeSqlText(If(Not w200201.Trim = "", Mid(w200201, 1, 2), "")) & "'"
						sSql = sSql & ",J200302 = " & "'" & EscapeSqlText(If(Not w200201.Trim = "", Mid(w200201, 3, 2), "")) & "'"
						sSql = sSql & ",J200402 = " & "'" & EscapeSqlText(If(Not w200201.Trim = "", Mid(w200201, 5, 2), "")) & "'"
						If Not wNENDO.Trim = "" And Not w200201.Trim = "" Then
							sSql = sSql & ",J204002 = " & "'" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200201.Trim) & "'")) & "'"
						Else
							sSql = sSql & ",J204002 = " & "''"
						End If
						sSql = sSql & ",J204102 = " & Val(JISYFDW2(15, intI))
						sSql = sSql & ",J204402 = " & Val(JISYFDW2(16, intI)) / 10 ^ (5)
						sSql = sSql & ",J204502 = " & Val(JISYFDW2(17, intI))
						sSql = sSql & ",J200103 = " & "'" & EscapeSqlText(JISYFDW2(18, intI)) & "'"
						sSql = sSql & ",J200203 = " & "'" & EscapeSqlText(If(Not w200301.Trim = "", Mid(w200301, 1, 2), "")) & "'"
						sSql = sSql & ",J200303 = " & "'" & EscapeSqlText(If(Not w200301.Trim = "", Mid(w200301, 3, 2), "")) & "'"
						sSql = sSql & ",J200403 = " & "'" & EscapeSqlText(If(Not w200301.Trim = "", Mid(w200301, 5, 2), "")) & "'"
						If Not wNENDO.Trim = "" And Not w200301.Trim = "" Then
							sSql = sSql & ",J204003 = " & "'" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200301.Trim) & "'")) & "'"
						Else
							sSql = sSql & ",J204003 = " & "''"
						End If
						sSql = sSql & ",J204103 = " & Val(JISYFDW2(19, intI))
						sSql = sSql & ",J204403 = " & Val(JISYFDW2(20, intI)) / 10 ^ (5)
						sSql = sSql & ",J204503 = " & Val(JISYFDW2(21, intI))
						sSql = sSql & ",J200104 = " & "'" & EscapeSqlText(JISYFDW2(22, intI)) & "'"
						sSql = sSql & ",J200204 = " & "'" & EscapeSqlText(If(Not w200401.Trim = "", Mid(w200401, 1, 2), "")) & "'"
						sSql = sSql & ",J200304 = " & "'" & EscapeSqlText(If(Not w200401.Trim = "", Mid(w200401, 3, 2), "")) & "'"
						sSql = sSql & ",J200404 = " & "'" & EscapeSqlText(If(Not w200401.Trim = "", Mid(w200401, 5, 2), "")) & "'"
						If Not wNENDO.Trim = "" And Not w200401.Trim = "" Then
							sSql = sSql & ",J204004 = " & "'" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200401.Trim) & "'")) & "'"
						Else
							sSql = sSql & ",J204004 = " & "''"
						End If
						sSql = sSql & ",J204104 = " & Val(JISYFDW2(23, intI))
						sSql = sSql & ",J204404 = " & Val(JISYFDW2(24, intI)) / 10 ^ (5)
						sSql = sSql & ",J204504 = " & Val(JISYFDW2(25, intI))
						sSql = sSql & ",J200105 = " & "'" & EscapeSqlText(JISYFDW2(26, intI)) & "'"
						sSql = sSql & ",J200205 = " & "'" & EscapeSqlText(If(Not w200501.Trim = "", Mid(w200501, 1, 2), "")) & "'"
						sSql = sSql & ",J200305 = " & "'" & EscapeSqlText(If(Not w200501.Trim = "", Mid(w200501, 3, 2), "")) & "'"
						sSql = sSql & ",J200405 = " & "'" & EscapeSqlText(If(Not w200501.Trim = "", Mid(w200501, 5, 2), "")) & "'"
						If Not wNENDO.Trim = "" And Not w200501.Trim = "" Then
							sSql = sSql & ",J204005 = " & "'" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200501.Trim) & "'")) & "'"
						Else
							sSql = sSql & ",J204005 = " & "''"
						End If
						sSql = sSql & ",J204105 = " & Val(JISYFDW2(27, intI))
						sSql = sSql & ",J204405 = " & Val(JISYFDW2(28, intI)) / 10 ^ (5)
						sSql = sSql & ",J204505 = " & Val(JISYFDW2(29, intI))
						sSql = sSql & ",J200106 = " & "'" & EscapeSqlText(JISYFDW2(30, intI)) & "'"
						sSql = sSql & ",J200206 = " & "'" & EscapeSqlText(If(Not w200601.Trim = "", Mid(w200601, 1, 2), "")) & "'"
						sSql = sSql & ",J200306 = " & "'" & EscapeSqlText(If(Not w200601.Trim = "", Mid(w200601, 3, 2), "")) & "'"
						sSql = sSql & ",J200406 = " & "'" & EscapeSqlText(If(Not w200601.Trim = "", Mid(w200601, 5, 2), "")) & "'"
						If Not wNENDO.Trim = "" And Not w200601.Trim = "" Then
							sSql = sSql & ",J204006 = " & "'" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200601.Trim) & "'")) & "'"
						Else
							sSql = sSql & ",J204006 = " & "''"
						End If
						sSql = sSql & ",J204106 = " & Val(JISYFDW2(31, intI))
						sSql = sSql & ",J204406 = " & Val(JISYFDW2(32, intI)) / 10 ^ (5)
						sSql = sSql & ",J204506 = " & Val(JISYFDW2(33, intI))
						sSql = sSql & ",J200107 = " & "'" & EscapeSqlText(JISYFDW2(34, intI)) & "'"
						sSql = sSql & ",J200207 = " & "'" & EscapeSqlText(If(Not w200701.Trim = "", Mid(w200701, 1, 2), "")) & "'"
						sSql = sSql & ",J200307 = " & "'" & EscapeSqlText(If(Not w200701.Trim = "", Mid(w200701, 3, 2), "")) & "'"
						sSql = sSql & ",J200407 = " & "'" & EscapeSqlText(If(Not w200701.Trim = "", Mid(w200701, 5, 2), "")) & "'"
						If Not wNENDO.Trim = "" And Not w200701.Trim = "" Then
							sSql = sSql & ",J204007 = " & "'" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200701.Trim) & "'")) & "'"
						Else
							sSql = sSql & ",J204007 = " & "''"
						End If
						sSql = sSql & ",J204107 = " & Val(JISYFDW2(35, intI))
						sSql = sSql & ",J204407 = " & Val(JISYFDW2(36, intI)) / 10 ^ (5)
						sSql = sSql & ",J204507 = " & Val(JISYFDW2(37, intI))
						sSql = sSql & ",J200108 = " & "'" & EscapeSqlText(JISYFDW2(38, intI)) & "'"
						sSql = sSql & ",J200208 = " & "'" & EscapeSqlText(If(Not w200801.Trim = "", Mid(w200801, 1, 2), "")) & "'"
						sSql = sSql & ",J200308 = " & "'" & EscapeSqlText(If(Not w200801.Trim = "", Mid(w200801, 3, 2), "")) & "'"
						sSql = sSql & ",J200408 = " & "'" & EscapeSqlText(If(Not w200801.Trim = "", Mid(w200801, 5, 2), "")) & "'"
						If Not wNENDO.Trim = "" And Not w200801.Trim = "" Then
							sSql = sSql & ",J204008 = " & "'" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200801.Trim) & "'")) & "'"
						Else
							sSql = sSql & ",J204008 = " & "''"
						End If
						sSql = sSql & ",J204108 = " & Val(JISYFDW2(39, intI))
						sSql = sSql & ",J204408 = " & Val(JISYFDW2(40, intI)) / 10 ^ (5)
						sSql = sSql & ",J204508 = " & Val(JISYFDW2(41, intI))
						sSql = sSql & ",J200109 = " & "'" & EscapeSqlText(JISYFDW2(42, intI)) & "'"
						sSql = sSql & ",J200209 = " & "'" & EscapeSqlText(If(Not w200901.Trim = "", Mid(w200901, 1, 2), "")) & "'"
						sSql = sSql & ",J200309 = " & "'" & EscapeSqlText(If(Not w200901.Trim = "", Mid(w200901, 3, 2), "")) & "'"
						sSql = sSql & ",J200409 = " & "'" & EscapeSqlText(If(Not w200901.Trim = "", Mid(w200901, 5, 2), "")) & "'"
						If Not wNENDO.Trim = "" And Not w200901.Trim = "" Then
							sSql = sSql & ",J204009 = " & "'" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200901.Trim) & "'")) & "'"
						Else
							sSql = sSql & ",J204009 = " & "''"
						End If
						sSql = sSql & ",J204109 = " & Val(JISYFDW2(43, intI))
						sSql = sSql & ",J204409 = " & Val(JISYFDW2(44, intI)) / 10 ^ (5)
						sSql = sSql & ",J204509 = " & Val(JISYFDW2(45, intI))
						' Fields 47 to 50 fill the four J22xx columns. Field 46 is not read.
						sSql = sSql & ",J2201 = " & Val(JISYFDW2(47, intI))
						sSql = sSql & ",J2205 = " & Val(JISYFDW2(48, intI))
						sSql = sSql & ",J2211 = " & Val(JISYFDW2(49, intI))
						sSql = sSql & ",J2215 = " & Val(JISYFDW2(50, intI))
						' Every written row gets SEL 0 and today's date as CDATE, quoted in the
						' current culture's date format.
						sSql = sSql & ",SEL = " & "0"
						sSql = sSql & ",CDATE = " & "'" & Date.Today & "'"
						sSql = sSql & " WHERE "
						' CHKKEY alone identifies the target row, so the key built above must stay
						' consistent between the UPDATE and the INSERT.
						sSql = sSql & "CHKKEY = '" & EscapeSqlText(wCHKKEY) & "'"
						' The result of ExecuteSql5 is converted to an integer, and only a value
						' of zero or less leads to the INSERT. The UPDATE is tried first so that
						' rerunning the method refreshes existing rows instead of duplicating
						' them.
						If CInt(dbj.ExecuteSql5(sSql)) <= 0 Then
							sSql = ""
							' The column list below and the value list after "Values" must stay in
							' exactly the same order and count. Each nine-group block lists code,
							' three slices, name, then the three numeric columns.
							sSql = sSql & "Insert Into JISY07001"
							sSql = sSql & "  ("
							sSql = sSql & "NENDO"
							sSql = sSql & ",TUKI"
							sSql = sSql & ",TCD"
							sSql = sSql & ",HCD"
							sSql = sSql & ",DIV"
							sSql = sSql & ",CHKKEY"
							sSql = sSql & ",J2021"
							sSql = sSql & ",J2031"
							sSql = sSql & ",J200101"
							sSql = sSql & ",J200201"
							sSql = sSql & ",J200301"
							sSql = sSql & ",J200401"
							sSql = sSql & ",J204001"
							sSql = sSql & ",J204101"
							sSql = sSql & ",J204401"
							sSql = sSql & ",J204501"

							sSql = sSql & ",J200102"
							sSql = sSql & ",J200202"
							sSql = sSql & ",J200302"
							sSql = sSql & ",J200402"
							sSql = sSql & ",J204002"
							sSql = sSql & ",J204102"
							sSql = sSql & ",J204402"
							sSql = sSql & ",J204502"

							sSql = sSql & ",J200103"
							sSql = sSql & ",J200203"
							sSql = sSql & ",J200303"
							sSql = sSql & ",J200403"
							sSql = sSql & ",J204003"
							sSql = sSql & ",J204103"
							sSql = sSql & ",J204403"
							sSql = sSql & ",J204503"

							sSql = sSql & ",J200104"
							sSql = sSql & ",J200204"
							sSql = sSql & ",J200304"
							sSql = sSql & ",J200404"
							sSql = sSql & ",J204004"
							sSql = sSql & ",J204104"
							sSql = sSql & ",J204404"
							sSql = sSql & ",J204504"

							sSql = sSql & ",J200105"
							sSql = sSql & ",J200205"
							sSql = sSql & ",J200305"
							sSql = sSql & ",J200405"
							sSql = sSql & ",J204005"
							sSql = sSql & ",J204105"
							sSql = sSql & ",J204405"
							sSql = sSql & ",J204505"

							sSql = sSql & ",J200106"
							sSql = sSql & ",J200206"
							sSql = sSql & ",J200306"
							sSql = sSql & ",J200406"
							sSql = sSql & ",J204006"
							sSql = sSql & ",J204106"
							sSql = sSql & ",J204406"
							sSql = sSql & ",J204506"

							sSql = sSql & ",J200107"
							sSql = sSql & ",J200207"
							sSql = sSql & ",J200307"
							sSql = sSql & ",J200407"
							sSql = sSql & ",J204007"
							sSql = sSql & ",J204107"
							sSql = sSql & ",J204407"
							sSql = sSql & ",J204507"

							sSql = sSql & ",J200108"
							sSql = sSql & ",J200208"
							sSql = sSql & ",J200308"
							sSql = sSql & ",J200408"
							sSql = sSql & ",J204008"
							sSql = sSql & ",J204108"
							sSql = sSql & ",J204408"
							sSql = sSql & ",J204508"

							sSql = sSql & ",J200109"
							sSql = sSql & ",J200209"
							sSql = sSql & ",J200309"
							sSql = sSql & ",J200409"
							sSql = sSql & ",J204009"
							sSql = sSql & ",J204109"
							sSql = sSql & ",J204409"
							sSql = sSql & ",J204509"

							sSql = sSql & ",J2201"
							sSql = sSql & ",J2205"
							sSql = sSql & ",J2211"
							sSql = sSql & ",J2215"
							sSql = sSql & ",SEL"
							sSql = sSql & ",CDATE"
							sSql = sSql & ") Values  ("
							' The values repeat the expressions used in the UPDATE, in column-list
							' order: NENDO, a NULL TUKI, unquoted TCD and HCD, DIV 3, then the
							' key.
							sSql = sSql & " '" & dtJISYFDW & "'"
							sSql = sSql & ", null"
							sSql = sSql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
							sSql = sSql & "," & Val(JISYFDW2(2, intI)).ToString("000")
							sSql = sSql & "," & 3
							sSql = sSql & ",'" & EscapeSqlText(wCHKKEY) & "'"
							sSql = sSql & "," & Val(JISYFDW2(8, intI))
							sSql = sSql & "," & Val(JISYFDW2(9, intI))
							sSql = sSql & ", '" & EscapeSqlText(JISYFDW2(10, intI)) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200101.Trim = "", Mid(w200101, 1, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200101.Trim = "", Mid(w200101, 3, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200101.Trim = "", Mid(w200101, 5, 2), "")) & "'"
							If Not wNENDO.Trim = "" And Not w200101.Trim = "" Then
								' Each group's name lookup is run again here rather than reused
								' from the UPDATE, so an insert costs a second Refer query for
								' each non-blank code.
								sSql = sSql & ", '" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200101.Trim) & "'")) & "'"
							Else
								sSql = sSql & ",''"
							End If
							sSql = sSql & "," & Val(JISYFDW2(11, intI))
							' The same 10^5 scaling is applied as in the UPDATE, so updated and
							' inserted rows hold identical values.
							sSql = sSql & "," & Val(JISYFDW2(12, intI)) / 10 ^ (5)
							sSql = sSql & "," & Val(JISYFDW2(13, intI))
							sSql = sSql & ", '" & EscapeSqlText(JISYFDW2(14, intI)) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200201.Trim = "", Mid(w200201, 1, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200201.Trim = "", Mid(w200201, 3, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200201.Trim = "", Mid(w200201, 5, 2), "")) & "'"
							If Not wNENDO.Trim = "" And Not w200201.Trim = "" Then
								sSql = sSql & ", '" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200201.Trim) & "'")) & "'"
							Else
								sSql = sSql & ",''"
							End If
							sSql = sSql & "," & Val(JISYFDW2(15, intI))
							sSql = sSql & "," & Val(JISYFDW2(16, intI)) / 10 ^ (5)
							sSql = sSql & "," & Val(JISYFDW2(17, intI))

							sSql = sSql & ", '" & EscapeSqlText(JISYFDW2(18, intI)) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200301.Trim = "", Mid(w200301, 1, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200301.Trim = "", Mid(w200301, 3, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200301.Trim = "", Mid(w200301, 5, 2), "")) & "'"
							If Not wNENDO.Trim = "" And Not w200301.Trim = "" Then
								sSql = sSql & ", '" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200301.Trim) & "'")) & "'"
							Else
								sSql = sSql & ",''"
							End If
							sSql = sSql & "," & Val(JISYFDW2(19, intI))
							sSql = sSql & "," & Val(JISYFDW2(20, intI)) / 10 ^ (5)
							sSql = sSql & "," & Val(JISYFDW2(21, intI))

							sSql = sSql & ", '" & EscapeSqlText(JISYFDW2(22, intI)) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200401.Trim = "", Mid(w200401, 1, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200401.Trim = "", Mid(w200401, 3, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200401.Trim = "", Mid(w200401, 5, 2), "")) & "'"
							If Not wNENDO.Trim = "" And Not w200401.Trim = "" Then
								sSql = sSql & ", '" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200401.Trim) & "'")) & "'"
							Else
								sSql = sSql & ",''"
							End If
							sSql = sSql & "," & Val(JISYFDW2(23, intI))
							sSql = sSql & "," & Val(JISYFDW2(24, intI)) / 10 ^ (5)
							sSql = sSql & "," & Val(JISYFDW2(25, intI))

							sSql = sSql & ", '" & EscapeSqlText(JISYFDW2(26, intI)) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200501.Trim = "", Mid(w200501, 1, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200501.Trim = "", Mid(w200501, 3, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200501.Trim = "", Mid(w200501, 5, 2), "")) & "'"
							If Not wNENDO.Trim = "" And Not w200501.Trim = "" Then
								sSql = sSql & ", '" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200501.Trim) & "'")) & "'"
							Else
								sSql = sSql & ",''"
							End If
							sSql = sSql & "," & Val(JISYFDW2(27, intI))
							sSql = sSql & "," & Val(JISYFDW2(28, intI)) / 10 ^ (5)
							sSql = sSql & "," & Val(JISYFDW2(29, intI))

							sSql = sSql & ", '" & EscapeSqlText(JISYFDW2(30, intI)) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200601.Trim = "", Mid(w200601, 1, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200601.Trim = "", Mid(w200601, 3, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200601.Trim = "", Mid(w200601, 5, 2), "")) & "'"
							If Not wNENDO.Trim = "" And Not w200601.Trim = "" Then
								sSql = sSql & ", '" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200601.Trim) & "'")) & "'"
							Else
								sSql = sSql & ",''"
							End If
							sSql = sSql & "," & Val(JISYFDW2(31, intI))
							sSql = sSql & "," & Val(JISYFDW2(32, intI)) / 10 ^ (5)
							sSql = sSql & "," & Val(JISYFDW2(33, intI))

							sSql = sSql & ", '" & EscapeSqlText(JISYFDW2(34, intI)) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200701.Trim = "", Mid(w200701, 1, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200701.Trim = "", Mid(w200701, 3, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200701.Trim = "", Mid(w200701, 5, 2), "")) & "'"
							If Not wNENDO.Trim = "" And Not w200701.Trim = "" Then
								sSql = sSql & ", '" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200701.Trim) & "'")) & "'"
							Else
								sSql = sSql & ",''"
							End If
							sSql = sSql & "," & Val(JISYFDW2(35, intI))
							sSql = sSql & "," & Val(JISYFDW2(36, intI)) / 10 ^ (5)
							sSql = sSql & "," & Val(JISYFDW2(37, intI))

							sSql = sSql & ", '" & EscapeSqlText(JISYFDW2(38, intI)) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200801.Trim = "", Mid(w200801, 1, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200801.Trim = "", Mid(w200801, 3, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200801.Trim = "", Mid(w200801, 5, 2), "")) & "'"
							If Not wNENDO.Trim = "" And Not w200801.Trim = "" Then
								sSql = sSql & ", '" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200801.Trim) & "'")) & "'"
							Else
								sSql = sSql & ",''"
							End If
							sSql = sSql & "," & Val(JISYFDW2(39, intI))
							sSql = sSql & "," & Val(JISYFDW2(40, intI)) / 10 ^ (5)
							sSql = sSql & "," & Val(JISYFDW2(41, intI))

							sSql = sSql & ", '" & EscapeSqlText(JISYFDW2(42, intI)) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200901.Trim = "", Mid(w200901, 1, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200901.Trim = "", Mid(w200901, 3, 2), "")) & "'"
							sSql = sSql & ",'" & EscapeSqlText(If(Not w200901.Trim = "", Mid(w200901, 5, 2), "")) & "'"
							If Not wNENDO.Trim = "" And Not w200901.Trim = "" Then
								sSql = sSql & ", '" & EscapeSqlText(Refer("附表事業名", "中名称", "NENDO='" & dtJISYFDW & "' AND 区分=2 AND CD='" & EscapeSqlText(w200901.Trim) & "'")) & "'"
							Else
								sSql = sSql & ",''"
							End If
							sSql = sSql & "," & Val(JISYFDW2(43, intI))
							sSql = sSql & "," & Val(JISYFDW2(44, intI)) / 10 ^ (5)
							sSql = sSql & "," & Val(JISYFDW2(45, intI))
							sSql = sSql & "," & Val(JISYFDW2(47, intI))
							sSql = sSql & "," & Val(JISYFDW2(48, intI))
							sSql = sSql & "," & Val(JISYFDW2(49, intI))
							sSql = sSql & "," & Val(JISYFDW2(50, intI))
							' SEL 0 and today's date close the value list, matching the last two
							' entries of the column list.
							sSql = sSql & "," & "0"
							sSql = sSql & ", '" & Date.Today & "'"
							sSql = sSql & ")"

							' The INSERT result is stored but not checked, so a zero result from
							' the insert is not reported to the caller.
							Dim wRet As Integer = dbj.ExecuteSql5(sSql)
						End If
					End If
				End If
			Next
		Catch ex As Exception
			' The original exception is kept as the inner exception, and its message is prefixed
			' with the method name. Processing stops at the failing record, and rows already
			' written for earlier records remain.
			Throw New Exception("DJIY0600411 " & ex.Message, ex)
		End Try
		' Execution reaches here only when the loop finishes or stops at a blank year field.
		r = True
		Return r
	End Function

End Class
