' Runs one batch of cross-footing checks on monthly report figures held in GETUC0 joined with
' GETUC02 through GETUC05, and writes each result as a column of the shared two-dimensional array
' GETUERRW. GC0CHK511 builds one SQL SELECT and runs it through dbj.ExecuteSql2. For every
' returned row it appends a column holding key fields, a report title and 42 check entries. Each
' entry stores a check code, the value of one total cell, the sum of the cells it is compared with
' (both formatted with thousands separators), and a ○ or × mark. OUTCNT, GETUERRW, dbj and the
' g-prefixed filter values are declared outside this method, so each call continues from whatever
' column OUTCNT already points at.
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Partial Public Class ClsCheck
	''' <summary>
	''' g選択 chooses the insurer filter: 0 limits rows to the single HCD held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1
	''' takes every HCD whose 保険者マスタ row has SEL = 1, and any other value matches no row. The
	''' function returns True once all rows are written; any failure is rethrown wrapped, so a
	''' caller never receives False.
	''' </summary>
	Public Function GC0CHK511(g選択 As Integer) As Boolean
		' Declared outside the Try so that the Finally block can see the reader and dispose of it.
		Dim dr As Odbc.OdbcDataReader = Nothing
		Dim SQLcomm As String = ""
		' Each column is aliased with its table prefix (tb1_, tb2_, tb3_, tb5_) so the reader can
		' be indexed by unambiguous names. The loop reads only by these aliases, so a column added
		' here must follow the same naming pattern.
		SQLcomm = "SELECT "
		SQLcomm &= " tb1.NENDO As tb1_NENDO"
		SQLcomm &= ", tb1.TUKI As tb1_TUKI"
		SQLcomm &= ", tb1.TCD As tb1_TCD"
		SQLcomm &= ", tb1.HCD As tb1_HCD"
		SQLcomm &= ", tb1.G0C002 As tb1_G0C002"
		SQLcomm &= ", tb1.G0C003 As tb1_G0C003"
		SQLcomm &= ", tb1.G0C004 As tb1_G0C004"
		SQLcomm &= ", tb1.G0C006 As tb1_G0C006"
		SQLcomm &= ", tb1.G0C008 As tb1_G0C008"
		SQLcomm &= ", tb1.G0C009 As tb1_G0C009"
		SQLcomm &= ", tb1.G0C010 As tb1_G0C010"
		SQLcomm &= ", tb1.G0C012 As tb1_G0C012"
		SQLcomm &= ", tb1.G0C014 As tb1_G0C014"
		SQLcomm &= ", tb1.G0C015 As tb1_G0C015"
		SQLcomm &= ", tb1.G0C016 As tb1_G0C016"
		SQLcomm &= ", tb1.G0C018 As tb1_G0C018"
		SQLcomm &= ", tb1.G0C020 As tb1_G0C020"
		SQLcomm &= ", tb1.G0C021 As tb1_G0C021"
		SQLcomm &= ", tb1.G0C022 As tb1_G0C022"
		SQLcomm &= ", tb1.G0C024 As tb1_G0C024"
		SQLcomm &= ", tb1.G0C026 As tb1_G0C026"
		SQLcomm &= ", tb1.G0C027 As tb1_G0C027"
		SQLcomm &= ", tb1.G0C028 As tb1_G0C028"
		SQLcomm &= ", tb1.G0C030 As tb1_G0C030"
		SQLcomm &= ", tb1.G0C019 As tb1_G0C019"
		SQLcomm &= ", tb1.G0C007 As tb1_G0C007"
		SQLcomm &= ", tb1.G0C013 As tb1_G0C013"
		SQLcomm &= ", tb1.G0C025 As tb1_G0C025"
		SQLcomm &= ", tb1.G0C001 As tb1_G0C001"
		SQLcomm &= ", tb1.G0C094 As tb1_G0C094"
		SQLcomm &= ", tb1.G0C099 As tb1_G0C099"
		SQLcomm &= ", tb1.G0C100 As tb1_G0C100"
		SQLcomm &= ", tb1.G0C095 As tb1_G0C095"
		SQLcomm &= ", tb1.G0C101 As tb1_G0C101"
		SQLcomm &= ", tb1.G0C096 As tb1_G0C096"
		SQLcomm &= ", tb1.G0C102 As tb1_G0C102"
		SQLcomm &= ", tb1.G0C098 As tb1_G0C098"
		SQLcomm &= ", tb1.G0C104 As tb1_G0C104"
		SQLcomm &= ", tb1.G0C090 As tb1_G0C090"
		SQLcomm &= ", tb1.G0C092 As tb1_G0C092"
		SQLcomm &= ", tb1.G0C182 As tb1_G0C182"
		SQLcomm &= ", tb1.G0C183 As tb1_G0C183"
		SQLcomm &= ", tb1.G0C184 As tb1_G0C184"
		SQLcomm &= ", tb1.G0C186 As tb1_G0C186"
		SQLcomm &= ", tb2.G0C188 As tb2_G0C188"
		SQLcomm &= ", tb2.G0C189 As tb2_G0C189"
		SQLcomm &= ", tb2.G0C190 As tb2_G0C190"
		SQLcomm &= ", tb2.G0C192 As tb2_G0C192"
		SQLcomm &= ", tb2.G0C194 As tb2_G0C194"
		SQLcomm &= ", tb2.G0C195 As tb2_G0C195"
		SQLcomm &= ", tb2.G0C196 As tb2_G0C196"
		SQLcomm &= ", tb2.G0C198 As tb2_G0C198"
		SQLcomm &= ", tb2.G0C217 As tb2_G0C217"
		SQLcomm &= ", tb2.G0C218 As tb2_G0C218"
		SQLcomm &= ", tb2.G0C219 As tb2_G0C219"
		SQLcomm &= ", tb2.G0C221 As tb2_G0C221"
		SQLcomm &= ", tb2.G0C229 As tb2_G0C229"
		SQLcomm &= ", tb2.G0C230 As tb2_G0C230"
		SQLcomm &= ", tb2.G0C231 As tb2_G0C231"
		SQLcomm &= ", tb2.G0C233 As tb2_G0C233"
		SQLcomm &= ", tb2.G0C235 As tb2_G0C235"
		SQLcomm &= ", tb2.G0C236 As tb2_G0C236"
		SQLcomm &= ", tb2.G0C237 As tb2_G0C237"
		SQLcomm &= ", tb2.G0C239 As tb2_G0C239"
		SQLcomm &= ", tb2.G0C234 As tb2_G0C234"
		SQLcomm &= ", tb2.G0C187 As tb2_G0C187"
		SQLcomm &= ", tb2.G0C216 As tb2_G0C216"
		SQLcomm &= ", tb2.G0C199 As tb2_G0C199"
		SQLcomm &= ", tb2.G0C228 As tb2_G0C228"
		SQLcomm &= ", tb2.G0C200 As tb2_G0C200"
		SQLcomm &= ", tb2.G0C201 As tb2_G0C201"
		SQLcomm &= ", tb2.G0C203 As tb2_G0C203"
		SQLcomm &= ", tb3.G0C242 As tb3_G0C242"
		SQLcomm &= ", tb3.G0C243 As tb3_G0C243"
		SQLcomm &= ", tb3.G0C244 As tb3_G0C244"
		SQLcomm &= ", tb3.G0C246 As tb3_G0C246"
		SQLcomm &= ", tb3.G0C248 As tb3_G0C248"
		SQLcomm &= ", tb3.G0C249 As tb3_G0C249"
		SQLcomm &= ", tb3.G0C250 As tb3_G0C250"
		SQLcomm &= ", tb3.G0C252 As tb3_G0C252"
		SQLcomm &= ", tb3.G0C271 As tb3_G0C271"
		SQLcomm &= ", tb3.G0C272 As tb3_G0C272"
		SQLcomm &= ", tb3.G0C273 As tb3_G0C273"
		SQLcomm &= ", tb3.G0C275 As tb3_G0C275"
		SQLcomm &= ", tb3.G0C283 As tb3_G0C283"
		SQLcomm &= ", tb3.G0C284 As tb3_G0C284"
		SQLcomm &= ", tb3.G0C285 As tb3_G0C285"
		SQLcomm &= ", tb3.G0C287 As tb3_G0C287"
		SQLcomm &= ", tb3.G0C289 As tb3_G0C289"
		SQLcomm &= ", tb3.G0C290 As tb3_G0C290"
		SQLcomm &= ", tb3.G0C291 As tb3_G0C291"
		SQLcomm &= ", tb3.G0C293 As tb3_G0C293"
		' GETUC05 columns feed both the tb1 row checks EGCC273 to EGCC277 and its own checks
		' EGCC295 to EGCC302.
		SQLcomm &= ", tb5.G0C510 As tb5_G0C510"
		SQLcomm &= ", tb5.G0C515 As tb5_G0C515"
		SQLcomm &= ", tb5.G0C520 As tb5_G0C520"
		SQLcomm &= ", tb5.G0C525 As tb5_G0C525"
		SQLcomm &= ", tb5.G0C511 As tb5_G0C511"
		SQLcomm &= ", tb5.G0C516 As tb5_G0C516"
		SQLcomm &= ", tb5.G0C521 As tb5_G0C521"
		SQLcomm &= ", tb5.G0C526 As tb5_G0C526"
		SQLcomm &= ", tb5.G0C512 As tb5_G0C512"
		SQLcomm &= ", tb5.G0C517 As tb5_G0C517"
		SQLcomm &= ", tb5.G0C522 As tb5_G0C522"
		SQLcomm &= ", tb5.G0C527 As tb5_G0C527"
		SQLcomm &= ", tb5.G0C513 As tb5_G0C513"
		SQLcomm &= ", tb5.G0C518 As tb5_G0C518"
		SQLcomm &= ", tb5.G0C523 As tb5_G0C523"
		SQLcomm &= ", tb5.G0C528 As tb5_G0C528"
		SQLcomm &= ", tb5.G0C514 As tb5_G0C514"
		SQLcomm &= ", tb5.G0C519 As tb5_G0C519"
		SQLcomm &= ", tb5.G0C524 As tb5_G0C524"
		SQLcomm &= ", tb5.G0C529 As tb5_G0C529"
		SQLcomm &= ", tb5.G0C531 As tb5_G0C531"
		SQLcomm &= ", tb5.G0C532 As tb5_G0C532"
		SQLcomm &= ", tb5.G0C533 As tb5_G0C533"
		SQLcomm &= ", tb5.G0C534 As tb5_G0C534"
		SQLcomm &= ", tb5.G0C536 As tb5_G0C536"
		SQLcomm &= ", tb5.G0C537 As tb5_G0C537"
		SQLcomm &= ", tb5.G0C538 As tb5_G0C538"
		SQLcomm &= ", tb5.G0C539 As tb5_G0C539"
		SQLcomm &= ", tb5.G0C545 As tb5_G0C545"
		SQLcomm &= ", tb5.G0C546 As tb5_G0C546"
		SQLcomm &= ", tb5.G0C547 As tb5_G0C547"
		SQLcomm &= ", tb5.G0C548 As tb5_G0C548"
		SQLcomm &= ", tb5.G0C550 As tb5_G0C550"
		SQLcomm &= ", tb5.G0C551 As tb5_G0C551"
		SQLcomm &= ", tb5.G0C552 As tb5_G0C552"
		SQLcomm &= ", tb5.G0C553 As tb5_G0C553"
		SQLcomm &= " FROM GETUC0 As tb1 "
		' All joins use the same key of TCD, HCD and TUKI, and every join is INNER. A key missing
		' from any one table therefore drops the whole row, and no check column is written for it.
		SQLcomm &= " INNER JOIN GETUC02 As tb2 On tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD AND tb1.TUKI =  tb2.TUKI"
		SQLcomm &= " INNER JOIN GETUC03 As tb3 On tb1.TCD =  tb3.TCD AND tb1.HCD =  tb3.HCD AND tb1.TUKI =  tb3.TUKI"
		' GETUC04 contributes no selected column; it only narrows the keys to those that also
		' exist in that table.
		SQLcomm &= " INNER JOIN GETUC04 As tb4 On tb1.TCD =  tb4.TCD AND tb1.HCD =  tb4.HCD AND tb1.TUKI =  tb4.TUKI"
		SQLcomm &= " INNER JOIN GETUC05 As tb5 On tb1.TCD =  tb5.TCD AND tb1.HCD =  tb5.HCD AND tb1.TUKI =  tb5.TUKI"
		' SQL AND binds tighter than OR, so the leading group reads as (first month threshold AND
		' HCD 001–299) OR HCD=999 OR (second month threshold AND HCD 300–887) OR HCD=888. HCD 999
		' and 888 therefore pass without a month test. gﾈﾝｹﾞﾂ is quoted with single quotes
		' doubled, the two numeric codes go in unquoted, and g選択 is written as a literal, so the
		' database evaluates, for example, 0=0 or 1=0 to pick the branch. The trailing tb4/tb5
		' equalities repeat what the joins already require.
		SQLcomm &= " where ((tb1.TUKI >= '2008/07/01' AND tb1.HCD between 001 AND 299 OR tb1.HCD=999) OR (tb1.TUKI >= '2008/06/01' AND tb1.HCD between 300 AND 887 OR tb1.HCD=888)) AND tb1.TUKI='" & Replace(CStr(gﾈﾝｹﾞﾂ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND tb4.TCD=tb5.TCD AND tb4.HCD=tb5.HCD AND tb4.TUKI=tb5.TUKI "
		' Default result; it is replaced by True only after the Try block finishes without
		' raising.
		GC0CHK511 = False
		Try
			' ExecuteSql2 hands back an OdbcDataReader; this method owns it and disposes of it on
			' both the normal and the error path.
			dr = dbj.ExecuteSql2(SQLcomm)
			If dr.HasRows Then
				' Each row is one TCD/HCD/TUKI combination and becomes one new column of GETUERRW.
				Do Until dr.Read = False
					Dim NENDO As Date = dr("tb1_NENDO") '元号
					' OUTCNT is incremented before the resize so that the new column index exists.
					' ReDim Preserve may change only the last dimension, which is why rows are
					' stored as columns and the first dimension stays fixed at 0 to 400. Example:
					' with OUTCNT at 3 on entry, the first row lands in column 4 and the array
					' becomes 401 by 5.
					OUTCNT += 1
					ReDim Preserve GETUERRW(400, OUTCNT)
					' NENDO is parsed and rewritten as yyyy/MM/dd text so that every column stores
					' dates in one form.
					GETUERRW(0, OUTCNT) = Date.Parse(dr("tb1_NENDO")).ToString("yyyy/MM/dd")
					' TUKI is written as empty text when the database value is null; otherwise it
					' uses the same yyyy/MM/dd form.
					If Not IsDBNull(dr("tb1_TUKI")) Then GETUERRW(1, OUTCNT) = Date.Parse(dr("tb1_TUKI")).ToString("yyyy/MM/dd") Else GETUERRW(1, OUTCNT) = ""
					' Slots 2 and 3 carry the raw key values so each result column can be traced
					' back to its TCD and HCD.
					GETUERRW(2, OUTCNT) = dr("tb1_TCD")
					GETUERRW(3, OUTCNT) = dr("tb1_HCD")
					' Every row of this check set gets the fixed value 31 in slot 4 and the report
					' title in slot 5.
					GETUERRW(4, OUTCNT) = 31
					GETUERRW(5, OUTCNT) =  "事業月報Ｃ表（１）"
					' Each check uses four slots at fixed offsets from its code slot k (6 to 47):
					' k+84 holds the single total cell, k+168 the sum of its parts, and k+252 the
					' ○/× mark. Here k=6 gives 90, 174 and 258. The last check, k=47, ends at 131,
					' 215 and 299.
					GETUERRW(6, OUTCNT) = "EGCC268"
					' Val turns the column value into a Double, and the "#,0" format rounds it to
					' a whole number with thousands separators, so 1234567 is shown as 1,234,567.
					GETUERRW(90, OUTCNT) = Val((dr("tb1_G0C002"))).ToString("#,0") '（１）　本年度以降の各月の決算収入額①
					' The parts are added before formatting, so the displayed figure is the
					' arithmetic total of the three columns; for example, 600 + 300 + 100 prints
					' as 1,000.
					GETUERRW(174, OUTCNT) = val((dr("tb1_G0C003") + dr("tb1_G0C004") + dr("tb1_G0C006"))).ToString("#,0") '（３）　決算額【一般会計】（③＋④－⑥）
					' The mark compares the raw column values, not the formatted strings. So 1000
					' against 600+300+100 gives ○, while 1000 against 600+300+99 gives ×, even
					' though a rounded display could look alike.
					GETUERRW(258, OUTCNT) = If(dr("tb1_G0C002") = (dr("tb1_G0C003") + dr("tb1_G0C004") + dr("tb1_G0C006")), "○", "×")

					GETUERRW(7, OUTCNT) = "EGCC269"
					GETUERRW(91, OUTCNT) = Val((dr("tb1_G0C008"))).ToString("#,0") '（２）　本年度以降の累計額②
					GETUERRW(175, OUTCNT) = Val((dr("tb1_G0C009") + dr("tb1_G0C010") + dr("tb1_G0C012"))).ToString("#,0") '（４）　前年度以前の累計額【一般会計】（⑩＋⑪－⑬）
					GETUERRW(259, OUTCNT) = If(dr("tb1_G0C008") = (dr("tb1_G0C009") + dr("tb1_G0C010") + dr("tb1_G0C012")), "○", "×")

					GETUERRW(8, OUTCNT) = "EGCC270"
					GETUERRW(92, OUTCNT) = Val((dr("tb1_G0C014"))).ToString("#,0") '（７）　決算額【法定外繰入】（㉒＋㉓－㉕）
					GETUERRW(176, OUTCNT) = Val((dr("tb1_G0C015") + dr("tb1_G0C016") + dr("tb1_G0C018"))).ToString("#,0") '（９）　前年度以前の累計額【法定外繰入】（㉗＋㉘－㉚）
					GETUERRW(260, OUTCNT) = If(dr("tb1_G0C014") = (dr("tb1_G0C015") + dr("tb1_G0C016") + dr("tb1_G0C018")), "○", "×")

					GETUERRW(9, OUTCNT) = "EGCC271"
					GETUERRW(93, OUTCNT) = Val((dr("tb1_G0C020"))).ToString("#,0") '（７）　本年度以降の累計額②
					GETUERRW(177, OUTCNT) = Val((dr("tb1_G0C021") + dr("tb1_G0C022") + dr("tb1_G0C024"))).ToString("#,0") '（９）　決算額【再任用制度】（㉝－○イ－○ロ－○ハ－○ニ)
					GETUERRW(261, OUTCNT) = If(dr("tb1_G0C020") = (dr("tb1_G0C021") + dr("tb1_G0C022") + dr("tb1_G0C024")), "○", "×")

					GETUERRW(10, OUTCNT) = "EGCC272"
					GETUERRW(94, OUTCNT) = Val((dr("tb1_G0C026"))).ToString("#,0") '（11）　決算額【共済事業】（㊲－○イ－○ロ－○ハ－○ニ)
					GETUERRW(178, OUTCNT) = Val((dr("tb1_G0C027") + dr("tb1_G0C028") + dr("tb1_G0C030"))).ToString("#,0") '（13）　前年度以前の累計額【共済事業】（○ヶー○キーク）
					GETUERRW(262, OUTCNT) = If(dr("tb1_G0C026") = (dr("tb1_G0C027") + dr("tb1_G0C028") + dr("tb1_G0C030")), "○", "×")

					' EGCC273 to EGCC277 compare tb1 totals G0C019 to G0C024 with sums of two tb1
					' columns plus four GETUC05 columns at a stride of five. For example, EGCC273
					' uses 510, 515, 520 and 525, and EGCC274 uses 511, 516, 521 and 526. A change
					' in either table can therefore flip these marks.
					GETUERRW(11, OUTCNT) = "EGCC273"
					GETUERRW(95, OUTCNT) = Val((dr("tb1_G0C019"))).ToString("#,0") '（11）　本年度以降の累計額（イ＋ロ＋○×ト＋チ＋○×口)
					GETUERRW(179, OUTCNT) = Val((dr("tb1_G0C007") + dr("tb1_G0C013") + dr("tb5_G0C510") + dr("tb5_G0C515") + dr("tb5_G0C520") + dr("tb5_G0C525"))).ToString("#,0") '（15）　決算額【その他】（㊷＋㊸）
					GETUERRW(263, OUTCNT) = If(dr("tb1_G0C019") = (dr("tb1_G0C007") + dr("tb1_G0C013") + dr("tb5_G0C510") + dr("tb5_G0C515") + dr("tb5_G0C520") + dr("tb5_G0C525")), "○", "×")

					' G0C020 is also the total in EGCC271, so the same cell is checked against two
					' different breakdowns.
					GETUERRW(12, OUTCNT) = "EGCC274"
					GETUERRW(96, OUTCNT) = Val((dr("tb1_G0C020"))).ToString("#,0") '（12）　決算額（イ＋ロ＋○×ト＋チ＋○×リ)
					GETUERRW(180, OUTCNT) = Val((dr("tb1_G0C008") + dr("tb1_G0C014") + dr("tb5_G0C511") + dr("tb5_G0C516") + dr("tb5_G0C521") + dr("tb5_G0C526"))).ToString("#,0") '（16）　前年度以前の累計額【その他】（㊻＋㊼）
					GETUERRW(264, OUTCNT) = If(dr("tb1_G0C020") = (dr("tb1_G0C008") + dr("tb1_G0C014") + dr("tb5_G0C511") + dr("tb5_G0C516") + dr("tb5_G0C521") + dr("tb5_G0C526")), "○", "×")

					GETUERRW(13, OUTCNT) = "EGCC275"
					GETUERRW(97, OUTCNT) = Val((dr("tb1_G0C021"))).ToString("#,0") '（13）　決算額（イ＋ロ＋○×ト＋チ＋○×ヌ)
					GETUERRW(181, OUTCNT) = Val((dr("tb1_G0C009") + dr("tb1_G0C015") + dr("tb5_G0C512") + dr("tb5_G0C517") + dr("tb5_G0C522") + dr("tb5_G0C527"))).ToString("#,0") '（15）　前年度以前の累計額【国庫補助金等】（㉞＋㉟＋㊱）
					GETUERRW(265, OUTCNT) = If(dr("tb1_G0C021") = (dr("tb1_G0C009") + dr("tb1_G0C015") + dr("tb5_G0C512") + dr("tb5_G0C517") + dr("tb5_G0C522") + dr("tb5_G0C527")), "○", "×")

					GETUERRW(14, OUTCNT) = "EGCC276"
					GETUERRW(98, OUTCNT) = Val((dr("tb1_G0C022"))).ToString("#,0") '（14）　本年度以降の累計額（イ＋ロ＋○×ト＋チ＋○×ル)
					GETUERRW(182, OUTCNT) = Val((dr("tb1_G0C010") + dr("tb1_G0C016") + dr("tb5_G0C513") + dr("tb5_G0C518") + dr("tb5_G0C523") + dr("tb5_G0C528"))).ToString("#,0") '（16）　前年度以前の累計額【国庫補助金等】（㊽＋㊾＋㊿）
					GETUERRW(266, OUTCNT) = If(dr("tb1_G0C022") = (dr("tb1_G0C010") + dr("tb1_G0C016") + dr("tb5_G0C513") + dr("tb5_G0C518") + dr("tb5_G0C523") + dr("tb5_G0C528")), "○", "×")

					GETUERRW(15, OUTCNT) = "EGCC277"
					GETUERRW(99, OUTCNT) = Val((dr("tb1_G0C024"))).ToString("#,0") '（14）　決算額（イ＋ロ＋○×ト＋チ＋○×ル)
					GETUERRW(183, OUTCNT) = Val((dr("tb1_G0C012") + dr("tb1_G0C018") + dr("tb5_G0C514") + dr("tb5_G0C519") + dr("tb5_G0C524") + dr("tb5_G0C529"))).ToString("#,0") '（17）　前年度以前の累計額【国庫補助金等】（㊿＋51＋52）
					GETUERRW(267, OUTCNT) = If(dr("tb1_G0C024") = (dr("tb1_G0C012") + dr("tb1_G0C018") + dr("tb5_G0C514") + dr("tb5_G0C519") + dr("tb5_G0C524") + dr("tb5_G0C529")), "○", "×")

					' EGCC012 to EGCC017 test tb1 totals against sums drawn from columns used in
					' earlier groups; for example, G0C025 is compared with G0C001 + G0C019 +
					' G0C094 + G0C099.
					GETUERRW(16, OUTCNT) = "EGCC012"
					GETUERRW(100, OUTCNT) = Val((dr("tb1_G0C025"))).ToString("#,0") '（17）　本年度以降の累計額（イ＋ロ＋ハ）
					GETUERRW(184, OUTCNT) = Val((dr("tb1_G0C001") + dr("tb1_G0C019") + dr("tb1_G0C094") + dr("tb1_G0C099"))).ToString("#,0") '（19）　決算額【老人保健】（99＋100）
					GETUERRW(268, OUTCNT) = If(dr("tb1_G0C025") = (dr("tb1_G0C001") + dr("tb1_G0C019") + dr("tb1_G0C094") + dr("tb1_G0C099")), "○", "×")

					' This check adds only three parts, unlike its neighbours, so G0C026 is
					' compared with G0C002 + G0C020 + G0C100.
					GETUERRW(17, OUTCNT) = "EGCC013"
					GETUERRW(101, OUTCNT) = Val((dr("tb1_G0C026"))).ToString("#,0") '（18）　決算額（イ＋ロ＋ハ）
					GETUERRW(185, OUTCNT) = Val((dr("tb1_G0C002") + dr("tb1_G0C020") + dr("tb1_G0C100"))).ToString("#,0") '（20）　前年度以前の累計額【老人保健】（⑬＋113）
					GETUERRW(269, OUTCNT) = If(dr("tb1_G0C026") = (dr("tb1_G0C002") + dr("tb1_G0C020") + dr("tb1_G0C100")), "○", "×")

					GETUERRW(18, OUTCNT) = "EGCC014"
					GETUERRW(102, OUTCNT) = Val((dr("tb1_G0C027"))).ToString("#,0") '（19）　決算額（イ＋ロ＋ハ）
					GETUERRW(186, OUTCNT) = Val((dr("tb1_G0C003") + dr("tb1_G0C021") + dr("tb1_G0C095") + dr("tb1_G0C101"))).ToString("#,0") '（21）　前年度以前の累計額【老人保健】（㉟＋㊴）
					GETUERRW(270, OUTCNT) = If(dr("tb1_G0C027") = (dr("tb1_G0C003") + dr("tb1_G0C021") + dr("tb1_G0C095") + dr("tb1_G0C101")), "○", "×")

					GETUERRW(19, OUTCNT) = "EGCC015"
					GETUERRW(103, OUTCNT) = Val((dr("tb1_G0C028"))).ToString("#,0") '（20）　決算額（イ＋ロ＋ハ）
					GETUERRW(187, OUTCNT) = Val((dr("tb1_G0C004") + dr("tb1_G0C022") + dr("tb1_G0C096") + dr("tb1_G0C102"))).ToString("#,0") '（22）　前年度以前の累計額【老人保健】（⑯＋⑭＋⑫）
					GETUERRW(271, OUTCNT) = If(dr("tb1_G0C028") = (dr("tb1_G0C004") + dr("tb1_G0C022") + dr("tb1_G0C096") + dr("tb1_G0C102")), "○", "×")

					GETUERRW(20, OUTCNT) = "EGCC017"
					GETUERRW(104, OUTCNT) = Val((dr("tb1_G0C030"))).ToString("#,0") '（22）　決算額（イ＋ロ＋ハ）
					GETUERRW(188, OUTCNT) = Val((dr("tb1_G0C006") + dr("tb1_G0C024") + dr("tb1_G0C098") + dr("tb1_G0C104"))).ToString("#,0") '（24）　前年度以前の累計額【老人保健】（㊶－㉔－㊴－㊿）
					GETUERRW(272, OUTCNT) = If(dr("tb1_G0C030") = (dr("tb1_G0C006") + dr("tb1_G0C024") + dr("tb1_G0C098") + dr("tb1_G0C104")), "○", "×")

					' EGCC032 and EGCC033 are one-to-one comparisons: each writes two single
					' columns to the display slots and marks ○ only when they hold the same value.
					GETUERRW(21, OUTCNT) = "EGCC032"
					GETUERRW(105, OUTCNT) = Val((dr("tb1_G0C001"))).ToString("#,0") '（貸付額①を超えない範囲内の都道府県へ繰り入れた金額　①(1))
					GETUERRW(189, OUTCNT) = Val((dr("tb1_G0C090"))).ToString("#,0") '（実際に都道府県から返済された額　⑫)
					GETUERRW(273, OUTCNT) = If(dr("tb1_G0C001") = dr("tb1_G0C090"), "○", "×")

					GETUERRW(22, OUTCNT) = "EGCC033"
					GETUERRW(106, OUTCNT) = Val((dr("tb1_G0C002"))).ToString("#,0") '（貸付額①のうち本府へ繰り入れた金額　①(2))
					GETUERRW(190, OUTCNT) = Val((dr("tb1_G0C092"))).ToString("#,0") '（実際に本府から返済された額　⑬)
					GETUERRW(274, OUTCNT) = If(dr("tb1_G0C002") = dr("tb1_G0C092"), "○", "×")

					' EGCC278 and EGCC279 go back to the three-part pattern, with G0C100 and
					' G0C182 as the totals.
					GETUERRW(23, OUTCNT) = "EGCC278"
					GETUERRW(107, OUTCNT) = Val((dr("tb1_G0C100"))).ToString("#,0") '（決算額（イ＋ロ＋ハ）　114)
					GETUERRW(191, OUTCNT) = Val((dr("tb1_G0C101") + dr("tb1_G0C102") + dr("tb1_G0C104"))).ToString("#,0") '（前年度以前の累計額㉟＋㊲＋㊴)
					GETUERRW(275, OUTCNT) = If(dr("tb1_G0C100") = (dr("tb1_G0C101") + dr("tb1_G0C102") + dr("tb1_G0C104")), "○", "×")

					GETUERRW(24, OUTCNT) = "EGCC279"
					GETUERRW(108, OUTCNT) = Val((dr("tb1_G0C182"))).ToString("#,0") '（29）　決算額【高額医療費付加金】（イ＋ロ－ハ)
					GETUERRW(192, OUTCNT) = Val((dr("tb1_G0C183") + dr("tb1_G0C184") + dr("tb1_G0C186"))).ToString("#,0") '（31）　前年度以前の累計額【高額医療費付加金】（⑯＋㊿－117)
					GETUERRW(276, OUTCNT) = If(dr("tb1_G0C182") = (dr("tb1_G0C183") + dr("tb1_G0C184") + dr("tb1_G0C186")), "○", "×")

					' From EGCC280 onward the values come from GETUC02 through the tb2_ aliases;
					' the three-part pattern continues through EGCC284.
					GETUERRW(25, OUTCNT) = "EGCC280"
					GETUERRW(109, OUTCNT) = Val((dr("tb2_G0C188"))).ToString("#,0") '（30）　決算額　（イ＋ロ－ハ）
					GETUERRW(193, OUTCNT) = Val((dr("tb2_G0C189") + dr("tb2_G0C190") + dr("tb2_G0C192"))).ToString("#,0") '（32）　前年度以前の累計額（⑰＋18＋19）
					GETUERRW(277, OUTCNT) = If(dr("tb2_G0C188") = (dr("tb2_G0C189") + dr("tb2_G0C190") + dr("tb2_G0C192")), "○", "×")

					GETUERRW(26, OUTCNT) = "EGCC281"
					GETUERRW(110, OUTCNT) = Val((dr("tb2_G0C194"))).ToString("#,0") '（31）　決算額（イ＋ロ－ハ）
					GETUERRW(194, OUTCNT) = Val((dr("tb2_G0C195") + dr("tb2_G0C196") + dr("tb2_G0C198"))).ToString("#,0") '（33）　前年度以前の累計額（⑱＋⑳〇▲)
					GETUERRW(278, OUTCNT) = If(dr("tb2_G0C194") = (dr("tb2_G0C195") + dr("tb2_G0C196") + dr("tb2_G0C198")), "○", "×")

					GETUERRW(27, OUTCNT) = "EGCC282"
					GETUERRW(111, OUTCNT) = Val((dr("tb2_G0C217"))).ToString("#,0") '（44）　決算額【中小企業中退】（⑰）＋（2）)
					GETUERRW(195, OUTCNT) = Val((dr("tb2_G0C218") + dr("tb2_G0C219") + dr("tb2_G0C221"))).ToString("#,0") '（46）　前年度以前の累計額【中小企業中退】（⑱＋（13）－(6)－(7)－(8)）
					GETUERRW(279, OUTCNT) = If(dr("tb2_G0C217") = (dr("tb2_G0C218") + dr("tb2_G0C219") + dr("tb2_G0C221")), "○", "×")

					GETUERRW(28, OUTCNT) = "EGCC283"
					GETUERRW(112, OUTCNT) = Val((dr("tb2_G0C229"))).ToString("#,0") '（49）　決算額【第3号被保険者】（○ではない）（○イ）　（20)
					GETUERRW(196, OUTCNT) = Val((dr("tb2_G0C230") + dr("tb2_G0C231") + dr("tb2_G0C233"))).ToString("#,0") '（50）　前年度以前の累計額【第3号被保険者】（（21）－（9)－（10)－（11）)
					GETUERRW(280, OUTCNT) = If(dr("tb2_G0C229") = (dr("tb2_G0C230") + dr("tb2_G0C231") + dr("tb2_G0C233")), "○", "×")

					GETUERRW(29, OUTCNT) = "EGCC284"
					GETUERRW(113, OUTCNT) = Val((dr("tb2_G0C235"))).ToString("#,0") '（51）　決算額（⑳＋ロ）
					GETUERRW(197, OUTCNT) = Val((dr("tb2_G0C236") + dr("tb2_G0C237") + dr("tb2_G0C239"))).ToString("#,0") '（53）　前年度以前の累計額（15－（3)－（4)）
					GETUERRW(281, OUTCNT) = If(dr("tb2_G0C235") = (dr("tb2_G0C236") + dr("tb2_G0C237") + dr("tb2_G0C239")), "○", "×")

					' EGCC076 to EGCC081 cross-check GETUC02 totals. EGCC077 compares G0C235 with
					' G0C188, G0C217 and G0C229, which are themselves totals checked above, so it
					' ties those groups together.
					GETUERRW(30, OUTCNT) = "EGCC076"
					GETUERRW(114, OUTCNT) = Val((dr("tb2_G0C234"))).ToString("#,0") '番号　決算額（（16）＋（17）＋（18）－（19）)
					GETUERRW(198, OUTCNT) = Val((dr("tb2_G0C187") + dr("tb2_G0C216") + dr("tb2_G0C199") + dr("tb2_G0C228"))).ToString("#,0") '（14）　前年度以前の累計額（21＋（12）-(19)＋（26）)
					GETUERRW(282, OUTCNT) = If(dr("tb2_G0C234") = (dr("tb2_G0C187") + dr("tb2_G0C216") + dr("tb2_G0C199") + dr("tb2_G0C228")), "○", "×")

					GETUERRW(31, OUTCNT) = "EGCC077"
					GETUERRW(115, OUTCNT) = Val((dr("tb2_G0C235"))).ToString("#,0") '（47）（（15）＋（44）＋（4g))
					GETUERRW(199, OUTCNT) = Val((dr("tb2_G0C188") + dr("tb2_G0C217") + dr("tb2_G0C229"))).ToString("#,0") '（65）　決算額【介護】（31）＋（49）（30）＋（44）＋（49）)
					GETUERRW(283, OUTCNT) = If(dr("tb2_G0C235") = (dr("tb2_G0C188") + dr("tb2_G0C217") + dr("tb2_G0C229")), "○", "×")

					GETUERRW(32, OUTCNT) = "EGCC078"
					GETUERRW(116, OUTCNT) = Val((dr("tb2_G0C236"))).ToString("#,0") '（48）　決算額（32）＋（50）(31）＋（45）＋（50)
					GETUERRW(200, OUTCNT) = Val((dr("tb2_G0C189") + dr("tb2_G0C218") + dr("tb2_G0C200") + dr("tb2_G0C230"))).ToString("#,0") '（66）　前年度以前の累計額（22）＋（46）＋（34)＋（51)
					GETUERRW(284, OUTCNT) = If(dr("tb2_G0C236") = (dr("tb2_G0C189") + dr("tb2_G0C218") + dr("tb2_G0C200") + dr("tb2_G0C230")), "○", "×")

					GETUERRW(33, OUTCNT) = "EGCC079"
					GETUERRW(117, OUTCNT) = Val((dr("tb2_G0C237"))).ToString("#,0") '（49）　決算額（35）＋（51）（32）＋（47）＋（52)
					GETUERRW(201, OUTCNT) = Val((dr("tb2_G0C190") + dr("tb2_G0C219") + dr("tb2_G0C201") + dr("tb2_G0C231"))).ToString("#,0") '（67）　前年度以前の累計額（23）＋（47）＋（35）＋（52)
					GETUERRW(285, OUTCNT) = If(dr("tb2_G0C237") = (dr("tb2_G0C190") + dr("tb2_G0C219") + dr("tb2_G0C201") + dr("tb2_G0C231")), "○", "×")

					GETUERRW(34, OUTCNT) = "EGCC081"
					GETUERRW(118, OUTCNT) = Val((dr("tb2_G0C239"))).ToString("#,0") '（51）　決算額（36）＋（53）（34）＋（49）＋（54)
					GETUERRW(202, OUTCNT) = Val((dr("tb2_G0C192") + dr("tb2_G0C221") + dr("tb2_G0C203") + dr("tb2_G0C233"))).ToString("#,0") '（68）　前年度以前の累計額（25）＋（49）＋（37）＋（54)
					GETUERRW(286, OUTCNT) = If(dr("tb2_G0C239") = (dr("tb2_G0C192") + dr("tb2_G0C221") + dr("tb2_G0C203") + dr("tb2_G0C233")), "○", "×")

					' EGCC285 to EGCC289 apply the same three-part pattern to GETUC03 columns.
					GETUERRW(35, OUTCNT) = "EGCC285"
					GETUERRW(119, OUTCNT) = Val((dr("tb3_G0C242"))).ToString("#,0") '（54）　決算額（39）＋（40）－（41）(37）＋（38）－（39)
					GETUERRW(203, OUTCNT) = Val((dr("tb3_G0C243") + dr("tb3_G0C244") + dr("tb3_G0C246"))).ToString("#,0") '（70）　前年度以前の累計額（㉜＋（56）－（57）)
					GETUERRW(287, OUTCNT) = If(dr("tb3_G0C242") = (dr("tb3_G0C243") + dr("tb3_G0C244") + dr("tb3_G0C246")), "○", "×")

					GETUERRW(36, OUTCNT) = "EGCC286"
					GETUERRW(120, OUTCNT) = Val((dr("tb3_G0C248"))).ToString("#,0") '（57）　決算額（43）＋（44）－（45）(41）＋（42）－（43)
					GETUERRW(204, OUTCNT) = Val((dr("tb3_G0C249") + dr("tb3_G0C250") + dr("tb3_G0C252"))).ToString("#,0") '（73）　前年度以前の累計額（㉞＋（59）－（60）
					GETUERRW(288, OUTCNT) = If(dr("tb3_G0C248") = (dr("tb3_G0C249") + dr("tb3_G0C250") + dr("tb3_G0C252")), "○", "×")

					GETUERRW(37, OUTCNT) = "EGCC287"
					GETUERRW(121, OUTCNT) = Val((dr("tb3_G0C271"))).ToString("#,0") '（69）　決算額（48）＋（49）－（50）(46）＋（47）－（48)
					GETUERRW(205, OUTCNT) = Val((dr("tb3_G0C272") + dr("tb3_G0C273") + dr("tb3_G0C275"))).ToString("#,0") '（85）　前年度以前の累計額（㊶＋（71）－（72）
					GETUERRW(289, OUTCNT) = If(dr("tb3_G0C271") = (dr("tb3_G0C272") + dr("tb3_G0C273") + dr("tb3_G0C275")), "○", "×")

					GETUERRW(38, OUTCNT) = "EGCC288"
					GETUERRW(122, OUTCNT) = Val((dr("tb3_G0C283"))).ToString("#,0") '（委員等の研修のために使った額　（イ＋ロ－ハ）　(77）＋（78）－（79）（タイトル変更）
					GETUERRW(206, OUTCNT) = Val((dr("tb3_G0C284") + dr("tb3_G0C285") + dr("tb3_G0C287"))).ToString("#,0") '（前年度以前に使った額　（㊸＋（81）－（82）
					GETUERRW(290, OUTCNT) = If(dr("tb3_G0C283") = (dr("tb3_G0C284") + dr("tb3_G0C285") + dr("tb3_G0C287")), "○", "×")

					GETUERRW(39, OUTCNT) = "EGCC289"
					GETUERRW(123, OUTCNT) = Val((dr("tb3_G0C289"))).ToString("#,0") '（委員等の活動のために使った額　（イ＋ロ－ハ)　(84）＋（85）－（86）（タイトル変更）
					GETUERRW(207, OUTCNT) = Val((dr("tb3_G0C290") + dr("tb3_G0C291") + dr("tb3_G0C293"))).ToString("#,0") '（前年度以前に使った額　（㊼＋（88）－（89）
					GETUERRW(291, OUTCNT) = If(dr("tb3_G0C289") = (dr("tb3_G0C290") + dr("tb3_G0C291") + dr("tb3_G0C293")), "○", "×")

					' EGCC295 to EGCC298 reuse the GETUC05 block 511–529 that fed EGCC273 to
					' EGCC277, now compared across each group of five instead of down the stride.
					' GETUC05 is thus checked in both directions.
					GETUERRW(40, OUTCNT) = "EGCC295"
					GETUERRW(124, OUTCNT) = Val((dr("tb5_G0C511"))).ToString("#,0") '（63）　決算額　（イ＋ロ＋ハ)　（113＋114＋115)
					GETUERRW(208, OUTCNT) = Val((dr("tb5_G0C512") + dr("tb5_G0C513") + dr("tb5_G0C514"))).ToString("#,0") '（前年度以前の累計額　⑯＋㊽＋㊿）
					GETUERRW(292, OUTCNT) = If(dr("tb5_G0C511") = (dr("tb5_G0C512") + dr("tb5_G0C513") + dr("tb5_G0C514")), "○", "×")

					GETUERRW(41, OUTCNT) = "EGCC296"
					GETUERRW(125, OUTCNT) = Val((dr("tb5_G0C516"))).ToString("#,0") '（74）　決算額　（イ＋ロ＋ハ)　（117＋118＋119)
					GETUERRW(209, OUTCNT) = Val((dr("tb5_G0C517") + dr("tb5_G0C518") + dr("tb5_G0C519"))).ToString("#,0") '（前年度以前の累計額　㉑＋51＋52）
					GETUERRW(293, OUTCNT) = If(dr("tb5_G0C516") = (dr("tb5_G0C517") + dr("tb5_G0C518") + dr("tb5_G0C519")), "○", "×")

					GETUERRW(42, OUTCNT) = "EGCC297"
					GETUERRW(126, OUTCNT) = Val((dr("tb5_G0C521"))).ToString("#,0") '（85）　決算額　（イ＋ロ＋ハ)　（121＋122＋123)
					GETUERRW(210, OUTCNT) = Val((dr("tb5_G0C522") + dr("tb5_G0C523") + dr("tb5_G0C524"))).ToString("#,0") '（前年度以前の累計額　㊸＋（8)＋（8)
					GETUERRW(294, OUTCNT) = If(dr("tb5_G0C521") = (dr("tb5_G0C522") + dr("tb5_G0C523") + dr("tb5_G0C524")), "○", "×")

					GETUERRW(43, OUTCNT) = "EGCC298"
					GETUERRW(127, OUTCNT) = Val((dr("tb5_G0C526"))).ToString("#,0") '（87）　決算額　（イ＋ロ＋ハ)　（125＋126＋127)
					GETUERRW(211, OUTCNT) = Val((dr("tb5_G0C527") + dr("tb5_G0C528") + dr("tb5_G0C529"))).ToString("#,0") '（前年度以前の累計額　㊹＋（55)＋（56)
					GETUERRW(295, OUTCNT) = If(dr("tb5_G0C526") = (dr("tb5_G0C527") + dr("tb5_G0C528") + dr("tb5_G0C529")), "○", "×")

					GETUERRW(44, OUTCNT) = "EGCC299"
					GETUERRW(128, OUTCNT) = Val((dr("tb5_G0C531"))).ToString("#,0") '（89）　決算額　（イ＋ロ＋ハ)　（129＋130＋131)
					GETUERRW(212, OUTCNT) = Val((dr("tb5_G0C532") + dr("tb5_G0C533") + dr("tb5_G0C534"))).ToString("#,0") '（前年度以前の累計額　㊺＋（58)＋（59)
					GETUERRW(296, OUTCNT) = If(dr("tb5_G0C531") = (dr("tb5_G0C532") + dr("tb5_G0C533") + dr("tb5_G0C534")), "○", "×")

					' EGCC299 and EGCC300 use GETUC05 columns 531–539, which no earlier check
					' touches.
					GETUERRW(45, OUTCNT) = "EGCC300"
					GETUERRW(129, OUTCNT) = Val((dr("tb5_G0C536"))).ToString("#,0") '（101）　決算額　（イ＋ロ＋ハ)　（133＋134＋135)
					GETUERRW(213, OUTCNT) = Val((dr("tb5_G0C537") + dr("tb5_G0C538") + dr("tb5_G0C539"))).ToString("#,0") '（前年度以前の累計額　㊻＋（61)＋（62)
					GETUERRW(297, OUTCNT) = If(dr("tb5_G0C536") = (dr("tb5_G0C537") + dr("tb5_G0C538") + dr("tb5_G0C539")), "○", "×")

					' EGCC301 and EGCC302 apply the same equality rule to counts; the "#,0" format
					' is unchanged.
					GETUERRW(46, OUTCNT) = "EGCC301"
					GETUERRW(130, OUTCNT) = Val((dr("tb5_G0C545"))).ToString("#,0") '（延べ人数　（イ＋ロ＋ハ)　（149＋150＋151)
					GETUERRW(214, OUTCNT) = Val((dr("tb5_G0C546") + dr("tb5_G0C547") + dr("tb5_G0C548"))).ToString("#,0") '（前年度以前の累計数　㊼＋（76)＋（77)
					GETUERRW(298, OUTCNT) = If(dr("tb5_G0C545") = (dr("tb5_G0C546") + dr("tb5_G0C547") + dr("tb5_G0C548")), "○", "×")

					GETUERRW(47, OUTCNT) = "EGCC302"
					GETUERRW(131, OUTCNT) = Val((dr("tb5_G0C550"))).ToString("#,0") '（延べ人数　（イ＋ロ＋ハ)　（153＋154＋155)
					GETUERRW(215, OUTCNT) = Val((dr("tb5_G0C551") + dr("tb5_G0C552") + dr("tb5_G0C553"))).ToString("#,0") '（前年度以前の累計数　㊾＋（80)＋（81)
					' This is the last of the 42 checks. A further check would take code slot 48
					' and the same +84/+168/+252 offsets, ending at 300, which still fits within
					' the first dimension of 400.
					GETUERRW(299, OUTCNT) = If(dr("tb5_G0C550") = (dr("tb5_G0C551") + dr("tb5_G0C552") + dr("tb5_G0C553")), "○", "×")

				Loop
			End If
			' Disposing and clearing here means the Finally block sees Nothing and does not
			' dispose a second time on the normal path.
			dr.Dispose()
			dr = Nothing
		Catch ex As Exception
			' The method name is prefixed to the message and the original exception is kept as
			' InnerException, so a caller can tell which check set failed. Columns appended before
			' the failure stay in GETUERRW, and OUTCNT keeps its advanced value.
			Throw New Exception("GC0CHK511 " + ex.Message, ex)
		Finally
			' Runs on the error path, where dr may still be open because the exception skipped the
			' disposal above.
			If Not dr Is Nothing Then dr.Dispose()
		End Try
		' Reached only when no exception escaped, so True means every returned row has been
		' appended to GETUERRW.
		GC0CHK511 = True
	End Function
End Class
