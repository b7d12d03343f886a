' Runs one query that pairs each selected GETUE0 row with its GETUB02 row and with the GETUE0 row
' of the month before. Each result row then becomes one new column of the non-local GETUERRW
' array. The rows are chosen by the global year, month, TCD and HCD values and by the g選択 flag
' passed in. For each row the method first copies the joined values into a string buffer whose
' slots default to "0". It then writes the header cells and, for each check code, a code cell, two
' formatted values and a mark cell placed 84 rows apart. OUTCNT is the column counter that goes
' with GETUERRW; it is advanced before each column is written and is never reset here.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsTokuCheck

    ''' <summary>
    ''' 事業月報Ｅ表
    ''' </summary>
    Public Function CHKGE11_3(ByVal g選択 As Integer) As Boolean

		' Declared outside the Try so the Finally block can still dispose the reader if the query
		' or the loop throws.
		Dim RecordList As OdbcDataReader = Nothing
		Dim strSQL As String = ""
        Dim I As Integer

		'20190405--->
		strSql = "SELECT "
		' Every column gets its table alias as a prefix because tb1 and tb3 read the same table
		' GETUE0. Without it, the current and previous values of a column such as G0E068 would
		' come back under the same name; with it they are tb1_G0E068 and tb3_G0E068.
		strSql = strSql & " tb1.NENDO As tb1_NENDO"
		strSql = strSql & ", tb1.TUKI As tb1_TUKI"
		strSql = strSql & ", tb1.TCD As tb1_TCD"
		strSql = strSql & ", tb1.HCD As tb1_HCD"
		strSql = strSql & ", tb1.G0E004 As tb1_G0E004"
		strSql = strSql & ", tb1.G0E008 As tb1_G0E008"
		strSql = strSql & ", tb1.G0E012 As tb1_G0E012"
		strSql = strSql & ", tb1.G0E016 As tb1_G0E016"
		strSql = strSql & ", tb1.G0E066 As tb1_G0E066"
		strSql = strSql & ", tb1.G0E071 As tb1_G0E071"
		strSql = strSql & ", tb1.G0E067 As tb1_G0E067"
		strSql = strSql & ", tb1.G0E072 As tb1_G0E072"
		strSql = strSql & ", tb1.G0E068 As tb1_G0E068"
		strSql = strSql & ", tb1.G0E073 As tb1_G0E073"
		strSql = strSql & ", tb1.G0E069 As tb1_G0E069"
		strSql = strSql & ", tb1.G0E074 As tb1_G0E074"
		strSql = strSql & ", tb1.G0E070 As tb1_G0E070"
		strSql = strSql & ", tb1.G0E075 As tb1_G0E075"
		strSql = strSql & ", tb1.G0E076 As tb1_G0E076"
		strSql = strSql & ", tb1.G0E081 As tb1_G0E081"
		strSql = strSql & ", tb1.G0E077 As tb1_G0E077"
		strSql = strSql & ", tb1.G0E082 As tb1_G0E082"
		strSql = strSql & ", tb1.G0E078 As tb1_G0E078"
		strSql = strSql & ", tb1.G0E083 As tb1_G0E083"
		strSql = strSql & ", tb1.G0E079 As tb1_G0E079"
		strSql = strSql & ", tb1.G0E084 As tb1_G0E084"
		strSql = strSql & ", tb1.G0E080 As tb1_G0E080"
		strSql = strSql & ", tb1.G0E085 As tb1_G0E085"
		strSql = strSql & ", tb1.G0E177 As tb1_G0E177"
		strSql = strSql & ", tb1.G0E040 As tb1_G0E040"
		strSql = strSql & ", tb1.G0E041 As tb1_G0E041"
		strSql = strSql & ", tb1.G0E043 As tb1_G0E043"
		strSql = strSql & ", tb1.G0E087 As tb1_G0E087"
		strSql = strSql & ", tb1.G0E179 As tb1_G0E179"
		strSql = strSql & ", tb1.G0E136 As tb1_G0E136"
		strSql = strSql & ", tb1.G0E141 As tb1_G0E141"
		strSql = strSql & ", tb1.G0E088 As tb1_G0E088"
		strSql = strSql & ", tb1.G0E180 As tb1_G0E180"
		strSql = strSql & ", tb1.G0E142 As tb1_G0E142"
		strSql = strSql & ", tb1.G0E086 As tb1_G0E086"
		strSql = strSql & ", tb1.G0E178 As tb1_G0E178"
		strSql = strSql & ", tb1.G0E140 As tb1_G0E140"
		strSql = strSql & ", tb1.G0E156 As tb1_G0E156"
		strSql = strSql & ", tb1.G0E183 As tb1_G0E183"
		strSql = strSql & ", tb1.G0E029 As tb1_G0E029"
		strSql = strSql & ", tb1.G0E030 As tb1_G0E030"
		strSql = strSql & ", tb1.G0E042 As tb1_G0E042"
		strSql = strSql & ", tb1.G0E044 As tb1_G0E044"
		strSql = strSql & ", tb1.G0E184 As tb1_G0E184"
		strSql = strSql & ", tb1.G0E045 As tb1_G0E045"
		strSql = strSql & ", tb1.G0E046 As tb1_G0E046"
		strSql = strSql & ", tb1.G0E047 As tb1_G0E047"
		' The tb2 columns come from GETUB02 for the same NENDO, TUKI, TCD and HCD, and feed only
		' checks EGE1015 and EGE1049.
		strSql = strSql & ", tb2.G0B247 As tb2_G0B247"
		strSql = strSql & ", tb2.G0B308 As tb2_G0B308"
		' The tb3 columns are the previous month's GETUE0 values. Because of the LEFT JOIN they
		' read as DBNull when that month has no row.
		strSql = strSql & ", tb3.G0E068 As tb3_G0E068"
		strSql = strSql & ", tb3.G0E078 As tb3_G0E078"
		strSql = strSql & ", tb3.G0E088 As tb3_G0E088"
		strSql = strSql & ", tb3.G0E180 As tb3_G0E180"
		strSql = strSql & ", tb3.G0E142 As tb3_G0E142"
		strSql = strSql & ", tb3.G0E066 As tb3_G0E066"
		strSql = strSql & ", tb3.G0E076 As tb3_G0E076"
		strSql = strSql & ", tb3.G0E086 As tb3_G0E086"
		strSql = strSql & ", tb3.G0E178 As tb3_G0E178"
		strSql = strSql & ", tb3.G0E140 As tb3_G0E140"
		strSql = strSql & ", tb3.G0E078 As tb3_G0E078"
		strSql = strSql & ", tb3.G0E088 As tb3_G0E088"
		strSql = strSql & ", tb3.G0E156 As tb3_G0E156"
		strSql = strSql & ", tb3.G0E183 As tb3_G0E183"
		strSql = strSql & ", tb3.G0E029 As tb3_G0E029"
		strSql = strSql & ", tb3.G0E030 As tb3_G0E030"
		strSql = strSql & ", tb3.G0E040 As tb3_G0E040"
		strSql = strSql & ", tb3.G0E041 As tb3_G0E041"
		strSql = strSql & ", tb3.G0E042 As tb3_G0E042"
		strSql = strSql & ", tb3.G0E043 As tb3_G0E043"
		strSql = strSql & ", tb3.G0E177 As tb3_G0E177"
		strSql = strSql & ", tb3.G0E136 As tb3_G0E136"
		strSql = strSql & ", tb3.G0E044 As tb3_G0E044"
		strSql = strSql & ", tb3.G0E184 As tb3_G0E184"
		strSql = strSql & ", tb3.G0E045 As tb3_G0E045"
		strSql = strSql & ", tb3.G0E046 As tb3_G0E046"
		strSql = strSql & ", tb3.G0E047 As tb3_G0E047"
		strSql = strSql & " FROM GETUE0 As tb1 "
		strSql = strSql & " LEFT JOIN GETUB02 As tb2"
		' The LEFT JOIN keeps the tb1 row even when GETUB02 has no matching row; the tb2 columns
		' are then DBNull.
		strSql = strSql & " ON(tb2.NENDO=tb1.NENDO AND tb2.TUKI=tb1.TUKI AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
		strSql = strSql & " LEFT JOIN GETUE0 As tb3"
		' The previous month is found by subtracting one month from TUKI, and NENDO must match as
		' well. For example, TUKI 2019-05-01 joins the 2019-04-01 row of the same NENDO, but a
		' month whose previous month belongs to another NENDO gets no tb3 row.
		strSql = strSql & " ON(tb1.NENDO=tb3.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.TUKI=(tb1.TUKI + interval '-1 month'))"
		' g選択 is pasted in as a literal, so the filter reads for example "(0=0 AND tb1.HCD=...) OR
		' (0=1 AND ...)". A value of 0 keeps only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 takes every
		' HCD of the TCD whose 保険者マスタ row has SEL=1, and any other value matches no rows. NENDO
		' and TUKI are quoted, but TCD and HCD are inserted unquoted, so their texts must be valid
		' numbers.
		strSQL = strSQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

		'20190405<---
		CHKGE11_3 = False

            Try

			' The reader is read forward once. When it has no rows the loop is skipped and nothing
			' is appended to GETUERRW.
			RecordList = dbj.ExecuteSql2(strSQL)
			If RecordList.HasRows Then
				' Each row read becomes one new column. With g選択 = 1 there can be one column per
				' selected HCD.
				While RecordList.Read

					Dim G12yyyyNen As Date = RecordList!tb1_NENDO

					' １つ前月か今月 
					Dim G12ZenGetu(56) As String
					' Every slot starts as "0", so a missing GETUB02 or previous-month row makes
					' the checks below compare against zero instead of DBNull.
					For I = 0 To 56
						G12ZenGetu(I) = "0"
					Next

					If RecordList.HasRows = True Then
						If IsDBNull(RecordList!tb2_G0B247) = False Then
							' Slots 0 to 2 hold GETUB02 values and slots 3 to 55 hold
							' previous-month GETUE0 values. The slot numbers matter because the
							' checks read them by index: for example, slot 3 is the previous
							' G0E068, slot 12 the previous G0E066 and slot 54 the previous G0E047.
							G12ZenGetu(0) = RecordList!tb2_G0B247
						End If
						If IsDBNull(RecordList!tb2_G0B308) = False Then
							' Slot 1 holds G0B308, which EGE1049 compares with the current G0E184.
							G12ZenGetu(1) = RecordList!tb2_G0B308
						End If
						If IsDBNull(RecordList!tb2_G0B308) = False Then
							G12ZenGetu(2) = RecordList!tb2_G0B308
						End If
						If IsDBNull(RecordList!tb3_G0E068) = False Then
							G12ZenGetu(3) = RecordList!tb3_G0E068
						End If
						If IsDBNull(RecordList!tb3_G0E078) = False Then
							G12ZenGetu(4) = RecordList!tb3_G0E078
						End If
						If IsDBNull(RecordList!tb3_G0E078) = False Then
							G12ZenGetu(5) = RecordList!tb3_G0E078
						End If
						If IsDBNull(RecordList!tb3_G0E088) = False Then
							G12ZenGetu(6) = RecordList!tb3_G0E088
						End If
						If IsDBNull(RecordList!tb3_G0E088) = False Then
							G12ZenGetu(7) = RecordList!tb3_G0E088
						End If
						If IsDBNull(RecordList!tb3_G0E180) = False Then
							G12ZenGetu(8) = RecordList!tb3_G0E180
						End If
						If IsDBNull(RecordList!tb3_G0E180) = False Then
							G12ZenGetu(9) = RecordList!tb3_G0E180
						End If
						If IsDBNull(RecordList!tb3_G0E142) = False Then
							G12ZenGetu(10) = RecordList!tb3_G0E142
						End If
						If IsDBNull(RecordList!tb3_G0E142) = False Then
							G12ZenGetu(11) = RecordList!tb3_G0E142
						End If
						If IsDBNull(RecordList!tb3_G0E066) = False Then
							G12ZenGetu(12) = RecordList!tb3_G0E066
						End If
						If IsDBNull(RecordList!tb3_G0E066) = False Then
							G12ZenGetu(13) = RecordList!tb3_G0E066
						End If
						If IsDBNull(RecordList!tb3_G0E076) = False Then
							G12ZenGetu(14) = RecordList!tb3_G0E076
						End If
						If IsDBNull(RecordList!tb3_G0E076) = False Then
							G12ZenGetu(15) = RecordList!tb3_G0E076
						End If
						If IsDBNull(RecordList!tb3_G0E086) = False Then
							G12ZenGetu(16) = RecordList!tb3_G0E086
						End If
						If IsDBNull(RecordList!tb3_G0E086) = False Then
							G12ZenGetu(17) = RecordList!tb3_G0E086
						End If
						If IsDBNull(RecordList!tb3_G0E178) = False Then
							G12ZenGetu(18) = RecordList!tb3_G0E178
						End If
						If IsDBNull(RecordList!tb3_G0E178) = False Then
							G12ZenGetu(19) = RecordList!tb3_G0E178
						End If
						If IsDBNull(RecordList!tb3_G0E140) = False Then
							G12ZenGetu(20) = RecordList!tb3_G0E140
						End If
						If IsDBNull(RecordList!tb3_G0E140) = False Then
							G12ZenGetu(21) = RecordList!tb3_G0E140
						End If
						If IsDBNull(RecordList!tb3_G0E078) = False Then
							G12ZenGetu(22) = RecordList!tb3_G0E078
						End If
						If IsDBNull(RecordList!tb3_G0E078) = False Then
							G12ZenGetu(23) = RecordList!tb3_G0E078
						End If
						If IsDBNull(RecordList!tb3_G0E088) = False Then
							G12ZenGetu(24) = RecordList!tb3_G0E088
						End If
						If IsDBNull(RecordList!tb3_G0E088) = False Then
							G12ZenGetu(25) = RecordList!tb3_G0E088
						End If
						If IsDBNull(RecordList!tb3_G0E156) = False Then
							G12ZenGetu(26) = RecordList!tb3_G0E156
						End If
						If IsDBNull(RecordList!tb3_G0E156) = False Then
							G12ZenGetu(27) = RecordList!tb3_G0E156
						End If
						If IsDBNull(RecordList!tb3_G0E183) = False Then
							G12ZenGetu(28) = RecordList!tb3_G0E183
						End If
						If IsDBNull(RecordList!tb3_G0E183) = False Then
							G12ZenGetu(29) = RecordList!tb3_G0E183
						End If
						If IsDBNull(RecordList!tb3_G0E029) = False Then
							G12ZenGetu(30) = RecordList!tb3_G0E029
						End If
						If IsDBNull(RecordList!tb3_G0E029) = False Then
							G12ZenGetu(31) = RecordList!tb3_G0E029
						End If
						If IsDBNull(RecordList!tb3_G0E030) = False Then
							G12ZenGetu(32) = RecordList!tb3_G0E030
						End If
						If IsDBNull(RecordList!tb3_G0E030) = False Then
							G12ZenGetu(33) = RecordList!tb3_G0E030
						End If
						If IsDBNull(RecordList!tb3_G0E040) = False Then
							G12ZenGetu(34) = RecordList!tb3_G0E040
						End If
						If IsDBNull(RecordList!tb3_G0E040) = False Then
							G12ZenGetu(35) = RecordList!tb3_G0E040
						End If
						If IsDBNull(RecordList!tb3_G0E041) = False Then
							G12ZenGetu(36) = RecordList!tb3_G0E041
						End If
						If IsDBNull(RecordList!tb3_G0E041) = False Then
							G12ZenGetu(37) = RecordList!tb3_G0E041
						End If
						If IsDBNull(RecordList!tb3_G0E042) = False Then
							G12ZenGetu(38) = RecordList!tb3_G0E042
						End If
						If IsDBNull(RecordList!tb3_G0E042) = False Then
							G12ZenGetu(39) = RecordList!tb3_G0E042
						End If
						If IsDBNull(RecordList!tb3_G0E043) = False Then
							G12ZenGetu(40) = RecordList!tb3_G0E043
						End If
						If IsDBNull(RecordList!tb3_G0E043) = False Then
							G12ZenGetu(41) = RecordList!tb3_G0E043
						End If
						If IsDBNull(RecordList!tb3_G0E177) = False Then
							G12ZenGetu(42) = RecordList!tb3_G0E177
						End If
						If IsDBNull(RecordList!tb3_G0E177) = False Then
							G12ZenGetu(43) = RecordList!tb3_G0E177
						End If
						If IsDBNull(RecordList!tb3_G0E136) = False Then
							G12ZenGetu(44) = RecordList!tb3_G0E136
						End If
						If IsDBNull(RecordList!tb3_G0E136) = False Then
							G12ZenGetu(45) = RecordList!tb3_G0E136
						End If
						If IsDBNull(RecordList!tb3_G0E044) = False Then
							G12ZenGetu(46) = RecordList!tb3_G0E044
						End If
						If IsDBNull(RecordList!tb3_G0E044) = False Then
							G12ZenGetu(47) = RecordList!tb3_G0E044
						End If
						If IsDBNull(RecordList!tb3_G0E184) = False Then
							G12ZenGetu(48) = RecordList!tb3_G0E184
						End If
						If IsDBNull(RecordList!tb3_G0E184) = False Then
							G12ZenGetu(49) = RecordList!tb3_G0E184
						End If
						If IsDBNull(RecordList!tb3_G0E045) = False Then
							G12ZenGetu(50) = RecordList!tb3_G0E045
						End If
						If IsDBNull(RecordList!tb3_G0E045) = False Then
							G12ZenGetu(51) = RecordList!tb3_G0E045
						End If
						If IsDBNull(RecordList!tb3_G0E046) = False Then
							G12ZenGetu(52) = RecordList!tb3_G0E046
						End If
						If IsDBNull(RecordList!tb3_G0E046) = False Then
							G12ZenGetu(53) = RecordList!tb3_G0E046
						End If
						If IsDBNull(RecordList!tb3_G0E047) = False Then
							G12ZenGetu(54) = RecordList!tb3_G0E047
						End If
						If IsDBNull(RecordList!tb3_G0E047) = False Then
							G12ZenGetu(55) = RecordList!tb3_G0E047
						End If
					End If

					Dim G12yyyyZenGetu As Decimal 
					' The month is taken as characters 5–6 of the "yyyyMMdd" text, and the
					' parentheses make Or apply before And. The result is 50 only when the month
					' is 04 or 05 and TUKI's calendar year differs from NENDO's year. For example,
					' NENDO 2018-04-01 with TUKI 2019-04-01 gives "04" and 2018≠2019, so 50; TUKI
					' 2018-05-01 with the same NENDO gives 51.
					G12yyyyZenGetu = If(((Date.Parse(RecordList!tb1_TUKI).ToString("yyyyMMdd").Substring(4, 2)) = "04" Or
										Date.Parse(RecordList!tb1_TUKI).ToString("yyyyMMdd").Substring(4, 2) = "05") _
										And Date.Parse(RecordList!tb1_NENDO).ToString("yyyy") <> Date.Parse(RecordList!tb1_TUKI).ToString("yyyy"),
										50, 51)
					' G12nen1 is NENDO's year, G12nen2 is TUKI's year and G12nen3 is TUKI's
					' two-digit month. The code-cell conditions below compare them as strings.
					Dim G12nen1 As String = Date.Parse(RecordList!tb1_NENDO).ToString("yyyy")
					Dim G12nen2 As String = Date.Parse(RecordList!tb1_TUKI).ToString("yyyy")
					Dim G12nen3 As String = Date.Parse(RecordList!tb1_TUKI).ToString("MM")

					' OUTCNT is incremented before use, so each row's cells go into a fresh column
					' after any columns already stored.
					OUTCNT += 1
					' ReDim Preserve may only change the last dimension, so the row range 0 To 400
					' must stay the same wherever else GETUERRW is sized. Preserve keeps the
					' columns filled by earlier rows and earlier checks.
					ReDim Preserve GETUERRW(0 To 400, 0 To OUTCNT)

					' Rows 0 to 6 of a column are header cells: NENDO and TUKI as yyyy/MM/dd, then
					' TCD, HCD, the 50/51 code, the form label and an empty cell.
					GETUERRW(0, OUTCNT) = Date.Parse(RecordList!tb1_NENDO).ToString("yyyy/MM/dd")
					If IsDBNull(RecordList!tb1_TUKI) = False Then
						GETUERRW(1, OUTCNT) = Date.Parse(RecordList!tb1_TUKI).ToString("yyyy/MM/dd")
					Else
						GETUERRW(1, OUTCNT) = ""
					End If
					GETUERRW(2, OUTCNT) = RecordList!tb1_TCD
					GETUERRW(3, OUTCNT) = RecordList!tb1_HCD
					' Repeats the same computation as G12yyyyZenGetu, so the two must be kept in
					' step.
					GETUERRW(4, OUTCNT) = If(((Date.Parse(RecordList!tb1_TUKI).ToString("yyyyMMdd").Substring(4, 2)) = "04" Or
						Date.Parse(RecordList!tb1_TUKI).ToString("yyyyMMdd").Substring(4, 2) = "05") _
						And Date.Parse(RecordList!tb1_NENDO).ToString("yyyy") <> Date.Parse(RecordList!tb1_TUKI).ToString("yyyy"),
						50, 51)

					' The label gets the (前年) suffix only for code 50; for example, TUKI 2019-05
					' under NENDO 2018 gets it.
					GETUERRW(5, OUTCNT) = If(G12yyyyZenGetu = 50, "事業月報Ｅ表（前年）", "事業月報Ｅ表")
					GETUERRW(6, OUTCNT) = ""

					' The cell bands are 84 rows apart. A check whose code is in row r has its
					' current value at r+84, its comparison value at r+168 and its mark at r+252.
					' Here row 6 is blanked in all four bands, and the last check, in row 52, ends
					' at 304.
					GETUERRW(90, OUTCNT) = ""
					GETUERRW(174, OUTCNT) = ""
					GETUERRW(258, OUTCNT) = ""
					' EGE1002's code cell is filled only for code 51, but its value and mark cells
					' are written in either case. The mark is "○" when G0E012 >= G0E016 and "△"
					' otherwise.
					GETUERRW(7, OUTCNT) = If(G12yyyyZenGetu = 51, "EGE1002", "")
					GETUERRW(91, OUTCNT) = Val(RecordList!tb1_G0E012).ToString("#,0")
					GETUERRW(175, OUTCNT) = Val(RecordList!tb1_G0E016).ToString("#,0")
					GETUERRW(259, OUTCNT) = If(RecordList!tb1_G0E012 >= RecordList!tb1_G0E016, "○", "△")
					GETUERRW(8, OUTCNT) = "EGE1005"
					GETUERRW(92, OUTCNT) = Val(RecordList!tb1_G0E066).ToString("#,0")
					GETUERRW(176, OUTCNT) = Val(RecordList!tb1_G0E071).ToString("#,0")
					' EGE1005 to EGE1014 test pairs from the same row for equality: G0E066–G0E070
					' against G0E071–G0E075, and G0E076–G0E080 against G0E081–G0E085. A mismatch
					' gives "△" when gopt1 is "0" or empty, and "▲" for any other gopt1 value.
					GETUERRW(260, OUTCNT) = If(RecordList!tb1_G0E066 = RecordList!tb1_G0E071, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					GETUERRW(9, OUTCNT) = "EGE1006"
					GETUERRW(93, OUTCNT) = Val(RecordList!tb1_G0E067).ToString("#,0")
					GETUERRW(177, OUTCNT) = Val(RecordList!tb1_G0E072).ToString("#,0")
					GETUERRW(261, OUTCNT) = If(RecordList!tb1_G0E067 = RecordList!tb1_G0E072, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					GETUERRW(10, OUTCNT) = "EGE1007"
					GETUERRW(94, OUTCNT) = Val(RecordList!tb1_G0E068).ToString("#,0")
					GETUERRW(178, OUTCNT) = Val(RecordList!tb1_G0E073).ToString("#,0")
					GETUERRW(262, OUTCNT) = If(RecordList!tb1_G0E068 = RecordList!tb1_G0E073, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					GETUERRW(11, OUTCNT) = "EGE1008"
					GETUERRW(95, OUTCNT) = Val(RecordList!tb1_G0E069).ToString("#,0")

					GETUERRW(179, OUTCNT) = Val(RecordList!tb1_G0E074).ToString("#,0")
					GETUERRW(263, OUTCNT) = If(RecordList!tb1_G0E069 = RecordList!tb1_G0E074, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					GETUERRW(12, OUTCNT) = "EGE1009"
					GETUERRW(96, OUTCNT) = Val(RecordList!tb1_G0E070).ToString("#,0")
					GETUERRW(180, OUTCNT) = Val(RecordList!tb1_G0E075).ToString("#,0")
					GETUERRW(264, OUTCNT) = If(RecordList!tb1_G0E070 = RecordList!tb1_G0E075, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					GETUERRW(13, OUTCNT) = "EGE1010"
					GETUERRW(97, OUTCNT) = Val(RecordList!tb1_G0E076).ToString("#,0")
					GETUERRW(181, OUTCNT) = Val(RecordList!tb1_G0E081).ToString("#,0")
					GETUERRW(265, OUTCNT) = If(RecordList!tb1_G0E076 = RecordList!tb1_G0E081, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					GETUERRW(14, OUTCNT) = "EGE1011"
					GETUERRW(98, OUTCNT) = Val(RecordList!tb1_G0E077).ToString("#,0")
					GETUERRW(182, OUTCNT) = Val(RecordList!tb1_G0E082).ToString("#,0")
					GETUERRW(266, OUTCNT) = If(RecordList!tb1_G0E077 = RecordList!tb1_G0E082, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					GETUERRW(15, OUTCNT) = "EGE1012"
					GETUERRW(99, OUTCNT) = Val(RecordList!tb1_G0E078).ToString("#,0")
					GETUERRW(183, OUTCNT) = Val(RecordList!tb1_G0E083).ToString("#,0")
					GETUERRW(267, OUTCNT) = If(RecordList!tb1_G0E078 = RecordList!tb1_G0E083, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					GETUERRW(16, OUTCNT) = "EGE1013"
					GETUERRW(100, OUTCNT) = Val(RecordList!tb1_G0E079).ToString("#,0")
					GETUERRW(184, OUTCNT) = Val(RecordList!tb1_G0E084).ToString("#,0")
					GETUERRW(268, OUTCNT) = If(RecordList!tb1_G0E079 = RecordList!tb1_G0E084, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					GETUERRW(17, OUTCNT) = "EGE1014"
					GETUERRW(101, OUTCNT) = Val(RecordList!tb1_G0E080).ToString("#,0")
					GETUERRW(185, OUTCNT) = Val(RecordList!tb1_G0E085).ToString("#,0")
					GETUERRW(269, OUTCNT) = If(RecordList!tb1_G0E080 = RecordList!tb1_G0E085, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					GETUERRW(18, OUTCNT) = "EGE1015"
					GETUERRW(102, OUTCNT) = Val(RecordList!tb1_G0E177).ToString("#,0")
					GETUERRW(186, OUTCNT) = Val(G12ZenGetu(0)).ToString("#,0")
					' EGE1015 compares G0E177 with GETUB02's G0B247 from slot 0. If GETUB02 has no
					' row, the slot is "0".
					GETUERRW(270, OUTCNT) = If(RecordList!tb1_G0E177 = G12ZenGetu(0), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					GETUERRW(19, OUTCNT) = "EGE1016"
					GETUERRW(103, OUTCNT) = Val(RecordList!tb1_G0E040).ToString("#,0")
					' EGE1016 to EGE1020 are further same-row equality checks with the same
					' gopt1-dependent failure mark: G0E040/G0E067, G0E041/G0E077, G0E043/G0E087,
					' G0E177/G0E179 and G0E136/G0E141.
					GETUERRW(187, OUTCNT) = Val(RecordList!tb1_G0E067).ToString("#,0")
					GETUERRW(271, OUTCNT) = If(RecordList!tb1_G0E040 = RecordList!tb1_G0E067, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					GETUERRW(20, OUTCNT) = "EGE1017"
					GETUERRW(104, OUTCNT) = Val(RecordList!tb1_G0E041).ToString("#,0")
					GETUERRW(188, OUTCNT) = Val(RecordList!tb1_G0E077).ToString("#,0")
					GETUERRW(272, OUTCNT) = If(RecordList!tb1_G0E041 = RecordList!tb1_G0E077, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					GETUERRW(21, OUTCNT) = "EGE1018"
					GETUERRW(105, OUTCNT) = Val(RecordList!tb1_G0E043).ToString("#,0")
					GETUERRW(189, OUTCNT) = Val(RecordList!tb1_G0E087).ToString("#,0")
					GETUERRW(273, OUTCNT) = If(RecordList!tb1_G0E043 = RecordList!tb1_G0E087, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					GETUERRW(22, OUTCNT) = "EGE1019"
					GETUERRW(106, OUTCNT) = Val(RecordList!tb1_G0E177).ToString("#,0")
					GETUERRW(190, OUTCNT) = Val(RecordList!tb1_G0E179).ToString("#,0")
					GETUERRW(274, OUTCNT) = If(RecordList!tb1_G0E177 = RecordList!tb1_G0E179, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					GETUERRW(23, OUTCNT) = "EGE1020"
					GETUERRW(107, OUTCNT) = Val(RecordList!tb1_G0E136).ToString("#,0")
					GETUERRW(191, OUTCNT) = Val(RecordList!tb1_G0E141).ToString("#,0")
					GETUERRW(275, OUTCNT) = If(RecordList!tb1_G0E136 = RecordList!tb1_G0E141, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))
					' The code cell is blank only when TUKI falls in NENDO's calendar year and the
					' month is 04. For example, NENDO 2019 with TUKI 2019-04 leaves it blank,
					' while TUKI 2019-05 or 2020-01 sets EGE1021. EGE1022–1025 and EGE1034–1048
					' follow the same rule.
					GETUERRW(24, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1021")
					GETUERRW(108, OUTCNT) = Val(RecordList!tb1_G0E068).ToString("#,0")
					GETUERRW(192, OUTCNT) = Val(G12ZenGetu(3)).ToString("#,0")
					' This check passes when the current value is at least the previous month's,
					' and any failure is always "△", whatever gopt1 holds. Under Option Strict Off
					' the column value and the string slot are compared at run time by late
					' binding.
					GETUERRW(276, OUTCNT) = If(RecordList!tb1_G0E068 >= G12ZenGetu(3), "○", "△")
					GETUERRW(25, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1022")
					GETUERRW(109, OUTCNT) = Val(RecordList!tb1_G0E078).ToString("#,0")
					GETUERRW(193, OUTCNT) = Val(G12ZenGetu(4)).ToString("#,0")
					GETUERRW(277, OUTCNT) = If(RecordList!tb1_G0E078 >= G12ZenGetu(4), "○", "△")
					GETUERRW(26, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1023")
					GETUERRW(110, OUTCNT) = Val(RecordList!tb1_G0E088).ToString("#,0")
					GETUERRW(194, OUTCNT) = Val(G12ZenGetu(6)).ToString("#,0")
					GETUERRW(278, OUTCNT) = If(RecordList!tb1_G0E088 >= G12ZenGetu(6), "○", "△")
					GETUERRW(27, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1024")
					GETUERRW(111, OUTCNT) = Val(RecordList!tb1_G0E180).ToString("#,0")
					GETUERRW(195, OUTCNT) = Val(G12ZenGetu(8)).ToString("#,0")
					GETUERRW(279, OUTCNT) = If(RecordList!tb1_G0E180 >= G12ZenGetu(8), "○", "△")

					GETUERRW(28, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1025")
					GETUERRW(112, OUTCNT) = Val(RecordList!tb1_G0E142).ToString("#,0")
					GETUERRW(196, OUTCNT) = Val(G12ZenGetu(10)).ToString("#,0")
					GETUERRW(280, OUTCNT) = If(RecordList!tb1_G0E142 >= G12ZenGetu(10), "○", "△")

					' EGE1026 is set only when TUKI's year differs from NENDO's year and the month
					' is 05, for example NENDO 2018 with TUKI 2019-05. It then requires G0E066 to
					' equal the previous month's value in slot 12.
					GETUERRW(29, OUTCNT) = If(G12nen2 <> G12nen1 And G12nen3 = "05", "EGE1026", "")
					GETUERRW(113, OUTCNT) = Val(RecordList!tb1_G0E066).ToString("#,0")
					GETUERRW(197, OUTCNT) = Val(G12ZenGetu(12)).ToString("#,0")
					GETUERRW(281, OUTCNT) = If(RecordList!tb1_G0E066 = G12ZenGetu(12), "○", "△")

					' EGE1027–1033 apply when the years differ and the month string lies between
					' "04" and "05". Because months are two digits, this string comparison orders
					' them like numbers. These checks require exact equality with the previous
					' month.
					GETUERRW(30, OUTCNT) = If(G12nen2 <> G12nen1 And (G12nen3 >= "04" And G12nen3 <= "05"), "EGE1027", "")
					GETUERRW(114, OUTCNT) = Val(RecordList!tb1_G0E076).ToString("#,0")
					GETUERRW(198, OUTCNT) = Val(G12ZenGetu(14)).ToString("#,0")
					GETUERRW(282, OUTCNT) = If(RecordList!tb1_G0E076 = G12ZenGetu(14), "○", "△")
					GETUERRW(31, OUTCNT) = If(G12nen2 <> G12nen1 And (G12nen3 >= "04" And G12nen3 <= "05"), "EGE1028", "")
					GETUERRW(115, OUTCNT) = Val(RecordList!tb1_G0E086).ToString("#,0")
					GETUERRW(199, OUTCNT) = Val(G12ZenGetu(16)).ToString("#,0")
					GETUERRW(283, OUTCNT) = If(RecordList!tb1_G0E086 = G12ZenGetu(16), "○", "△")
					GETUERRW(32, OUTCNT) = If(G12nen2 <> G12nen1 And (G12nen3 >= "04" And G12nen3 <= "05"), "EGE1029", "")
					GETUERRW(116, OUTCNT) = Val(RecordList!tb1_G0E178).ToString("#,0")
					GETUERRW(200, OUTCNT) = Val(G12ZenGetu(18)).ToString("#,0")
					GETUERRW(284, OUTCNT) = If(RecordList!tb1_G0E178 = G12ZenGetu(18), "○", "△")
					GETUERRW(33, OUTCNT) = If(G12nen2 <> G12nen1 And (G12nen3 >= "04" And G12nen3 <= "05"), "EGE1030", "")
					GETUERRW(117, OUTCNT) = Val(RecordList!tb1_G0E140).ToString("#,0")
					GETUERRW(201, OUTCNT) = Val(G12ZenGetu(20)).ToString("#,0")
					GETUERRW(285, OUTCNT) = If(RecordList!tb1_G0E140 = G12ZenGetu(20), "○", "△")
					GETUERRW(34, OUTCNT) = If(G12nen2 <> G12nen1 And (G12nen3 >= "04" And G12nen3 <= "05"), "EGE1031", "")
					' EGE1031–1033 read slots 3, 4 and 6, the same previous-month values that
					' EGE1021–1023 test with ≥.
					GETUERRW(118, OUTCNT) = Val(RecordList!tb1_G0E068).ToString("#,0")
					GETUERRW(202, OUTCNT) = Val(G12ZenGetu(3)).ToString("#,0")
					GETUERRW(286, OUTCNT) = If(RecordList!tb1_G0E068 = G12ZenGetu(3), "○", "△")
					GETUERRW(35, OUTCNT) = If(G12nen2 <> G12nen1 And (G12nen3 >= "04" And G12nen3 <= "05"), "EGE1032", "")
					GETUERRW(119, OUTCNT) = Val(RecordList!tb1_G0E078).ToString("#,0")
					GETUERRW(203, OUTCNT) = Val(G12ZenGetu(4)).ToString("#,0")
					GETUERRW(287, OUTCNT) = If(RecordList!tb1_G0E078 = G12ZenGetu(4), "○", "△")
					GETUERRW(36, OUTCNT) = If(G12nen2 <> G12nen1 And (G12nen3 >= "04" And G12nen3 <= "05"), "EGE1033", "")
					GETUERRW(120, OUTCNT) = Val(RecordList!tb1_G0E088).ToString("#,0")
					GETUERRW(204, OUTCNT) = Val(G12ZenGetu(6)).ToString("#,0")
					GETUERRW(288, OUTCNT) = If(RecordList!tb1_G0E088 = G12ZenGetu(6), "○", "△")
					' EGE1034 to EGE1048 go back to the ≥ test against the previous month, with
					' the code blanked for month 04 of NENDO's year. They cover G0E156, G0E183,
					' G0E029, G0E030, G0E040–G0E043, G0E177, G0E136, G0E044, G0E184 and
					' G0E045–G0E047.
					GETUERRW(37, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1034")
					GETUERRW(121, OUTCNT) = Val(RecordList!tb1_G0E156).ToString("#,0")
					GETUERRW(205, OUTCNT) = Val(G12ZenGetu(26)).ToString("#,0")
					GETUERRW(289, OUTCNT) = If(RecordList!tb1_G0E156 >= G12ZenGetu(26), "○", "△")
					GETUERRW(38, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1035")
					GETUERRW(122, OUTCNT) = Val(RecordList!tb1_G0E183).ToString("#,0")
					GETUERRW(206, OUTCNT) = Val(G12ZenGetu(28)).ToString("#,0")
					GETUERRW(290, OUTCNT) = If(RecordList!tb1_G0E183 >= G12ZenGetu(28), "○", "△")
					GETUERRW(39, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1036")
					GETUERRW(123, OUTCNT) = Val(RecordList!tb1_G0E029).ToString("#,0")
					GETUERRW(207, OUTCNT) = Val(G12ZenGetu(30)).ToString("#,0")
					GETUERRW(291, OUTCNT) = If(RecordList!tb1_G0E029 >= G12ZenGetu(30), "○", "△")

					GETUERRW(40, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1037")
					GETUERRW(124, OUTCNT) = Val(RecordList!tb1_G0E030).ToString("#,0")
					GETUERRW(208, OUTCNT) = Val(G12ZenGetu(32)).ToString("#,0")
					GETUERRW(292, OUTCNT) = If(RecordList!tb1_G0E030 >= G12ZenGetu(32), "○", "△")
					GETUERRW(41, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1038")
					GETUERRW(125, OUTCNT) = Val(RecordList!tb1_G0E040).ToString("#,0")
					GETUERRW(209, OUTCNT) = Val(G12ZenGetu(34)).ToString("#,0")
					GETUERRW(293, OUTCNT) = If(RecordList!tb1_G0E040 >= G12ZenGetu(34), "○", "△")
					GETUERRW(42, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1039")
					GETUERRW(126, OUTCNT) = Val(RecordList!tb1_G0E041).ToString("#,0")

					GETUERRW(210, OUTCNT) = Val(G12ZenGetu(36)).ToString("#,0")
					GETUERRW(294, OUTCNT) = If(RecordList!tb1_G0E041 >= G12ZenGetu(36), "○", "△")
					GETUERRW(43, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1040")
					GETUERRW(127, OUTCNT) = Val(RecordList!tb1_G0E042).ToString("#,0")

					GETUERRW(211, OUTCNT) = Val(G12ZenGetu(38)).ToString("#,0")
					GETUERRW(295, OUTCNT) = If(RecordList!tb1_G0E042 >= G12ZenGetu(38), "○", "△")
					GETUERRW(44, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1041")
					GETUERRW(128, OUTCNT) = Val(RecordList!tb1_G0E043).ToString("#,0")

					GETUERRW(212, OUTCNT) = Val(G12ZenGetu(40)).ToString("#,0")
					GETUERRW(296, OUTCNT) = If(RecordList!tb1_G0E043 >= G12ZenGetu(40), "○", "△")
					GETUERRW(45, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1042")
					GETUERRW(129, OUTCNT) = Val(RecordList!tb1_G0E177).ToString("#,0")

					GETUERRW(213, OUTCNT) = Val(G12ZenGetu(42)).ToString("#,0")
					GETUERRW(297, OUTCNT) = If(RecordList!tb1_G0E177 >= G12ZenGetu(42), "○", "△")

					GETUERRW(46, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1043")
					GETUERRW(130, OUTCNT) = Val(RecordList!tb1_G0E136).ToString("#,0")
					GETUERRW(214, OUTCNT) = Val(G12ZenGetu(44)).ToString("#,0")
					GETUERRW(298, OUTCNT) = If(RecordList!tb1_G0E136 >= G12ZenGetu(44), "○", "△")
					GETUERRW(47, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1044")
					GETUERRW(131, OUTCNT) = Val(RecordList!tb1_G0E044).ToString("#,0")
					GETUERRW(215, OUTCNT) = Val(G12ZenGetu(46)).ToString("#,0")
					GETUERRW(299, OUTCNT) = If(RecordList!tb1_G0E044 >= G12ZenGetu(46), "○", "△")

					GETUERRW(48, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1045")
					GETUERRW(132, OUTCNT) = Val(RecordList!tb1_G0E184).ToString("#,0")
					GETUERRW(216, OUTCNT) = Val(G12ZenGetu(48)).ToString("#,0")
					GETUERRW(300, OUTCNT) = If(RecordList!tb1_G0E184 >= G12ZenGetu(48), "○", "△")
					GETUERRW(49, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1046")
					GETUERRW(133, OUTCNT) = Val(RecordList!tb1_G0E045).ToString("#,0")
					GETUERRW(217, OUTCNT) = Val(G12ZenGetu(50)).ToString("#,0")
					GETUERRW(301, OUTCNT) = If(RecordList!tb1_G0E045 >= G12ZenGetu(50), "○", "△")
					GETUERRW(50, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1047")
					GETUERRW(134, OUTCNT) = Val(RecordList!tb1_G0E046).ToString("#,0")
					GETUERRW(218, OUTCNT) = Val(G12ZenGetu(52)).ToString("#,0")
					GETUERRW(302, OUTCNT) = If(RecordList!tb1_G0E046 >= G12ZenGetu(52), "○", "△")
					GETUERRW(51, OUTCNT) = If(G12nen2 = G12nen1 And G12nen3 = "04", "", "EGE1048")
					GETUERRW(135, OUTCNT) = Val(RecordList!tb1_G0E047).ToString("#,0")
					GETUERRW(219, OUTCNT) = Val(G12ZenGetu(54)).ToString("#,0")
					GETUERRW(303, OUTCNT) = If(RecordList!tb1_G0E047 >= G12ZenGetu(54), "○", "△")
					' EGE1049 is set every month and compares G0E184 with GETUB02's G0B308 from
					' slot 1. Any mismatch gives "△".
					GETUERRW(52, OUTCNT) = "EGE1049"
					GETUERRW(136, OUTCNT) = Val(RecordList!tb1_G0E184).ToString("#,0")
					GETUERRW(220, OUTCNT) = Val(G12ZenGetu(1)).ToString("#,0")
					GETUERRW(304, OUTCNT) = If(RecordList!tb1_G0E184 = G12ZenGetu(1), "○", "△")
				End While
			End If
			' Clearing the reference after disposing on the normal path keeps the Finally block
			' from disposing the reader a second time.
			RecordList.Dispose()
			RecordList = Nothing

		Catch ex As Exception
			' The exception is rethrown with the method name as a prefix and the original kept as
			' the inner exception, so callers get the exception instead of a False result. Columns
			' appended before the failure stay in GETUERRW and are counted in OUTCNT.
			Throw New Exception("CHKGE11_3 " & ex.Message, ex)
		Finally
			' On the normal path RecordList is already Nothing here, so this only disposes the
			' reader when an exception left it open.
			If Not RecordList Is Nothing Then
				RecordList.Dispose()
			End If
		End Try

        ' True is returned whenever the query and the loop finish, no matter how many marks are
        ' "△" or "▲"; the check outcomes are recorded only in GETUERRW.
        CHKGE11_3 = True

    End Function

End Class
