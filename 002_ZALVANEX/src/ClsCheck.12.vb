' Builds one SQL query over GETUC0 and GETUC02 to GETUC05 for a single TUKI value, runs it through
' dbj.ExecuteSql2, and turns each returned row into one new column of the two-dimensional string
' array GETUERRW, counted by OUTCNT. Each column holds key values, header labels, check codes, the
' reported values, the recomputed sums or ratios, and a mark of ○, × or △ per check. Sum checks
' compare a reported total with the sum of its parts. Ratio checks compare this month's totals
' with the same month a year earlier, taken from a self-join of GETUC0. gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before the call, and the function either returns True or throws with
' its own name prefixed to the message.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsCheck

	'---------------------------------------------------------------------------------------
	' 方　式：事業月報Ｃ表（２）エラーチェックＳＱＬ作成（モード：2）＜521＞
	'---------------------------------------------------------------------------------------
	Public Function GC0CHK521(ByVal g選択 As Integer) As Boolean

		' The reader is declared outside the Try so that the Finally block can still dispose it
		' when an exception leaves it open.
		Dim CN As OdbcDataReader = Nothing
		' The query is built by plain string concatenation, so every value inserted below becomes
		' part of the SQL text itself rather than a parameter.
		Dim SQLtxt As String = ""

		'--SQL文の作成
		SQLtxt = "SELECT "
		' Every column is aliased as table alias, underscore, column name, for example tb2.G0C379
		' becomes tb2_G0C379. This is the name the loop reads back, and it lets the same column
		' from tb1 and tb6 (such as G0C036) be told apart.
		SQLtxt += " tb1.NENDO As tb1_NENDO"
		SQLtxt += ", tb1.TUKI As tb1_TUKI"
		SQLtxt += ", tb1.TCD As tb1_TCD"
		SQLtxt += ", tb1.HCD As tb1_HCD"
		' From here to G0C106, tb1 holds two totals and their parts. G0C069 is checked against
		' G0C066+G0C068+G0C105 plus tb5 G0C599 and G0C600, and G0C074 against G0C071+G0C073+G0C106
		' plus tb5 G0C601 and G0C602. For example, a total of 100 with parts 40, 30, 20, 5 and 5
		' gives ○, and any other total gives ×.
		SQLtxt += ", tb1.G0C069 As tb1_G0C069"
		SQLtxt += ", tb1.G0C066 As tb1_G0C066"
		SQLtxt += ", tb1.G0C068 As tb1_G0C068"
		SQLtxt += ", tb1.G0C105 As tb1_G0C105"
		SQLtxt += ", tb1.G0C074 As tb1_G0C074"
		SQLtxt += ", tb1.G0C071 As tb1_G0C071"
		SQLtxt += ", tb1.G0C073 As tb1_G0C073"
		SQLtxt += ", tb1.G0C106 As tb1_G0C106"
		' G0C036 is checked against G0C031 to G0C035 plus tb5 G0C559 and G0C560, and G0C048
		' against G0C043 to G0C047 plus tb5 G0C562 and G0C563. Both totals, together with G0C069
		' and G0C074, are also the numerators of the year-on-year ratios.
		SQLtxt += ", tb1.G0C036 As tb1_G0C036"
		SQLtxt += ", tb1.G0C031 As tb1_G0C031"
		SQLtxt += ", tb1.G0C032 As tb1_G0C032"
		SQLtxt += ", tb1.G0C033 As tb1_G0C033"
		SQLtxt += ", tb1.G0C034 As tb1_G0C034"
		SQLtxt += ", tb1.G0C035 As tb1_G0C035"
		SQLtxt += ", tb1.G0C048 As tb1_G0C048"
		SQLtxt += ", tb1.G0C043 As tb1_G0C043"
		SQLtxt += ", tb1.G0C044 As tb1_G0C044"
		SQLtxt += ", tb1.G0C045 As tb1_G0C045"
		SQLtxt += ", tb1.G0C046 As tb1_G0C046"
		SQLtxt += ", tb1.G0C047 As tb1_G0C047"
		' tb2 gives two totals, each followed by its seven parts. G0C379 must equal G0C375 to
		' G0C378 plus G0C581 to G0C583, and G0C395 must equal G0C391 to G0C394 plus G0C584 to
		' G0C586.
		SQLtxt += ", tb2.G0C379 As tb2_G0C379"
		SQLtxt += ", tb2.G0C375 As tb2_G0C375"
		SQLtxt += ", tb2.G0C376 As tb2_G0C376"
		SQLtxt += ", tb2.G0C377 As tb2_G0C377"
		SQLtxt += ", tb2.G0C378 As tb2_G0C378"
		SQLtxt += ", tb2.G0C581 As tb2_G0C581"
		SQLtxt += ", tb2.G0C582 As tb2_G0C582"
		SQLtxt += ", tb2.G0C583 As tb2_G0C583"
		SQLtxt += ", tb2.G0C395 As tb2_G0C395"
		SQLtxt += ", tb2.G0C391 As tb2_G0C391"
		SQLtxt += ", tb2.G0C392 As tb2_G0C392"
		SQLtxt += ", tb2.G0C393 As tb2_G0C393"
		SQLtxt += ", tb2.G0C394 As tb2_G0C394"
		SQLtxt += ", tb2.G0C584 As tb2_G0C584"
		SQLtxt += ", tb2.G0C585 As tb2_G0C585"
		SQLtxt += ", tb2.G0C586 As tb2_G0C586"
		' tb3 follows the same pattern: G0C403 is checked against G0C399 to G0C402 and G0C587 to
		' G0C589, and G0C419 against G0C415 to G0C418 and G0C590 to G0C592.
		SQLtxt += ", tb3.G0C403 As tb3_G0C403"
		SQLtxt += ", tb3.G0C399 As tb3_G0C399"
		SQLtxt += ", tb3.G0C400 As tb3_G0C400"
		SQLtxt += ", tb3.G0C401 As tb3_G0C401"
		SQLtxt += ", tb3.G0C402 As tb3_G0C402"
		SQLtxt += ", tb3.G0C587 As tb3_G0C587"
		SQLtxt += ", tb3.G0C588 As tb3_G0C588"
		SQLtxt += ", tb3.G0C589 As tb3_G0C589"
		SQLtxt += ", tb3.G0C419 As tb3_G0C419"
		SQLtxt += ", tb3.G0C415 As tb3_G0C415"
		SQLtxt += ", tb3.G0C416 As tb3_G0C416"
		SQLtxt += ", tb3.G0C417 As tb3_G0C417"
		SQLtxt += ", tb3.G0C418 As tb3_G0C418"
		SQLtxt += ", tb3.G0C590 As tb3_G0C590"
		SQLtxt += ", tb3.G0C591 As tb3_G0C591"
		SQLtxt += ", tb3.G0C592 As tb3_G0C592"
		' In tb4 each total is listed first and is followed by its seven parts. G0C425 is checked
		' against G0C420 to G0C424 with G0C593 and G0C594, and G0C437 against G0C432 to G0C436
		' with G0C595 and G0C596.
		SQLtxt += ", tb4.G0C425 As tb4_G0C425"
		SQLtxt += ", tb4.G0C420 As tb4_G0C420"
		SQLtxt += ", tb4.G0C421 As tb4_G0C421"
		SQLtxt += ", tb4.G0C422 As tb4_G0C422"
		SQLtxt += ", tb4.G0C423 As tb4_G0C423"
		SQLtxt += ", tb4.G0C424 As tb4_G0C424"
		SQLtxt += ", tb4.G0C593 As tb4_G0C593"
		SQLtxt += ", tb4.G0C594 As tb4_G0C594"
		SQLtxt += ", tb4.G0C437 As tb4_G0C437"
		SQLtxt += ", tb4.G0C432 As tb4_G0C432"
		SQLtxt += ", tb4.G0C433 As tb4_G0C433"
		SQLtxt += ", tb4.G0C434 As tb4_G0C434"
		SQLtxt += ", tb4.G0C435 As tb4_G0C435"
		SQLtxt += ", tb4.G0C436 As tb4_G0C436"
		SQLtxt += ", tb4.G0C595 As tb4_G0C595"
		SQLtxt += ", tb4.G0C596 As tb4_G0C596"
		' tb5 supplies extra parts for the tb1 sums, plus its own totals G0C572 (parts G0C565 to
		' G0C571) and G0C580 (parts G0C573 to G0C579). It also supplies G0C561 and G0C564, which
		' must not exceed tb1 G0C036 and G0C048 respectively to be marked ○.
		SQLtxt += ", tb5.G0C599 As tb5_G0C599"
		SQLtxt += ", tb5.G0C600 As tb5_G0C600"
		SQLtxt += ", tb5.G0C601 As tb5_G0C601"
		SQLtxt += ", tb5.G0C602 As tb5_G0C602"
		SQLtxt += ", tb5.G0C559 As tb5_G0C559"
		SQLtxt += ", tb5.G0C560 As tb5_G0C560"
		SQLtxt += ", tb5.G0C562 As tb5_G0C562"
		SQLtxt += ", tb5.G0C563 As tb5_G0C563"
		SQLtxt += ", tb5.G0C572 As tb5_G0C572"
		SQLtxt += ", tb5.G0C565 As tb5_G0C565"
		SQLtxt += ", tb5.G0C566 As tb5_G0C566"
		SQLtxt += ", tb5.G0C567 As tb5_G0C567"
		SQLtxt += ", tb5.G0C568 As tb5_G0C568"
		SQLtxt += ", tb5.G0C569 As tb5_G0C569"
		SQLtxt += ", tb5.G0C570 As tb5_G0C570"
		SQLtxt += ", tb5.G0C571 As tb5_G0C571"
		SQLtxt += ", tb5.G0C580 As tb5_G0C580"
		SQLtxt += ", tb5.G0C573 As tb5_G0C573"
		SQLtxt += ", tb5.G0C574 As tb5_G0C574"
		SQLtxt += ", tb5.G0C575 As tb5_G0C575"
		SQLtxt += ", tb5.G0C576 As tb5_G0C576"
		SQLtxt += ", tb5.G0C577 As tb5_G0C577"
		SQLtxt += ", tb5.G0C578 As tb5_G0C578"
		SQLtxt += ", tb5.G0C579 As tb5_G0C579"
		SQLtxt += ", tb5.G0C561 As tb5_G0C561"
		SQLtxt += ", tb5.G0C564 As tb5_G0C564"
		' These four tb6 values are last year's figures for the same four totals and serve as the
		' ratio denominators. They are NULL whenever the self-join finds no matching row.
		SQLtxt += ", tb6.G0C036 As tb6_G0C036"
		SQLtxt += ", tb6.G0C048 As tb6_G0C048"
		SQLtxt += ", tb6.G0C069 As tb6_G0C069"
		SQLtxt += ", tb6.G0C074 As tb6_G0C074"
		' tb1 drives the query, and the loop appends exactly one output column for each tb1 row
		' that survives all joins and filters.
		SQLtxt += " FROM GETUC0 As tb1 "
		SQLtxt += " LEFT JOIN GETUC0 As tb6"
		' The self-join matches the row with the same TCD and HCD whose TUKI lies exactly one year
		' earlier. Because it is a LEFT JOIN, a month without a prior-year row is still returned,
		' with every tb6 column NULL.
		SQLtxt += " ON(tb6.TUKI=(tb1.TUKI + INTERVAL '-1 years') AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
		' These INNER JOINs require rows in GETUC02 to GETUC05 with the same TCD, HCD and TUKI as
		' tb1. If any one of them is absent, the tb1 row is dropped and gets no check output at
		' all.
		SQLtxt += " INNER JOIN GETUC02 As tb2 On tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD AND tb1.TUKI =  tb2.TUKI"
		SQLtxt += " INNER JOIN GETUC03 As tb3 On tb1.TCD =  tb3.TCD AND tb1.HCD =  tb3.HCD AND tb1.TUKI =  tb3.TUKI"
		SQLtxt += " INNER JOIN GETUC04 As tb4 On tb1.TCD =  tb4.TCD AND tb1.HCD =  tb4.HCD AND tb1.TUKI =  tb4.TUKI"
		SQLtxt += " INNER JOIN GETUC05 As tb5 On tb1.TCD =  tb5.TCD AND tb1.HCD =  tb5.HCD AND tb1.TUKI =  tb5.TUKI"
		' This is a fixed lower bound on TUKI, so months before it are never checked, whatever
		' gﾈﾝｹﾞﾂ holds.
		SQLtxt += " where tb1.TUKI >= '2008/06/01'"
		' gﾈﾝｹﾞﾂ is embedded as a quoted literal. Doubling any single quote keeps the value from
		' ending the literal early, and its CStr text must be a form the database accepts when
		' comparing it to TUKI.
		SQLtxt += " AND tb1.TUKI='" & Replace(CStr(gﾈﾝｹﾞﾂ), "'", "''") & "' "
		' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is inserted without quotes, so its ToString text is compared to TCD
		' exactly as written.
		SQLtxt += "AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
		'20160307 修正 国保と協会けんぽ追加
		SQLtxt += "AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") " & "OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1))"
		' The preceding clause writes g選択 into the SQL as a literal, so the server sees for
		' example 0=0 or 1=0. With 0, only HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept; with 1, every HCD
		' whose 保険者マスタ row has SEL = 1 is kept; any other value matches no rows. This last clause
		' additionally requires tb4 and tb5 to share TCD, HCD and TUKI.
		SQLtxt += " AND tb4.TCD=tb5.TCD AND tb4.HCD=tb5.HCD AND tb4.TUKI=tb5.TUKI "

		' False is only the starting value. Every failure is rethrown below, so a normal return
		' always goes through the True assignment at the end.
		GC0CHK521 = False

		' Everything from running the query to disposing the reader sits inside this block, so
		' errors from parsing or summing row values also carry the method name.
		Try
			'OdbcDataReader取得
			CN = dbj.ExecuteSql2(SQLtxt)
			' With an empty result, nothing is appended, OUTCNT and GETUERRW stay as they were,
			' and the function still returns True.
			If CN.HasRows = True Then

				' Each pass reads exactly one row, and the loop stops at the first Read that
				' returns False.
				Do Until CN.Read <> True

					' CDate raises an error on a NULL or non-date NENDO, and that error leaves the
					' loop through the Catch below.
					Dim KENNEN As Date = CDate(CN.Item("tb1_NENDO"))
					' g holds the prior-year totals as text, with indices 0 to 3 for tb6 G0C036,
					' G0C048, G0C069 and G0C074. Each entry starts as "0", so a missing prior-year
					' row yields zero.
					Dim g(4) As String
					Dim i As Integer
					' 5 - 1 runs the loop to index 4, the last element of g(4), so all five
					' entries are reset for every row.
					For i = 0 To 5 - 1
						g(i) = "0"
					Next

					' n1 to n4 are the ratio denominators, taken from g(0) to g(3) in that order.
					Dim n1 As Decimal
					Dim n2 As Decimal
					Dim n3 As Decimal
					Dim n4 As Decimal

					' Inside the loop HasRows is already True, so each tb6 value replaces its "0"
					' default whenever it is not DBNull.
					If CN.HasRows = True Then
						If Not IsDBNull(CN.Item("tb6_G0C036")) Then g(0) = CStr(CN.Item("tb6_G0C036"))
						If Not IsDBNull(CN.Item("tb6_G0C048")) Then g(1) = CStr(CN.Item("tb6_G0C048"))
						If Not IsDBNull(CN.Item("tb6_G0C069")) Then g(2) = CStr(CN.Item("tb6_G0C069"))
						If Not IsDBNull(CN.Item("tb6_G0C074")) Then g(3) = CStr(CN.Item("tb6_G0C074"))
					End If

					' Val reads the leading numeric part of the text, giving 0 for text that does
					' not start with a number. A zero denominator later blanks the matching check
					' codes and sets both ratios to 0, so the 200 check gives ○ and the 10 check
					' gives △.
					n1 = CDec(Val(g(0)) + 0)
					n2 = CDec(Val(g(1)) + 0)
					n3 = CDec(Val(g(2)) + 0)
					' Each ratio is this month's total divided by its denominator, times 100, then
					' truncated. For example, G0C036 = 250 and n1 = 100 give 250: 200 >= 250 fails
					' and is marked △, while 10 <= 250 passes and is marked ○. The ratio codes are
					' also left blank for months before a fixed cutoff compared against tb1_TUKI.
					n4 = CDec(Val(g(3)) + 0)
					'-------------------------------------------------------
					' Ｅ群
					'-------------------------------------------------------
					OUTCNT += 1
					' OUTCNT is incremented first, so this row is written into column OUTCNT.
					' ReDim Preserve can only resize the last dimension, which is why the row
					' index is the second one and the 401 slots per row are the first. Slots 0-3
					' hold the keys, 4-6 the header, 7-27 the check codes, 90-111 the reported
					' values, 174-195 the recomputed sums or ratios, and 258-279 the marks. OUTCNT
					' and GETUERRW are not local, so new columns follow whatever they held before
					' the call.
					ReDim Preserve GETUERRW(400, OUTCNT)

					'補正用年度	GETUERRW(0, i)
					GETUERRW(0, OUTCNT) = Date.Parse(CN.Item("tb1_NENDO")).ToString("yyyy/MM/dd")
					'補正用月	GETUERRW(1, i)
					If Not IsDBNull(CN.Item("tb1_TUKI")) Then GETUERRW(1, OUTCNT) = Date.Parse(CN.Item("tb1_TUKI")).ToString("yyyy/MM/dd") Else GETUERRW(1, OUTCNT) = ""
					'補正用統一コード	GETUERRW(2, i)
					GETUERRW(2, OUTCNT) = CStr(CN.Item("tb1_TCD"))
					'補正用保険者コード	GETUERRW(3, i)
					GETUERRW(3, OUTCNT) = CStr(CN.Item("tb1_HCD"))
					'ヘッダー（年度）	GETUERRW(4, i)
					GETUERRW(4, OUTCNT) = CStr(32)
					'ヘッダー名	GETUERRW(5, i)
					GETUERRW(5, OUTCNT) = "事業月報Ｃ表（２）"
					'ヘッダー調票名	GETUERRW(6, i)
					GETUERRW(6, OUTCNT) = "EGCC313"
					'補正対象項目名１	GETUERRW(90, i)
					GETUERRW(90, OUTCNT) = Val(CN.Item("tb1_G0C069")).ToString("#,0")
					'補正対象項目名９	GETUERRW(174, i)
					GETUERRW(174, OUTCNT) = Val(CN.Item("tb1_G0C066") + CN.Item("tb1_G0C068") + CN.Item("tb1_G0C105") + CN.Item("tb5_G0C599") + CN.Item("tb5_G0C600")).ToString("#,0")
					'補正対象項目名１７	GETUERRW(258, i)
					GETUERRW(258, OUTCNT) = If(CN.Item("tb1_G0C069") = CN.Item("tb1_G0C066") + CN.Item("tb1_G0C068") + CN.Item("tb1_G0C105") + CN.Item("tb5_G0C599") + CN.Item("tb5_G0C600"), "○", "×")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名１	GETUERRW(7, i)　（旧 GETUERRW(7, i)より参照）
					GETUERRW(7, OUTCNT) = "EGCC314"
					'補正対象項目名２	GETUERRW(91, i)
					GETUERRW(91, OUTCNT) = Val(CN.Item("tb1_G0C074")).ToString("#,0")
					'補正対象項目名１０	GETUERRW(175, i)
					GETUERRW(175, OUTCNT) = Val(CN.Item("tb1_G0C071") + CN.Item("tb1_G0C073") + CN.Item("tb1_G0C106") + CN.Item("tb5_G0C601") + CN.Item("tb5_G0C602")).ToString("#,0")
					'補正対象項目名１８	GETUERRW(259, i)
					GETUERRW(259, OUTCNT) = If(CN.Item("tb1_G0C074") = CN.Item("tb1_G0C071") + CN.Item("tb1_G0C073") + CN.Item("tb1_G0C106") + CN.Item("tb5_G0C601") + CN.Item("tb5_G0C602"), "○", "×")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名２	GETUERRW( 8,1)　（旧 GETUERRW( 8,i)より参照）
					GETUERRW(8, OUTCNT) = "EGCC315"
					'補正対象項目名３	GETUERRW(92, i)
					GETUERRW(92, OUTCNT) = Val(CN.Item("tb2_G0C379")).ToString("#,0")
					'補正対象項目名１１	GETUERRW(176, i)
					GETUERRW(176, OUTCNT) = Val(CN.Item("tb2_G0C375") + CN.Item("tb2_G0C376") + CN.Item("tb2_G0C377") + CN.Item("tb2_G0C378") + CN.Item("tb2_G0C581") + CN.Item("tb2_G0C582") + CN.Item("tb2_G0C583")).ToString("#,0")
					'補正対象項目名１９	GETUERRW(260, i)
					GETUERRW(260, OUTCNT) = If(CN.Item("tb2_G0C379") = CN.Item("tb2_G0C375") + CN.Item("tb2_G0C376") + CN.Item("tb2_G0C377") + CN.Item("tb2_G0C378") + CN.Item("tb2_G0C581") + CN.Item("tb2_G0C582") + CN.Item("tb2_G0C583"), "○", "×")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名３	GETUERRW(9,1)　（旧 GETUERRW(9,1)より参照）
					GETUERRW(9, OUTCNT) = "EGCC316"
					'補正対象項目名４	GETUERRW(93, i)
					GETUERRW(93, OUTCNT) = Val(CN.Item("tb2_G0C395")).ToString("#,0")
					'補正対象項目名１２	GETUERRW(177, i)
					GETUERRW(177, OUTCNT) = Val(CN.Item("tb2_G0C391") + CN.Item("tb2_G0C392") + CN.Item("tb2_G0C393") + CN.Item("tb2_G0C394") + CN.Item("tb2_G0C584") + CN.Item("tb2_G0C585") + CN.Item("tb2_G0C586")).ToString("#,0")
					'補正対象項目名２０	GETUERRW(261, i)
					GETUERRW(261, OUTCNT) = If(CN.Item("tb2_G0C395") = CN.Item("tb2_G0C391") + CN.Item("tb2_G0C392") + CN.Item("tb2_G0C393") + CN.Item("tb2_G0C394") + CN.Item("tb2_G0C584") + CN.Item("tb2_G0C585") + CN.Item("tb2_G0C586"), "○", "×")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名	GETUERRW(10,1)　（旧 GETUERRW(10,1)より参照）
					GETUERRW(10, OUTCNT) = "EGCC317"
					'補正対象項目名５	GETUERRW(94, i)
					GETUERRW(94, OUTCNT) = Val(CN.Item("tb3_G0C403")).ToString("#,0")
					'補正対象項目名１３	GETUERRW(178, i)
					GETUERRW(178, OUTCNT) = Val(CN.Item("tb3_G0C399") + CN.Item("tb3_G0C400") + CN.Item("tb3_G0C401") + CN.Item("tb3_G0C402") + CN.Item("tb3_G0C587") + CN.Item("tb3_G0C588") + CN.Item("tb3_G0C589")).ToString("#,0")
					'補正対象項目名２１	GETUERRW(262, i)
					GETUERRW(262, OUTCNT) = If(CN.Item("tb3_G0C403") = CN.Item("tb3_G0C399") + CN.Item("tb3_G0C400") + CN.Item("tb3_G0C401") + CN.Item("tb3_G0C402") + CN.Item("tb3_G0C587") + CN.Item("tb3_G0C588") + CN.Item("tb3_G0C589"), "○", "×")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名	GETUERRW(11,1)　（旧 GETUERRW(11,1)より参照）
					GETUERRW(11, OUTCNT) = "EGCC318"
					'補正対象項目名６	GETUERRW(95, i)
					GETUERRW(95, OUTCNT) = Val(CN.Item("tb3_G0C419")).ToString("#,0")
					'補正対象項目名１４	GETUERRW(179, i)
					GETUERRW(179, OUTCNT) = Val(CN.Item("tb3_G0C415") + CN.Item("tb3_G0C416") + CN.Item("tb3_G0C417") + CN.Item("tb3_G0C418") + CN.Item("tb3_G0C590") + CN.Item("tb3_G0C591") + CN.Item("tb3_G0C592")).ToString("#,0")
					'補正対象項目名２２	GETUERRW(263, i)
					GETUERRW(263, OUTCNT) = If(CN.Item("tb3_G0C419") = CN.Item("tb3_G0C415") + CN.Item("tb3_G0C416") + CN.Item("tb3_G0C417") + CN.Item("tb3_G0C418") + CN.Item("tb3_G0C590") + CN.Item("tb3_G0C591") + CN.Item("tb3_G0C592"), "○", "×")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名	GETUERRW(12,1)　（旧 GETUERRW(12,1)より参照）
					GETUERRW(12, OUTCNT) = "EGCC319"
					'補正対象項目名７	GETUERRW(96, i)
					GETUERRW(96, OUTCNT) = Val(CN.Item("tb4_G0C425")).ToString("#,0")
					'補正対象項目名１５	GETUERRW(180, i)
					GETUERRW(180, OUTCNT) = Val(CN.Item("tb4_G0C420") + CN.Item("tb4_G0C421") + CN.Item("tb4_G0C422") + CN.Item("tb4_G0C423") + CN.Item("tb4_G0C424") + CN.Item("tb4_G0C593") + CN.Item("tb4_G0C594")).ToString("#,0")
					'補正対象項目名２３	GETUERRW(264, i)
					GETUERRW(264, OUTCNT) = If(CN.Item("tb4_G0C425") = CN.Item("tb4_G0C420") + CN.Item("tb4_G0C421") + CN.Item("tb4_G0C422") + CN.Item("tb4_G0C423") + CN.Item("tb4_G0C424") + CN.Item("tb4_G0C593") + CN.Item("tb4_G0C594"), "○", "×")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名	GETUERRW(13,1)　（旧 GETUERRW(13,1)より参照）
					GETUERRW(13, OUTCNT) = "EGCC320"
					'補正対象項目名８	GETUERRW(97, i)
					GETUERRW(97, OUTCNT) = Val(CN.Item("tb4_G0C437")).ToString("#,0")
					'補正対象項目名１６	GETUERRW(181, i)
					GETUERRW(181, OUTCNT) = Val(CN.Item("tb4_G0C432") + CN.Item("tb4_G0C433") + CN.Item("tb4_G0C434") + CN.Item("tb4_G0C435") + CN.Item("tb4_G0C436") + CN.Item("tb4_G0C595") + CN.Item("tb4_G0C596")).ToString("#,0")
					'補正対象項目名２４	GETUERRW(265, i)
					GETUERRW(265, OUTCNT) = If(CN.Item("tb4_G0C437") = CN.Item("tb4_G0C432") + CN.Item("tb4_G0C433") + CN.Item("tb4_G0C434") + CN.Item("tb4_G0C435") + CN.Item("tb4_G0C436") + CN.Item("tb4_G0C595") + CN.Item("tb4_G0C596"), "○", "×")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名	GETUERRW(14, i)　（旧 GETUERRW(14, i)より参照）
					GETUERRW(14, OUTCNT) = "EGCC321"
					'補正対象項目名１	GETUERRW(98, i)
					GETUERRW(98, OUTCNT) = Val(CN.Item("tb1_G0C036")).ToString("#,0")
					'補正対象項目名９	GETUERRW(182, i)
					GETUERRW(182, OUTCNT) = Val(CN.Item("tb1_G0C031") + CN.Item("tb1_G0C032") + CN.Item("tb1_G0C033") + CN.Item("tb1_G0C034") + CN.Item("tb1_G0C035") + CN.Item("tb5_G0C559") + CN.Item("tb5_G0C560")).ToString("#,0")
					'補正対象項目名１７	GETUERRW(266, i)
					GETUERRW(266, OUTCNT) = If(CN.Item("tb1_G0C036") = CN.Item("tb1_G0C031") + CN.Item("tb1_G0C032") + CN.Item("tb1_G0C033") + CN.Item("tb1_G0C034") + CN.Item("tb1_G0C035") + CN.Item("tb5_G0C559") + CN.Item("tb5_G0C560"), "○", "×")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名２	GETUERRW(15, i)　（旧 GETUERRW(15, i)より参照）
					GETUERRW(15, OUTCNT) = "EGCC322"
					'補正対象項目名２	GETUERRW(99, i)
					GETUERRW(99, OUTCNT) = Val(CN.Item("tb1_G0C048")).ToString("#,0")
					'補正対象項目名１０	GETUERRW(183, i)
					GETUERRW(183, OUTCNT) = Val(CN.Item("tb1_G0C043") + CN.Item("tb1_G0C044") + CN.Item("tb1_G0C045") + CN.Item("tb1_G0C046") + CN.Item("tb1_G0C047") + CN.Item("tb5_G0C562") + CN.Item("tb5_G0C563")).ToString("#,0")
					'補正対象項目名１８	GETUERRW(267, i)
					GETUERRW(267, OUTCNT) = If(CN.Item("tb1_G0C048") = CN.Item("tb1_G0C043") + CN.Item("tb1_G0C044") + CN.Item("tb1_G0C045") + CN.Item("tb1_G0C046") + CN.Item("tb1_G0C047") + CN.Item("tb5_G0C562") + CN.Item("tb5_G0C563"), "○", "×")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名３	GETUERRW(16, i)　（旧 GETUERRW(16, i)より参照）
					GETUERRW(16, OUTCNT) = "EGCC323"
					'補正対象項目名３	GETUERRW(100, i)
					GETUERRW(100, OUTCNT) = Val(CN.Item("tb5_G0C572")).ToString("#,0")
					'補正対象項目名１１	GETUERRW(184, i)
					GETUERRW(184, OUTCNT) = Val(CN.Item("tb5_G0C565") + CN.Item("tb5_G0C566") + CN.Item("tb5_G0C567") + CN.Item("tb5_G0C568") + CN.Item("tb5_G0C569") + CN.Item("tb5_G0C570") + CN.Item("tb5_G0C571")).ToString("#,0")
					'補正対象項目名１９	GETUERRW(268, i)
					GETUERRW(268, OUTCNT) = If(CN.Item("tb5_G0C572") = CN.Item("tb5_G0C565") + CN.Item("tb5_G0C566") + CN.Item("tb5_G0C567") + CN.Item("tb5_G0C568") + CN.Item("tb5_G0C569") + CN.Item("tb5_G0C570") + CN.Item("tb5_G0C571"), "○", "×")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名　GETUERRW(17,1)　（旧 GETUERRW(17,1)より参照）
					GETUERRW(17, OUTCNT) = "EGCC324"
					'補正対象項目名４	GETUERRW(101, i)
					GETUERRW(101, OUTCNT) = Val(CN.Item("tb5_G0C580")).ToString("#,0")
					'補正対象項目名１２	GETUERRW(185, i)
					GETUERRW(185, OUTCNT) = Val(CN.Item("tb5_G0C573") + CN.Item("tb5_G0C574") + CN.Item("tb5_G0C575") + CN.Item("tb5_G0C576") + CN.Item("tb5_G0C577") + CN.Item("tb5_G0C578") + CN.Item("tb5_G0C579")).ToString("#,0")
					'補正対象項目名２０	GETUERRW(269, i)
					GETUERRW(269, OUTCNT) = If(CN.Item("tb5_G0C580") = CN.Item("tb5_G0C573") + CN.Item("tb5_G0C574") + CN.Item("tb5_G0C575") + CN.Item("tb5_G0C576") + CN.Item("tb5_G0C577") + CN.Item("tb5_G0C578") + CN.Item("tb5_G0C579"), "○", "×")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名	GETUERRW(18, i)　（旧 GETUERRW(18, i)より参照）
					GETUERRW(18, OUTCNT) = "EGCC325"
					'補正対象項目名５	GETUERRW(102, i)
					GETUERRW(102, OUTCNT) = Val(CN.Item("tb5_G0C561")).ToString("#,0")
					'補正対象項目名１３	GETUERRW(186, i)
					GETUERRW(186, OUTCNT) = Val(CN.Item("tb1_G0C036")).ToString("#,0")
					'補正対象項目名２１	GETUERRW(270, i)
					GETUERRW(270, OUTCNT) = If(CN.Item("tb5_G0C561") <= CN.Item("tb1_G0C036"), "○", "×")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名	GETUERRW(19, i)　（旧 GETUERRW(19, i)より参照）
					GETUERRW(19, OUTCNT) = "EGCC326"
					'補正対象項目名６	GETUERRW(103, i)
					GETUERRW(103, OUTCNT) = Val(CN.Item("tb5_G0C564")).ToString("#,0")
					'補正対象項目名１４	GETUERRW(187, i)
					GETUERRW(187, OUTCNT) = Val(CN.Item("tb1_G0C048")).ToString("#,0")
					'補正対象項目名２２	GETUERRW(271, i)
					GETUERRW(271, OUTCNT) = If(CN.Item("tb5_G0C564") <= CN.Item("tb1_G0C048"), "○", "×")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名	GETUERRW(20, i)　（旧 GETUERRW(20, i)より参照）
					GETUERRW(20, OUTCNT) = If((CN.Item("tb1_TUKI") < "2019/06/01") Or (n1 = 0), "", "EGCC364")
					'比較値 （基準値）	GETUERRW(104, i)
					GETUERRW(104, OUTCNT) = "200"
					'集計値１	GETUERRW(188, i)
					GETUERRW(188, OUTCNT) = If(n1 = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(CN.Item("tb1_G0C036")) / Convert.ToDouble(n1) * 100))).ToString("#,0"))
					'補正対象項目名１５	GETUERRW(272, i)
					GETUERRW(272, OUTCNT) = If(200 >= If(n1 = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(CN.Item("tb1_G0C036")) / Convert.ToDouble(n1) * 100))).ToString("#,0")), "○", "△")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名	GETUERRW(21, i)　（旧 GETUERRW(21, i)より参照）
					GETUERRW(21, OUTCNT) = If((CN.Item("tb1_TUKI") < "2019/06/01") Or (n1 = 0), "", "EGCC365")
					'比較値 （基準値）	GETUERRW(105, i)
					GETUERRW(105, OUTCNT) = "10"
					'集計値２	GETUERRW(189, i)
					GETUERRW(189, OUTCNT) = If(n1 = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(CN.Item("tb1_G0C036")) / Convert.ToDouble(n1) * 100))).ToString("#,0"))
					'補正対象項目名１６	GETUERRW(273, i)
					GETUERRW(273, OUTCNT) = If(10 <= If(n1 = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(CN.Item("tb1_G0C036")) / Convert.ToDouble(n1) * 100))).ToString("#,0")), "○", "△")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名	GETUERRW(22, i)　（旧 GETUERRW(22, i)より参照）
					GETUERRW(22, OUTCNT) = If((CN.Item("tb1_TUKI") < "2019/06/01") Or (n2 = 0), "", "EGCC366")
					'比較値 （基準値）	GETUERRW(106, i)
					GETUERRW(106, OUTCNT) = "200"
					'集計値３	GETUERRW(190, i)
					GETUERRW(190, OUTCNT) = If(n2 = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(CN.Item("tb1_G0C048")) / Convert.ToDouble(n2) * 100))).ToString("#,0"))
					'補正対象項目名１７	GETUERRW(274, i)
					GETUERRW(274, OUTCNT) = If(200 >= If(n2 = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(CN.Item("tb1_G0C048")) / Convert.ToDouble(n2) * 100))).ToString("#,0")), "○", "△")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名	GETUERRW(23, i)　（旧 GETUERRW(23, i)より参照）
					GETUERRW(23, OUTCNT) = If((CN.Item("tb1_TUKI") < "2019/06/01") Or (n2 = 0), "", "EGCC367")
					'比較値 （基準値）	GETUERRW(107, i)
					GETUERRW(107, OUTCNT) = "10"
					'集計値４	GETUERRW(191, i)
					GETUERRW(191, OUTCNT) = If(n2 = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(CN.Item("tb1_G0C048")) / Convert.ToDouble(n2) * 100))).ToString("#,0"))

					'補正対象項目名１８	GETUERRW(275, i)
					GETUERRW(275, OUTCNT) = If(10 <= If(n2 = 0, 0, Math.Truncate(Decimal.Parse(CStr(CN.Item("tb1_G0C048") / n2 * 100))).ToString("#,0")), "○", "△")

					'------------------------------------------------------------------------------------------
					'補正用項目名	GETUERRW(24, i)　（旧 GETUERRW(24, i)より参照）
					GETUERRW(24, OUTCNT) = If((CN.Item("tb1_TUKI") < "2019/06/01") Or (n3 = 0), "", "EGCC368")
					'比較値 （基準値）	GETUERRW(108, i)
					GETUERRW(108, OUTCNT) = "200"
					'集計値５	GETUERRW(192, i)
					GETUERRW(192, OUTCNT) = If(n3 = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(CN.Item("tb1_G0C069")) / Convert.ToDouble(n3) * 100))).ToString("#,0"))
					'補正対象項目名１９	GETUERRW(276, i)
					GETUERRW(276, OUTCNT) = If(200 >= If(n3 = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(CN.Item("tb1_G0C069")) / Convert.ToDouble(n3) * 100))).ToString("#,0")), "○", "△")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名	GETUERRW(25, i)　（旧 GETUERRW(25, i)より参照）
					GETUERRW(25, OUTCNT) = If((CN.Item("tb1_TUKI") < "2019/06/01") Or (n3 = 0), "", "EGCC369")
					'比較値 （基準値）	GETUERRW(109, i)
					GETUERRW(109, OUTCNT) = "10"
					'集計値６	GETUERRW(193, i)
					GETUERRW(193, OUTCNT) = If(n3 = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(CN.Item("tb1_G0C069")) / Convert.ToDouble(n3) * 100))).ToString("#,0"))
					'補正対象項目名２０	GETUERRW(277, i)
					GETUERRW(277, OUTCNT) = If(10 <= If(n3 = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(CN.Item("tb1_G0C069")) / Convert.ToDouble(n3) * 100))).ToString("#,0")), "○", "△")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名	GETUERRW(26, i)　（旧 GETUERRW(26, i)より参照）
					GETUERRW(26, OUTCNT) = If((CN.Item("tb1_TUKI") < "2019/06/01") Or (n4 = 0), "", "EGCC370")
					'比較値 （基準値）	GETUERRW(110, i)
					GETUERRW(110, OUTCNT) = "200"
					'集計値７	GETUERRW(194, i)
					GETUERRW(194, OUTCNT) = If(n4 = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(CN.Item("tb1_G0C074")) / Convert.ToDouble(n4) * 100))).ToString("#,0"))
					'補正対象項目名２１	GETUERRW(278, i)
					GETUERRW(278, OUTCNT) = If(200 >= If(n4 = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(CN.Item("tb1_G0C074")) / Convert.ToDouble(n4) * 100))).ToString("#,0")), "○", "△")
					'------------------------------------------------------------------------------------------

					'------------------------------------------------------------------------------------------
					'補正用項目名	GETUERRW(27, i)　（旧 GETUERRW(27, i)より参照）
					GETUERRW(27, OUTCNT) = If((CN.Item("tb1_TUKI") < "2019/06/01") Or (n4 = 0), "", "EGCC371")
					'比較値 （基準値）	GETUERRW(111, i)
					GETUERRW(111, OUTCNT) = "10"
					'集計値８	GETUERRW(195, i)
					GETUERRW(195, OUTCNT) = If(n4 = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(CN.Item("tb1_G0C074")) / Convert.ToDouble(n4) * 100))).ToString("#,0"))
					'補正対象項目名２２	GETUERRW(279, i)
					GETUERRW(279, OUTCNT) = If(10 <= If(n4 = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(CN.Item("tb1_G0C074")) / Convert.ToDouble(n4) * 100))).ToString("#,0")), "○", "△")
					'------------------------------------------------------------------------------------------
				Loop

			End If
			' The reader is disposed on the success path and then set to Nothing, so the Finally
			' block does not dispose it a second time.
			CN.Dispose()
			CN = Nothing

		Catch ex As Exception

			' The caught exception is kept as InnerException, and its message is prefixed with the
			' method name so the caller can tell which check failed.
			Throw New Exception("GC0CHK521 " & ex.Message, ex)
		Finally
			' This runs on both paths. On success CN is already Nothing, so disposing here happens
			' only when an exception left the reader open.
			If CN IsNot Nothing Then
				CN.Dispose()
			End If
		End Try

		' This is reached only when no exception escaped, so a caller that gets a return value
		' always sees True.
		GC0CHK521 = True

	End Function

End Class
