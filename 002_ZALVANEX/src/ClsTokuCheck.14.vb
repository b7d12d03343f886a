' Cross-checks each matching GETUC05 record for the month in gﾈﾝｹﾞﾂ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' against values from GETUC02 and GETUC03 that share its NENDO, TUKI, TCD and HCD. Each record
' becomes one new column of the shared GETUERRW grid, and OUTCNT is advanced for it. That column
' holds header fields, eight check codes, the formatted GETUC05 figures, the values they are
' compared with, and a ○ or △ mark per check. Calls add to whatever GETUERRW and OUTCNT already
' hold, because neither is reset here.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsTokuCheck
	''' <summary>
	''' With g選択 = 0 only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is checked; with 1, every HCD whose 保険者マスタ SEL is
	''' 1 is checked; any other value matches no rows. The function returns True or throws, since
	''' the catch always rethrows.
	''' </summary>
	Public Function CHKGC15(g選択 As Integer) As Boolean
		Dim RS As OdbcDataReader = Nothing
		Dim SqlSTRING As String = ""

		SqlSTRING = "SELECT "
		SqlSTRING &= " tb1.NENDO As tb1_NENDO"
		SqlSTRING &= ", tb1.TUKI As tb1_TUKI"
		SqlSTRING &= ", tb1.TCD As tb1_TCD"
		SqlSTRING &= ", tb1.HCD As tb1_HCD"
		SqlSTRING &= ", tb1.G0C550 As tb1_G0C550"
		SqlSTRING &= ", tb1.G0C551 As tb1_G0C551"
		SqlSTRING &= ", tb1.G0C534 As tb1_G0C534"
		SqlSTRING &= ", tb1.G0C548 As tb1_G0C548"
		SqlSTRING &= ", tb1.G0C539 As tb1_G0C539"
		SqlSTRING &= ", tb1.G0C554 As tb1_G0C554"
		SqlSTRING &= ", tb1.G0C555 As tb1_G0C555"
		SqlSTRING &= ", tb1.G0C556 As tb1_G0C556"
		SqlSTRING &= ", tb1.G0C558 As tb1_G0C558"

		SqlSTRING &= ", tb2.G0C192 As tb2_G0C192"
		SqlSTRING &= ", tb2.G0C221 As tb2_G0C221"
		SqlSTRING &= ", tb2.G0C198 As tb2_G0C198"
		SqlSTRING &= ", tb2.G0C234 As tb2_G0C234"
		SqlSTRING &= ", tb2.G0C235 As tb2_G0C235"
		SqlSTRING &= ", tb2.G0C236 As tb2_G0C236"
		SqlSTRING &= ", tb2.G0C239 As tb2_G0C239"

		SqlSTRING &= ", tb3.G0C246 As tb3_G0C246"
		SqlSTRING &= ", tb3.G0C275 As tb3_G0C275"
		SqlSTRING &= ", tb3.G0C252 As tb3_G0C252"
		SqlSTRING &= ", tb3.G0C288 As tb3_G0C288"
		SqlSTRING &= ", tb3.G0C289 As tb3_G0C289"
		SqlSTRING &= ", tb3.G0C290 As tb3_G0C290"
		SqlSTRING &= ", tb3.G0C293 As tb3_G0C293"

		' LEFT JOINs keep GETUC05 records that have no match in GETUC02 or GETUC03; the tb2/tb3
		' columns then come back as nulls.
		SqlSTRING &= " FROM GETUC05 As tb1 "
		SqlSTRING &= " LEFT JOIN GETUC02 As tb2"
		SqlSTRING &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TUKI=tb1.TUKI AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"

		SqlSTRING &= " LEFT JOIN GETUC03 As tb3"
		SqlSTRING &= " ON(tb3.NENDO=tb1.NENDO AND tb3.TUKI=tb1.TUKI AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"

		' g選択 is written into the SQL as a literal, so the database picks the branch: with g選択 = 1
		' the text reads "0=1 AND …" OR "1=1 AND …", and only the second branch can hold. TUKI is
		' quoted, while TCD and HCD are inserted unquoted.
		SqlSTRING &= " where tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")"
		' If 保険者マスタ has no row for the TCD/HCD, the subquery yields null, the comparison is not
		' true, and the record is left out.
		SqlSTRING &= " OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

		CHKGC15 = False

		Try
			RS = dbj.ExecuteSql2(SqlSTRING)

			If RS.HasRows Then
				Do Until RS.Read <> True
					Dim a集計年月日 = CDate(RS("tb1_NENDO"))
					' Every slot defaults to "0", so a missing or null tb2/tb3 value adds nothing
					' to a sum. The checks below read tb2 slots 0, 1, 3, 5, 7, 9 and 11 and add
					' the tb3 slot 13 higher.
					Dim ss(26) As String

					For i = 0 To 26
						ss(i) = "0"
					Next

					If RS.HasRows Then
						If Not IsDBNull(RS("tb2_G0C192")) Then ss(0) = RS("tb2_G0C192")
						If Not IsDBNull(RS("tb2_G0C221")) Then ss(1) = RS("tb2_G0C221")
						If Not IsDBNull(RS("tb2_G0C221")) Then ss(2) = RS("tb2_G0C221")
						If Not IsDBNull(RS("tb2_G0C198")) Then ss(3) = RS("tb2_G0C198")
						If Not IsDBNull(RS("tb2_G0C198")) Then ss(4) = RS("tb2_G0C198")
						If Not IsDBNull(RS("tb2_G0C234")) Then ss(5) = RS("tb2_G0C234")
						If Not IsDBNull(RS("tb2_G0C234")) Then ss(6) = RS("tb2_G0C234")
						If Not IsDBNull(RS("tb2_G0C235")) Then ss(7) = RS("tb2_G0C235")
						If Not IsDBNull(RS("tb2_G0C235")) Then ss(8) = RS("tb2_G0C235")
						If Not IsDBNull(RS("tb2_G0C236")) Then ss(9) = RS("tb2_G0C236")
						If Not IsDBNull(RS("tb2_G0C236")) Then ss(10) = RS("tb2_G0C236")
						If Not IsDBNull(RS("tb2_G0C239")) Then ss(11) = RS("tb2_G0C239")
						If Not IsDBNull(RS("tb2_G0C239")) Then ss(12) = RS("tb2_G0C239")

						If Not IsDBNull(RS("tb3_G0C246")) Then ss(13) = RS("tb3_G0C246")
						If Not IsDBNull(RS("tb3_G0C275")) Then ss(14) = RS("tb3_G0C275")
						If Not IsDBNull(RS("tb3_G0C275")) Then ss(15) = RS("tb3_G0C275")
						If Not IsDBNull(RS("tb3_G0C252")) Then ss(16) = RS("tb3_G0C252")
						If Not IsDBNull(RS("tb3_G0C252")) Then ss(17) = RS("tb3_G0C252")
						If Not IsDBNull(RS("tb3_G0C288")) Then ss(18) = RS("tb3_G0C288")
						If Not IsDBNull(RS("tb3_G0C288")) Then ss(19) = RS("tb3_G0C288")
						If Not IsDBNull(RS("tb3_G0C289")) Then ss(20) = RS("tb3_G0C289")
						If Not IsDBNull(RS("tb3_G0C289")) Then ss(21) = RS("tb3_G0C289")
						If Not IsDBNull(RS("tb3_G0C290")) Then ss(22) = RS("tb3_G0C290")
						If Not IsDBNull(RS("tb3_G0C290")) Then ss(23) = RS("tb3_G0C290")
						If Not IsDBNull(RS("tb3_G0C293")) Then ss(24) = RS("tb3_G0C293")
						If Not IsDBNull(RS("tb3_G0C293")) Then ss(25) = RS("tb3_G0C293")
					End If

					'20190214ここから
					OUTCNT += 1
					' ReDim Preserve can only resize the last dimension, so records run along the
					' second index and the first stays 0..400.
					ReDim Preserve GETUERRW(400, OUTCNT)
					' tb1_NENDO must parse as a date, or the row fails and the whole call throws.
					GETUERRW(0, OUTCNT) = DateTime.Parse(RS("tb1_NENDO")).ToString("yyyy/MM/dd")
					If Not IsDBNull(RS("tb1_TUKI")) Then
						GETUERRW(1, OUTCNT) = DateTime.Parse(RS("tb1_TUKI")).ToString("yyyy/MM/dd")
					Else
						GETUERRW(1, OUTCNT) = ""
					End If
					GETUERRW(2, OUTCNT) = RS("tb1_TCD")
					GETUERRW(3, OUTCNT) = RS("tb1_HCD")
					' Slots 0–5 hold the header: dates, TCD, HCD, the fixed value 31 and the form
					' label.
					GETUERRW(4, OUTCNT) = 31
					GETUERRW(5, OUTCNT) = "事業月報Ｃ表（１）"
					' Each check k uses four slots 84 apart: code at 6+k, GETUC05 value at 90+k,
					' comparison value at 174+k and mark at 258+k. For example, EGC1064 (k = 1)
					' uses 7, 91, 175 and 259.
					GETUERRW(6, OUTCNT) = "EGC1062"
					GETUERRW(90, OUTCNT) = Val(RS("tb1_G0C550")).ToString("#,0")
					GETUERRW(174, OUTCNT) = Val(RS("tb1_G0C551")).ToString("#,0")
					' This first check marks ○ only when the two GETUC05 columns are equal; the
					' checks after it compare against sums instead.
					If RS("tb1_G0C550") = RS("tb1_G0C551") Then
						GETUERRW(258, OUTCNT) = "○"
					Else
						GETUERRW(258, OUTCNT) = "△"
					End If

					GETUERRW(7, OUTCNT) = "EGC1064"
					GETUERRW(91, OUTCNT) = Val(RS("tb1_G0C534")).ToString("#,0")
					GETUERRW(175, OUTCNT) = (Val(ss(0)) + Val(ss(13))).ToString("#,0")

					' ○ when the GETUC05 value is at least the GETUC02 + GETUC03 sum. For example,
					' G0C534 = 100, G0C192 = 60 and G0C246 = 30 give a sum of 90, and 100 >= 90
					' gives ○. Displayed values use "#,0", so 1234567 shows as "1,234,567".
					If RS("tb1_G0C534") >= (Val(ss(0)) + Val(ss(13))) Then
						GETUERRW(259, OUTCNT) = "○"
					Else
						GETUERRW(259, OUTCNT) = "△"
					End If


					GETUERRW(8, OUTCNT) = "EGC1065"
					GETUERRW(92, OUTCNT) = Val(RS("tb1_G0C548")).ToString("#,0")
					GETUERRW(176, OUTCNT) = (Val(ss(1)) + Val(ss(14))).ToString("#,0")
					If RS("tb1_G0C548") >= (Val(ss(1)) + Val(ss(14))) Then
						GETUERRW(260, OUTCNT) = "○"
					Else
						GETUERRW(260, OUTCNT) = "△"
					End If

					GETUERRW(9, OUTCNT) = "EGC1067"
					GETUERRW(93, OUTCNT) = Val(RS("tb1_G0C539")).ToString("#,0")
					GETUERRW(177, OUTCNT) = (Val(ss(3)) + Val(ss(16))).ToString("#,0")
					If RS("tb1_G0C539") >= (Val(ss(3)) + Val(ss(16))) Then
						GETUERRW(261, OUTCNT) = "○"
					Else
						GETUERRW(261, OUTCNT) = "△"
					End If

					GETUERRW(10, OUTCNT) = "EGC1069"
					GETUERRW(94, OUTCNT) = Val(RS("tb1_G0C554")).ToString("#,0")
					GETUERRW(178, OUTCNT) = (Val(ss(5)) + Val(ss(18))).ToString("#,0")
					If RS("tb1_G0C554") >= (Val(ss(5)) + Val(ss(18))) Then
						GETUERRW(262, OUTCNT) = "○"
					Else
						GETUERRW(262, OUTCNT) = "△"
					End If

					GETUERRW(11, OUTCNT) = "EGC1070"
					GETUERRW(95, OUTCNT) = Val(RS("tb1_G0C555")).ToString("#,0")
					GETUERRW(179, OUTCNT) = (Val(ss(7)) + Val(ss(20))).ToString("#,0")
					If RS("tb1_G0C555") >= (Val(ss(7)) + Val(ss(20))) Then
						GETUERRW(263, OUTCNT) = "○"
					Else
						GETUERRW(263, OUTCNT) = "△"
					End If

					GETUERRW(12, OUTCNT) = "EGC1071"
					GETUERRW(96, OUTCNT) = Val(RS("tb1_G0C556")).ToString("#,0")
					GETUERRW(180, OUTCNT) = (Val(ss(9)) + Val(ss(22))).ToString("#,0")
					If RS("tb1_G0C556") >= (Val(ss(9)) + Val(ss(22))) Then
						GETUERRW(264, OUTCNT) = "○"
					Else
						GETUERRW(264, OUTCNT) = "△"
					End If

					GETUERRW(13, OUTCNT) = "EGC1072"
					GETUERRW(97, OUTCNT) = Val(RS("tb1_G0C558")).ToString("#,0")
					GETUERRW(181, OUTCNT) = (Val(ss(11)) + Val(ss(24))).ToString("#,0")
					If RS("tb1_G0C558") >= (Val(ss(11)) + Val(ss(24))) Then
						GETUERRW(265, OUTCNT) = "○"
					Else
						GETUERRW(265, OUTCNT) = "△"
					End If
					'20190214ここまで
				Loop
			End If

			RS.Dispose()
			RS = Nothing

			Exit Try
		Catch ex As Exception
			' The method name is prefixed to the message, and the original exception is kept as
			' the inner exception.
			Throw New Exception("CHKGC15 " + ex.Message, ex)
		Finally
			' The success path already set RS to Nothing, so this disposes the reader only when an
			' exception left it open.
			If Not RS Is Nothing Then RS.Dispose()
		End Try

		' This is reached only when no exception occurred.
		CHKGC15 = True
	End Function
End Class
