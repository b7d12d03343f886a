' Compares each selected JISY102 row with the matching figures in six related tables and appends
' the results to the HJERRW grid. J09021CHK builds one LEFT JOIN query and reads it through
' dbj.ExecuteSql2. For each row it copies eighteen joined values into a string buffer, where a
' missing value counts as zero. For each of eighteen items it then writes an item code, the
' JISY102 value, the joined value and a ○ or × match mark. HJERRW and OUTCNT are not local to this
' method, so each call adds rows after those already in the grid. Which rows are read depends on
' g選択 and on the shared gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ values.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc


Partial Public Class ClsCheck

	''' <summary>
	''' g選択 = 0 checks only the insurer held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and g選択 = 1 checks every insurer whose
	''' 保険者マスタ.SEL is 1. Returns True after all rows are written, and wraps and rethrows any
	''' failure.
	''' </summary>
	Public Function J09021CHK(g選択 As Integer) As Boolean
		Dim r As OdbcDataReader = Nothing

		Dim SQLSTR As String = ""
		' Every column gets an alias prefixed with its table. Without it, the J0193 and J0192
		' columns from tb4 through tb7 would share names and could not be told apart by r(...).
		SQLSTR = "SELECT "
		SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
		SQLSTR = SQLSTR & ", tb1.TUKI As tb1_TUKI"
		SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"
		SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"
		SQLSTR = SQLSTR & ", tb1.J0111 As tb1_J0111"
		SQLSTR = SQLSTR & ", tb1.J0121 As tb1_J0121"
		SQLSTR = SQLSTR & ", tb1.J0132 As tb1_J0132"
		SQLSTR = SQLSTR & ", tb1.J0133 As tb1_J0133"
		SQLSTR = SQLSTR & ", tb1.J0211 As tb1_J0211"
		SQLSTR = SQLSTR & ", tb1.J0221 As tb1_J0221"
		SQLSTR = SQLSTR & ", tb1.J0232 As tb1_J0232"
		SQLSTR = SQLSTR & ", tb1.J0233 As tb1_J0233"
		SQLSTR = SQLSTR & ", tb1.J0311 As tb1_J0311"
		SQLSTR = SQLSTR & ", tb1.J0321 As tb1_J0321"
		SQLSTR = SQLSTR & ", tb1.J0332 As tb1_J0332"
		SQLSTR = SQLSTR & ", tb1.J0333 As tb1_J0333"
		SQLSTR = SQLSTR & ", tb1.J0411 As tb1_J0411"
		SQLSTR = SQLSTR & ", tb1.J0421 As tb1_J0421"
		SQLSTR = SQLSTR & ", tb1.J0432 As tb1_J0432"
		SQLSTR = SQLSTR & ", tb1.J0433 As tb1_J0433"
		SQLSTR = SQLSTR & ", tb1.J0511 As tb1_J0511"
		SQLSTR = SQLSTR & ", tb1.J0521 As tb1_J0521"

		SQLSTR = SQLSTR & ", tb2.J1215 As tb2_J1215"
		SQLSTR = SQLSTR & ", tb2.J2215 As tb2_J2215"

		SQLSTR = SQLSTR & ", tb3.J1191 As tb3_J1191"
		SQLSTR = SQLSTR & ", tb3.J2191 As tb3_J2191"
		SQLSTR = SQLSTR & ", tb3.J3215 As tb3_J3215"
		SQLSTR = SQLSTR & ", tb3.J3191 As tb3_J3191"
		SQLSTR = SQLSTR & ", tb3.J4215 As tb3_J4215"
		SQLSTR = SQLSTR & ", tb3.J4191 As tb3_J4191"
		SQLSTR = SQLSTR & ", tb3.J5215 As tb3_J5215"
		SQLSTR = SQLSTR & ", tb3.J5191 As tb3_J5191"

		SQLSTR = SQLSTR & ", tb4.J0193 As tb4_J0193"
		SQLSTR = SQLSTR & ", tb4.J0192 As tb4_J0192"

		SQLSTR = SQLSTR & ", tb5.J0193 As tb5_J0193"
		SQLSTR = SQLSTR & ", tb5.J0192 As tb5_J0192"

		SQLSTR = SQLSTR & ", tb6.J0193 As tb6_J0193"
		SQLSTR = SQLSTR & ", tb6.J0192 As tb6_J0192"

		SQLSTR = SQLSTR & ", tb7.J0193 As tb7_J0193"
		SQLSTR = SQLSTR & ", tb7.J0192 As tb7_J0192"

		' Each join is a LEFT JOIN, so a JISY102 row with no partner row is still returned, with
		' that partner's columns NULL. tb2 and tb3 also match on DIV=00, while tb4 to tb7 match
		' only on year, TCD and HCD.
		SQLSTR = SQLSTR & " FROM JISY102 As tb1 "
		SQLSTR = SQLSTR & " LEFT JOIN JISY07021 As tb2"
		SQLSTR = SQLSTR & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=00)"
		SQLSTR = SQLSTR & " LEFT JOIN JISY07022 As tb3"
		SQLSTR = SQLSTR & " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=00)"
		SQLSTR = SQLSTR & " LEFT JOIN JISY091 As tb4"
		SQLSTR = SQLSTR & " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
		SQLSTR = SQLSTR & " LEFT JOIN JISY0912 As tb5"
		SQLSTR = SQLSTR & " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"
		SQLSTR = SQLSTR & " LEFT JOIN JISY0913 As tb6"
		SQLSTR = SQLSTR & " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
		SQLSTR = SQLSTR & " LEFT JOIN JISY0914 As tb7"
		SQLSTR = SQLSTR & " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD)"

		' AND binds tighter than OR, so this reads as (HCD equals the given insurer AND g選択=0) OR
		' (SEL is 1 AND g選択=1). Both branches are further limited to HCD 300 through 887 and
		' DIV=00.
		SQLSTR = SQLSTR & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.DIV=00 "

		' The result becomes True only at the end. Failures leave by the rethrow in Catch, so
		' callers get an exception rather than False.
		J09021CHK = False
		Try
			r = dbj.ExecuteSql2(SQLSTR)
			' With no rows, nothing is added to HJERRW, OUTCNT is unchanged and the method still
			' returns True.
			If r.HasRows Then
				Do Until r.Read() = False

					' The year value is converted to Date. A value that cannot be converted raises
					' an exception, which the Catch wraps.
					Dim w年度 As Date = r("tb1_NENDO")

					' Each slot starts as "0". A joined column that is NULL because no partner row
					' exists is then compared as zero: Val("0") gives 0.
					Dim chkdata(18) As String
					Dim i As Integer
					For i = 0 To 18
						chkdata(i) = "0"
					Next i

					If r.HasRows Then
						If Not IsDBNull(r("tb2_J1215")) Then
							chkdata(0) = r("tb2_J1215")
						End If
						If Not IsDBNull(r("tb2_J2215")) Then
							chkdata(1) = r("tb2_J2215")
						End If
						If Not IsDBNull(r("tb3_J1191")) Then
							chkdata(2) = r("tb3_J1191")
						End If
						If Not IsDBNull(r("tb3_J2191")) Then
							chkdata(3) = r("tb3_J2191")
						End If
						If Not IsDBNull(r("tb3_J3215")) Then
							chkdata(4) = r("tb3_J3215")
						End If
						If Not IsDBNull(r("tb3_J3191")) Then
							chkdata(5) = r("tb3_J3191")
						End If
						If Not IsDBNull(r("tb3_J4215")) Then
							chkdata(6) = r("tb3_J4215")
						End If
						If Not IsDBNull(r("tb3_J4191")) Then
							chkdata(7) = r("tb3_J4191")
						End If
						If Not IsDBNull(r("tb3_J5215")) Then
							chkdata(8) = r("tb3_J5215")
						End If
						If Not IsDBNull(r("tb3_J5191")) Then
							chkdata(9) = r("tb3_J5191")
						End If
						If Not IsDBNull(r("tb4_J0193")) Then
							chkdata(10) = r("tb4_J0193")
						End If
						If Not IsDBNull(r("tb4_J0192")) Then
							chkdata(11) = r("tb4_J0192")
						End If
						If Not IsDBNull(r("tb5_J0193")) Then
							chkdata(12) = r("tb5_J0193")
						End If
						If Not IsDBNull(r("tb5_J0192")) Then
							chkdata(13) = r("tb5_J0192")
						End If
						If Not IsDBNull(r("tb6_J0193")) Then
							chkdata(14) = r("tb6_J0193")
						End If
						If Not IsDBNull(r("tb6_J0192")) Then
							chkdata(15) = r("tb6_J0192")
						End If
						If Not IsDBNull(r("tb7_J0193")) Then
							chkdata(16) = r("tb7_J0193")
						End If
						If Not IsDBNull(r("tb7_J0192")) Then
							chkdata(17) = r("tb7_J0192")
						End If
					End If

                    ' Each buffer slot is parsed with Val and paired with one JISY102 column. For
                    ' example, chkdata(0) from tb2.J1215 is checked against tb1.J0111, and
                    ' chkdata(10) from tb4.J0193 against tb1.J0132.
                    Dim db_m額 As Decimal = CType(Val(chkdata(0)), Decimal)
                    Dim db_k額 As Decimal = CType(Val(chkdata(2)), Decimal)
                    Dim db_h額 As Decimal = CType(Val(chkdata(10)), Decimal)
                    Dim db_s額 As Decimal = CType(Val(chkdata(11)), Decimal)

                    Dim db_m数 As Decimal = CType(Val(chkdata(1)), Decimal)
                    Dim db_k数 As Decimal = CType(Val(chkdata(3)), Decimal)
                    Dim db_h数 As Decimal = CType(Val(chkdata(12)), Decimal)
                    Dim db_s数 As Decimal = CType(Val(chkdata(13)), Decimal)

                    Dim db_回額 As Decimal = CType(Val(chkdata(4)), Decimal)
                    Dim db_同額 As Decimal = CType(Val(chkdata(5)), Decimal)
                    Dim db_歯額 As Decimal = CType(Val(chkdata(14)), Decimal)
                    Dim db_漢額 As Decimal = CType(Val(chkdata(15)), Decimal)

                    Dim db_回数 As Decimal = CType(Val(chkdata(6)), Decimal)
                    Dim db_同数 As Decimal = CType(Val(chkdata(7)), Decimal)
                    Dim db_歯数 As Decimal = CType(Val(chkdata(16)), Decimal)
                    Dim db_漢数 As Decimal = CType(Val(chkdata(17)), Decimal)

                    Dim db_計額 As Decimal = CType(Val(chkdata(8)), Decimal)
                    Dim db_計数 As Decimal = CType(Val(chkdata(9)), Decimal)

                    ' The counter is raised before writing, so this row goes into the new highest
                    ' column. If OUTCNT enters at 0, the first row lands at index 1.
                    OUTCNT = OUTCNT + 1

					' ReDim Preserve can only resize the last dimension. That is why the row
					' number is the second index and the 401 field slots stay fixed.
					ReDim Preserve HJERRW(400, OUTCNT)

					' Slots 0 to 3 hold the row's key: year, month, TCD and HCD.
					HJERRW(0, OUTCNT) = r("tb1_NENDO")                      '年度

					' Month is the only key column checked for NULL; a NULL month is stored as an
					' empty string.
					If Not IsDBNull(r("tb1_TUKI")) Then
						HJERRW(1, OUTCNT) = r("tb1_TUKI")                       '月
					Else
						HJERRW(1, OUTCNT) = ""                                  '月
					End If

					HJERRW(2, OUTCNT) = r("tb1_TCD")                        '都道府県番号
					HJERRW(3, OUTCNT) = r("tb1_HCD")                        '保険者番号


					' Slots 4 and 5 carry a fixed form code and form name, identical on every row
					' this method writes.
					HJERRW(4, OUTCNT) = 767                                 '帳票ｺｰﾄﾞ
					HJERRW(5, OUTCNT) = "様式第９－２（その１）"            '帳票名


					' Items are laid out in bands 80 apart: code at n, stored value at n+80,
					' joined value at n+160, mark at n+240. Here the n = 6 and 7 positions are
					' blanked in all four bands.
					HJERRW(6, OUTCNT) = ""
					HJERRW(86, OUTCNT) = ""
					HJERRW(166, OUTCNT) = ""
					HJERRW(246, OUTCNT) = ""
					HJERRW(7, OUTCNT) = ""
					HJERRW(87, OUTCNT) = ""
					HJERRW(167, OUTCNT) = ""
					HJERRW(247, OUTCNT) = ""

					' First of eighteen items, n = 8 to 25. This one fills 8, 88, 168 and 248. For
					' example, J0111 = 1234567 is shown as "1,234,567" under the "#,0" format.
					HJERRW(8, OUTCNT) = "EJ92103"                           '項目ｺｰﾄﾞ
					HJERRW(88, OUTCNT) = Val(r("tb1_J0111") + 0).ToString("#,0")
					HJERRW(168, OUTCNT) = Val(db_m額).ToString("#,0")
					' The mark compares the raw values, not the formatted strings. A difference
					' hidden by rounding in the display still gives ×.
					HJERRW(248, OUTCNT) = If(r("tb1_J0111") + 0 = db_m額, "○", "×")

					HJERRW(9, OUTCNT) = "EJ92104"                           '項目ｺｰﾄﾞ
					HJERRW(89, OUTCNT) = Val(r("tb1_J0121") + 0).ToString("#,0")
					HJERRW(169, OUTCNT) = Val(db_k額).ToString("#,0")
					HJERRW(249, OUTCNT) = If(r("tb1_J0121") + 0 = db_k額, "○", "×")

					HJERRW(10, OUTCNT) = "EJ92105"                          '項目ｺｰﾄﾞ
					' Items n = 10, 14, 18 and 22 use eight decimal places, so 0.5 is shown as
					' "0.50000000". The other items are shown as whole numbers with thousands
					' separators.
					HJERRW(90, OUTCNT) = Val(r("tb1_J0132") + 0).ToString("0.00000000")
					HJERRW(170, OUTCNT) = Val(db_h額).ToString("0.00000000")
					HJERRW(250, OUTCNT) = If(r("tb1_J0132") + 0 = db_h額, "○", "×")

					HJERRW(11, OUTCNT) = "EJ92106"                          '項目ｺｰﾄﾞ
					HJERRW(91, OUTCNT) = Val(r("tb1_J0133") + 0).ToString("#,0")
					HJERRW(171, OUTCNT) = Val(db_s額).ToString("#,0")
					HJERRW(251, OUTCNT) = If(r("tb1_J0133") + 0 = db_s額, "○", "×")

					HJERRW(12, OUTCNT) = "EJ92107"                          '項目ｺｰﾄﾞ
					HJERRW(92, OUTCNT) = Val(r("tb1_J0211") + 0).ToString("#,0")
					HJERRW(172, OUTCNT) = Val(db_m数).ToString("#,0")
					HJERRW(252, OUTCNT) = If(r("tb1_J0211") + 0 = db_m数, "○", "×")

					HJERRW(13, OUTCNT) = "EJ92108"                          '項目ｺｰﾄﾞ
					HJERRW(93, OUTCNT) = Val(r("tb1_J0221") + 0).ToString("#,0")
					HJERRW(173, OUTCNT) = Val(db_k数).ToString("#,0")
					HJERRW(253, OUTCNT) = If(r("tb1_J0221") + 0 = db_k数, "○", "×")

					HJERRW(14, OUTCNT) = "EJ92109"                          '項目ｺｰﾄﾞ
					HJERRW(94, OUTCNT) = Val(r("tb1_J0232") + 0).ToString("0.00000000")
					HJERRW(174, OUTCNT) = Val(db_h数).ToString("0.00000000")
					HJERRW(254, OUTCNT) = If(r("tb1_J0232") + 0 = db_h数, "○", "×")

					HJERRW(15, OUTCNT) = "EJ92110"                          '項目ｺｰﾄﾞ
					HJERRW(95, OUTCNT) = Val(r("tb1_J0233") + 0).ToString("#,0")
					HJERRW(175, OUTCNT) = Val(db_s数).ToString("#,0")
					HJERRW(255, OUTCNT) = If(r("tb1_J0233") + 0 = db_s数, "○", "×")

					HJERRW(16, OUTCNT) = "EJ92111"                          '項目ｺｰﾄﾞ
					HJERRW(96, OUTCNT) = Val(r("tb1_J0311") + 0).ToString("#,0")
					HJERRW(176, OUTCNT) = Val(db_回額).ToString("#,0")
					HJERRW(256, OUTCNT) = If(r("tb1_J0311") + 0 = db_回額, "○", "×")

					HJERRW(17, OUTCNT) = "EJ92112"                          '項目ｺｰﾄﾞ
					HJERRW(97, OUTCNT) = Val(r("tb1_J0321") + 0).ToString("#,0")
					HJERRW(177, OUTCNT) = Val(db_同額).ToString("#,0")
					HJERRW(257, OUTCNT) = If(r("tb1_J0321") + 0 = db_同額, "○", "×")

					HJERRW(18, OUTCNT) = "EJ92113"                          '項目ｺｰﾄﾞ
					HJERRW(98, OUTCNT) = Val(r("tb1_J0332") + 0).ToString("0.00000000")
					HJERRW(178, OUTCNT) = Val(db_歯額).ToString("0.00000000")
					HJERRW(258, OUTCNT) = If(r("tb1_J0332") + 0 = db_歯額, "○", "×")

					HJERRW(19, OUTCNT) = "EJ92114"                          '項目ｺｰﾄﾞ
					HJERRW(99, OUTCNT) = Val(r("tb1_J0333") + 0).ToString("#,0")
					HJERRW(179, OUTCNT) = Val(db_漢額).ToString("#,0")
					HJERRW(259, OUTCNT) = If(r("tb1_J0333") + 0 = db_漢額, "○", "×")

					HJERRW(20, OUTCNT) = "EJ92115"                          '項目ｺｰﾄﾞ
					HJERRW(100, OUTCNT) = Val(r("tb1_J0411") + 0).ToString("#,0")
					HJERRW(180, OUTCNT) = Val(db_回数).ToString("#,0")
					HJERRW(260, OUTCNT) = If(r("tb1_J0411") + 0 = db_回数, "○", "×")

					HJERRW(21, OUTCNT) = "EJ92116"                          '項目ｺｰﾄﾞ
					HJERRW(101, OUTCNT) = Val(r("tb1_J0421") + 0).ToString("#,0")
					HJERRW(181, OUTCNT) = Val(db_同数).ToString("#,0")
					HJERRW(261, OUTCNT) = If(r("tb1_J0421") + 0 = db_同数, "○", "×")

					HJERRW(22, OUTCNT) = "EJ92117"                          '項目ｺｰﾄﾞ
					HJERRW(102, OUTCNT) = Val(r("tb1_J0432") + 0).ToString("0.00000000")
					HJERRW(182, OUTCNT) = Val(db_歯数).ToString("0.00000000")
					HJERRW(262, OUTCNT) = If(r("tb1_J0432") + 0 = db_歯数, "○", "×")

					HJERRW(23, OUTCNT) = "EJ92118"                          '項目ｺｰﾄﾞ
					HJERRW(103, OUTCNT) = Val(r("tb1_J0433") + 0).ToString("#,0")
					HJERRW(183, OUTCNT) = Val(db_漢数).ToString("#,0")
					HJERRW(263, OUTCNT) = If(r("tb1_J0433") + 0 = db_漢数, "○", "×")

					HJERRW(24, OUTCNT) = "EJ92119"                          '項目ｺｰﾄﾞ
					HJERRW(104, OUTCNT) = Val(r("tb1_J0511") + 0).ToString("#,0")
					HJERRW(184, OUTCNT) = Val(db_計額).ToString("#,0")
					' The last two items compare J0511 and J0521 with tb3.J5215 and tb3.J5191.
					HJERRW(264, OUTCNT) = If(r("tb1_J0511") + 0 = db_計額, "○", "×")

					HJERRW(25, OUTCNT) = "EJ92120"                          '項目ｺｰﾄﾞ
					HJERRW(105, OUTCNT) = Val(r("tb1_J0521") + 0).ToString("#,0")
					HJERRW(185, OUTCNT) = Val(db_計数).ToString("#,0")
					HJERRW(265, OUTCNT) = If(r("tb1_J0521") + 0 = db_計数, "○", "×")
				Loop
			End If

			' Setting r to Nothing after Dispose stops the Finally block from disposing the same
			' reader a second time.
			r.Dispose()
			r = Nothing

		Catch ex As System.Exception
			' The method name is added to the message, and the original exception is kept as the
			' inner exception.
			Throw New Exception("J09021CHK " & ex.Message, ex)
		Finally
			'後処理
			If Not r Is Nothing Then
				r.Dispose()
				r = Nothing
			End If
		End Try

		' Reached only when the query and every row have been processed without an exception.
		J09021CHK = True

	End Function

End Class
