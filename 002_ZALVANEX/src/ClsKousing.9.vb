' Recalculates derived total columns across five monthly tables (GETUC0 and GETUC02 through
' GETUC05) for one TUKI value, one TCD and either one HCD or every HCD flagged in 保険者マスタ. A single
' joined SELECT fetches the matching rows of all five tables, linked by TCD, HCD and TUKI. For
' each joined row the method reads the component counts as Decimal, sums them, and writes the
' results back with one UPDATE per table, each addressed by that table's own PKSEQ. In GETUC0 it
' also zeroes the G0C113 to G0C139 block and rewrites the three MSG columns. It relies on class
' state (db, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) being set before the call.
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsKousing
	''' <summary>
	''' gikbn1 picks the HCD filter in the WHERE clause: 0 limits the run to the single HCD in
	''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every HCD whose 保険者マスタ row has SEL = 1. With any other value
	''' neither branch matches, so no rows are read, nothing is updated and True is returned.
	''' </summary>
	Public Function GC0更43(ByVal gikbn1 As Integer) As Boolean
		' Declared outside the Try so the Finally block can dispose the reader even when
		' ExecuteSql2 or a later read throws.
		Dim dr0 As OdbcDataReader = Nothing
		Dim success As Boolean = False

		' Every column is aliased with its table prefix because the five tables share column names
		' such as PKSEQ. The loop reads values only by these aliases, so renaming an alias here
		' means renaming the matching dr0 lookup too.
		Dim sb As String = "select "
		' Each table's PKSEQ is fetched so that each UPDATE below can target exactly the row that
		' was joined, not every row sharing the same TCD, HCD and TUKI.
		sb += " tb1.PKSEQ as tb1_PKSEQ"
		sb += ",tb2.PKSEQ as tb2_PKSEQ"
		sb += ",tb3.PKSEQ as tb3_PKSEQ"
		sb += ",tb4.PKSEQ as tb4_PKSEQ"
		sb += ",tb5.PKSEQ as tb5_PKSEQ"
		sb += ",tb1.NENDO as tb1_NENDO"
		sb += ",tb1.TUKI as tb1_TUKI"
		sb += ",tb1.TCD as tb1_TCD"
		sb += ",tb1.HCD as tb1_HCD"
		sb += ",tb1.DIV as tb1_DIV"
		sb += ",tb1.CHKKEY as tb1_CHKKEY"
		sb += ",tb1.G0C075 as tb1_G0C075"	'	1室数
		sb += ",tb1.G0C076 as tb1_G0C076"	'	2室数
		sb += ",tb1.G0C077 as tb1_G0C077"	'	計室数
		sb += ",tb1.G0C078 as tb1_G0C078"	'	1新数
		sb += ",tb1.G0C079 as tb1_G0C079"	'	2新数
		sb += ",tb1.G0C080 as tb1_G0C080"	'	計新数
		sb += ",tb1.G0C081 as tb1_G0C081"	'	1継数
		sb += ",tb1.G0C082 as tb1_G0C082"	'	2継数
		sb += ",tb1.G0C083 as tb1_G0C083"	'	計継数
		sb += ",tb1.G0C084 as tb1_G0C084"	'	1計数
		sb += ",tb1.G0C085 as tb1_G0C085"	'	2計数
		sb += ",tb1.G0C086 as tb1_G0C086"	'	計計数
		sb += ",tb1.G0C087 as tb1_G0C087"	'	1回数
		sb += ",tb1.G0C088 as tb1_G0C088"	'	2回数
		sb += ",tb1.G0C089 as tb1_G0C089"	'	計回数
		sb += ",tb1.G0C107 as tb1_G0C107"	'	1返数
		sb += ",tb1.G0C108 as tb1_G0C108"	'	2返数
		sb += ",tb1.G0C109 as tb1_G0C109"	'	計返数
		sb += ",tb1.G0C110 as tb1_G0C110"	'	計再数
		sb += ",tb1.G0C111 as tb1_G0C111"	'	計1数
		sb += ",tb1.G0C112 as tb1_G0C112"	'	計2数
		sb += ",tb1.G0C090 as tb1_G0C090"	'	1合数
		sb += ",tb1.G0C091 as tb1_G0C091"	'	2合数
		sb += ",tb1.G0C092 as tb1_G0C092"	'	計合数
		sb += ",tb1.G0C113 as tb1_G0C113"	'	1Ａ数
		sb += ",tb1.G0C114 as tb1_G0C114"	'	2Ａ数
		sb += ",tb1.G0C115 as tb1_G0C115"	'	計Ａ数
		sb += ",tb1.G0C116 as tb1_G0C116"	'	1Ｂ数
		sb += ",tb1.G0C117 as tb1_G0C117"	'	2Ｂ数
		sb += ",tb1.G0C118 as tb1_G0C118"	'	計Ｂ数
		sb += ",tb1.G0C119 as tb1_G0C119"	'	1Ｃ数
		sb += ",tb1.G0C120 as tb1_G0C120"	'	2Ｃ数
		sb += ",tb1.G0C121 as tb1_G0C121"	'	計Ｃ数
		sb += ",tb1.G0C122 as tb1_G0C122"	'	1計数
		sb += ",tb1.G0C123 as tb1_G0C123"	'	2計数
		sb += ",tb1.G0C124 as tb1_G0C124"	'	計計数
		sb += ",tb1.G0C125 as tb1_G0C125"	'	1Ａ数
		sb += ",tb1.G0C126 as tb1_G0C126"	'	2Ａ数
		sb += ",tb1.G0C127 as tb1_G0C127"	'	計Ａ数
		sb += ",tb1.G0C128 as tb1_G0C128"	'	1Ｂ数
		sb += ",tb1.G0C129 as tb1_G0C129"	'	2Ｂ数
		sb += ",tb1.G0C130 as tb1_G0C130"	'	計Ｂ数
		sb += ",tb1.G0C131 as tb1_G0C131"	'	1Ｃ数
		sb += ",tb1.G0C132 as tb1_G0C132"	'	2Ｃ数
		sb += ",tb1.G0C133 as tb1_G0C133"	'	計Ｃ数
		sb += ",tb1.G0C134 as tb1_G0C134"	'	1計数
		sb += ",tb1.G0C135 as tb1_G0C135"	'	2計数
		sb += ",tb1.G0C136 as tb1_G0C136"	'	計計数
		sb += ",tb1.G0C137 as tb1_G0C137"	'	1返数
		sb += ",tb1.G0C138 as tb1_G0C138"	'	2返数
		sb += ",tb1.G0C139 as tb1_G0C139"	'	計返数
		' The three message columns are fetched only so that they can be written back with their
		' quotes doubled.
		sb += ",tb1.MSG301 as tb1_MSG301"
		sb += ",tb1.MSG302 as tb1_MSG302"
		sb += ",tb1.MSG303 as tb1_MSG303"

		'	GETUC02
		sb += ",tb2.G0C438 as tb2_G0C438"	'	1開数
		sb += ",tb2.G0C439 as tb2_G0C439"	'	2開数
		sb += ",tb2.G0C440 as tb2_G0C440"	'	開計数
		sb += ",tb2.G0C441 as tb2_G0C441"	'	1退数
		sb += ",tb2.G0C442 as tb2_G0C442"	'	2退数
		sb += ",tb2.G0C443 as tb2_G0C443"	'	退計数
		sb += ",tb2.G0C444 as tb2_G0C444"	'	1再数
		sb += ",tb2.G0C445 as tb2_G0C445"	'	2再数
		sb += ",tb2.G0C446 as tb2_G0C446"	'	再計数
		sb += ",tb2.G0C447 as tb2_G0C447"	'	1計数
		sb += ",tb2.G0C448 as tb2_G0C448"	'	2計数
		sb += ",tb2.G0C449 as tb2_G0C449"	'	計計数
		sb += ",tb2.G0C450 as tb2_G0C450"	'	1返数
		sb += ",tb2.G0C451 as tb2_G0C451"	'	2返数
		sb += ",tb2.G0C452 as tb2_G0C452"	'	返計数
		sb += ",tb2.G0C453 as tb2_G0C453"	'	返計数
		sb += ",tb2.G0C454 as tb2_G0C454"	'	返計数
		sb += ",tb2.G0C455 as tb2_G0C455"	'	1Ｃ数
		sb += ",tb2.G0C456 as tb2_G0C456"	'	2Ｃ数
		sb += ",tb2.G0C457 as tb2_G0C457"	'	1再数
		sb += ",tb2.G0C458 as tb2_G0C458"	'	2再数
		sb += ",tb2.G0C459 as tb2_G0C459"	'	1計数
		sb += ",tb2.G0C460 as tb2_G0C460"	' 2計数
		sb += ",tb2.G0C461 as tb2_G0C461"	' 計計数

		'	GETUC03
		sb += ",tb3.G0C462 as tb3_G0C462"	' 1新数
		sb += ",tb3.G0C463 as tb3_G0C463"	' 2新数
		sb += ",tb3.G0C464 as tb3_G0C464"	' 計新数
		sb += ",tb3.G0C465 as tb3_G0C465"	' 1退数
		sb += ",tb3.G0C466 as tb3_G0C466"	' 2退数
		sb += ",tb3.G0C467 as tb3_G0C467"	' 退計数
		sb += ",tb3.G0C468 as tb3_G0C468"	' 1還数
		sb += ",tb3.G0C469 as tb3_G0C469"	' 2還数
		sb += ",tb3.G0C470 as tb3_G0C470"	' 還計数
		sb += ",tb3.G0C471 as tb3_G0C471"	' 1計数
		sb += ",tb3.G0C472 as tb3_G0C472"	' 2計数
		sb += ",tb3.G0C473 as tb3_G0C473"	' 計計数
		sb += ",tb3.G0C474 as tb3_G0C474"	' 1返数
		sb += ",tb3.G0C475 as tb3_G0C475"	' 2返数
		sb += ",tb3.G0C476 as tb3_G0C476"	' 返計数
		sb += ",tb3.G0C477 as tb3_G0C477"	' 返計数
		sb += ",tb3.G0C478 as tb3_G0C478"	' 返計数
		sb += ",tb3.G0C479 as tb3_G0C479"	' 1Ｃ数
		sb += ",tb3.G0C480 as tb3_G0C480"	' 2Ｃ数
		sb += ",tb3.G0C481 as tb3_G0C481"	' 1還数
		sb += ",tb3.G0C482 as tb3_G0C482"	' 2還数
		sb += ",tb3.G0C483 as tb3_G0C483"	' 1計数
		sb += ",tb3.G0C484 as tb3_G0C484"	' 2計数
		sb += ",tb3.G0C485 as tb3_G0C485"	' 計計数

		'	GETUC04
		sb += ",tb4.G0C486 as tb4_G0C486"	' 1開数
		sb += ",tb4.G0C487 as tb4_G0C487"	' 2開数
		sb += ",tb4.G0C488 as tb4_G0C488"	' 開計数
		sb += ",tb4.G0C489 as tb4_G0C489"	' 1退数
		sb += ",tb4.G0C490 as tb4_G0C490"	' 2退数
		sb += ",tb4.G0C491 as tb4_G0C491"	' 退計数
		sb += ",tb4.G0C492 as tb4_G0C492"	' 1再数
		sb += ",tb4.G0C493 as tb4_G0C493"	' 2再数
		sb += ",tb4.G0C494 as tb4_G0C494"	' 再計数
		sb += ",tb4.G0C495 as tb4_G0C495"	' 1計数
		sb += ",tb4.G0C496 as tb4_G0C496"	' 2計数
		sb += ",tb4.G0C497 as tb4_G0C497"	' 計計数
		sb += ",tb4.G0C498 as tb4_G0C498"	' 1返数
		sb += ",tb4.G0C499 as tb4_G0C499"	' 2返数
		sb += ",tb4.G0C500 as tb4_G0C500"	' 返計数
		sb += ",tb4.G0C501 as tb4_G0C501"	' 返計数
		sb += ",tb4.G0C502 as tb4_G0C502"	' 返計数
		sb += ",tb4.G0C503 as tb4_G0C503"	' 1Ｃ数
		sb += ",tb4.G0C504 as tb4_G0C504"	' 2Ｃ数
		sb += ",tb4.G0C505 as tb4_G0C505"	' 1再数
		sb += ",tb4.G0C506 as tb4_G0C506"	' 2再数
		sb += ",tb4.G0C507 as tb4_G0C507"	' 1計数
		sb += ",tb4.G0C508 as tb4_G0C508"	' 2計数
		sb += ",tb4.G0C509 as tb4_G0C509"	' 計計数

		'	GETUC05
		sb += ",tb5.G0C603 as tb5_G0C603"	'	1新数
		sb += ",tb5.G0C604 as tb5_G0C604"	'	2新数
		sb += ",tb5.G0C605 as tb5_G0C605"	'	計新数
		sb += ",tb5.G0C606 as tb5_G0C606"	'	1退数
		sb += ",tb5.G0C607 as tb5_G0C607"	'	2退数
		sb += ",tb5.G0C608 as tb5_G0C608"	'	退計数
		sb += ",tb5.G0C609 as tb5_G0C609"	'	1還数
		sb += ",tb5.G0C610 as tb5_G0C610"	'	2還数
		sb += ",tb5.G0C611 as tb5_G0C611"	'	還計数
		sb += ",tb5.G0C612 as tb5_G0C612"	'	1計数
		sb += ",tb5.G0C613 as tb5_G0C613"	'	2計数
		sb += ",tb5.G0C614 as tb5_G0C614"	'	計計数
		sb += ",tb5.G0C615 as tb5_G0C615"	'	1返数
		sb += ",tb5.G0C616 as tb5_G0C616"	'	2返数
		sb += ",tb5.G0C617 as tb5_G0C617"	'	返計数
		sb += ",tb5.G0C618 as tb5_G0C618"	'	返計数
		sb += ",tb5.G0C619 as tb5_G0C619"	'	返計数
		sb += ",tb5.G0C620 as tb5_G0C620"	'	1Ｃ数
		sb += ",tb5.G0C621 as tb5_G0C621"	'	2Ｃ数
		sb += ",tb5.G0C622 as tb5_G0C622"	'	1還数
		sb += ",tb5.G0C623 as tb5_G0C623"	'	2還数
		sb += ",tb5.G0C624 as tb5_G0C624"	'	1計数
		sb += ",tb5.G0C625 as tb5_G0C625"	'	2計数
		sb += ",tb5.G0C626 as tb5_G0C626"	'	計計数

		' These are inner joins, so a GETUC0 row is processed only when GETUC02, GETUC03, GETUC04
		' and GETUC05 all have a row with the same TCD, HCD and TUKI. A row missing from any one
		' of them leaves all five tables unchanged for that key.
		sb += " from GETUC0 as tb1"
		sb += " inner join GETUC02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
		sb += " inner join GETUC03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
		sb += " inner join GETUC04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
		sb += " inner join GETUC05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"
		sb += " "
		sb += " where"
		' Fixed lower bound on TUKI, applied on top of the exact-month match on the next line.
		sb += " tb1.TUKI >= '2008/06/01' and"
		' Both ends of the BETWEEN are the same value, so TUKI must equal gﾈﾝｹﾞﾂ exactly. Single
		' quotes are doubled so that a quote inside the value cannot end the SQL literal.
		sb += " tb1.TUKI between '" & Replace(CStr(gﾈﾝｹﾞﾂ), "'", "''") & "' and '" & Replace(CStr(gﾈﾝｹﾞﾂ), "'", "''") & "' and"
		' TCD is inserted as a bare number through ToString, with no quotes around it.
		sb += " tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and"
		' gikbn1 is written into the SQL as a literal, so the database itself evaluates "0 = 0" or
		' "1 = 1" to choose a branch. In the second branch a correlated subquery reads SEL for
		' each row's TCD and HCD. An HCD with no 保険者マスタ row gives NULL there, so that row is
		' excluded.
		sb += " ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " and " & gikbn1.ToString & " = 0) or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & gikbn1.ToString & " = 1)) and"
		' This is a numeric range, so 001 is read as 1 and HCD values 1 through 887 inclusive
		' qualify under either gikbn1 mode.
		sb += " tb1.HCD between 001 and 887;"

		Dim Sql2 As String
		Try
			dr0 = db.ExecuteSql2(sb)

			' When nothing matches, the loop is skipped and the method still reports success.
			If dr0.HasRows Then
				While dr0.Read
					'	GETUC01
					Dim 新者_1室数 As Decimal = CDec(dr0("tb1_G0C075"))			'	1室数
					Dim 新者_2室数 As Decimal = CDec(dr0("tb1_G0C076"))			'	2室数
					Dim 新者_計室数 As Decimal = CDec(dr0("tb1_G0C077"))			'	計室数
					Dim 新者_1新数 As Decimal = CDec(dr0("tb1_G0C078"))			'	1新数
					Dim 新者_2新数 As Decimal = CDec(dr0("tb1_G0C079"))			'	2新数
					Dim 新者_計新数 As Decimal = CDec(dr0("tb1_G0C080"))			'	計新数
					Dim 新者_1継数 As Decimal = CDec(dr0("tb1_G0C081"))			'	1継数
					Dim 新者_2継数 As Decimal = CDec(dr0("tb1_G0C082"))			'	2継数
					Dim 新者_計継数 As Decimal = CDec(dr0("tb1_G0C083"))			'	計継数
					Dim 新者_1回数 As Decimal = CDec(dr0("tb1_G0C087"))			'	1回数
					Dim 新者_計回数 As Decimal = CDec(dr0("tb1_G0C089"))			'	計回数
					Dim 新者_計返数 As Decimal = CDec(dr0("tb1_G0C109"))			'	計返数
					Dim 新者_計再数 As Decimal = CDec(dr0("tb1_G0C110"))			'	計再数
					Dim 新者_計1数 As Decimal = CDec(dr0("tb1_G0C111"))			'	計1数
					Dim 新者_計2数 As Decimal = CDec(dr0("tb1_G0C112"))			'	計2数

					'	GETUC05
					Dim 新医_1新数 As Decimal = CDec(dr0("tb5_G0C603"))			'	1新数
					Dim 新医_2新数 As Decimal = CDec(dr0("tb5_G0C604"))			'	2新数
					Dim 新医_計新数 As Decimal = CDec(dr0("tb5_G0C605"))			'	計新数
					Dim 新医_1退数 As Decimal = CDec(dr0("tb5_G0C606"))			'	1退数
					Dim 新医_2退数 As Decimal = CDec(dr0("tb5_G0C607"))			'	2退数
					Dim 新医_退計数 As Decimal = CDec(dr0("tb5_G0C608"))			'	退計数
					Dim 新医_1還数 As Decimal = CDec(dr0("tb5_G0C609"))			'	1還数
					Dim 新医_2還数 As Decimal = CDec(dr0("tb5_G0C610"))			'	2還数
					Dim 新医_還計数 As Decimal = CDec(dr0("tb5_G0C611"))			'	還計数
					Dim 新医_1返数 As Decimal = CDec(dr0("tb5_G0C615"))			'	1返数
					Dim 新医_返計数 As Decimal = CDec(dr0("tb5_G0C617"))			'	返計数
					Dim 新医_1Ｃ数 As Decimal = CDec(dr0("tb5_G0C620"))			'	1Ｃ数
					Dim 新医_2Ｃ数 As Decimal = CDec(dr0("tb5_G0C621"))			'	2Ｃ数
					Dim 新医_1還数2 As Decimal = CDec(dr0("tb5_G0C622"))			'	1還数
					Dim 新医_2還数2 As Decimal = CDec(dr0("tb5_G0C623"))			'	2還数

					'	GETUC02
					Dim 老者_1開数 As Decimal = CDec(dr0("tb2_G0C438"))			'	1開数
					Dim 老者_2開数 As Decimal = CDec(dr0("tb2_G0C439"))			'	2開数
					Dim 老者_開計数 As Decimal = CDec(dr0("tb2_G0C440"))			'	開計数
					Dim 老者_1退数 As Decimal = CDec(dr0("tb2_G0C441"))			'	1退数
					Dim 老者_2退数 As Decimal = CDec(dr0("tb2_G0C442"))			'	2退数
					Dim 老者_退計数 As Decimal = CDec(dr0("tb2_G0C443"))			'	退計数
					Dim 老者_1再数 As Decimal = CDec(dr0("tb2_G0C444"))			'	1再数
					Dim 老者_2再数 As Decimal = CDec(dr0("tb2_G0C445"))			'	2再数
					Dim 老者_再計数 As Decimal = CDec(dr0("tb2_G0C446"))			'	再計数
					Dim 老者_1返数 As Decimal = CDec(dr0("tb2_G0C450"))			'	1返数
					Dim 老者_返計数 As Decimal = CDec(dr0("tb2_G0C452"))			'	返計数
					Dim 老者_1Ｃ数 As Decimal = CDec(dr0("tb2_G0C455"))			'	1Ｃ数
					Dim 老者_2Ｃ数 As Decimal = CDec(dr0("tb2_G0C456"))			'	2Ｃ数
					Dim 老者_1再数2 As Decimal = CDec(dr0("tb2_G0C457"))			'	1再数
					Dim 老者_2再数2 As Decimal = CDec(dr0("tb2_G0C458"))			'	2再数

					'	GETUC03
					Dim 老医_1新数 As Decimal = CDec(dr0("tb3_G0C462"))			' 1新数
					Dim 老医_2新数 As Decimal = CDec(dr0("tb3_G0C463"))			' 2新数
					Dim 老医_新計数 As Decimal = CDec(dr0("tb3_G0C464"))			' 新計数
					Dim 老医_1退数 As Decimal = CDec(dr0("tb3_G0C465"))			' 1退数
					Dim 老医_2退数 As Decimal = CDec(dr0("tb3_G0C466"))			' 2退数
					Dim 老医_退計数 As Decimal = CDec(dr0("tb3_G0C467"))			' 退計数
					Dim 老医_1還数 As Decimal = CDec(dr0("tb3_G0C468"))			' 1還数
					Dim 老医_2還数 As Decimal = CDec(dr0("tb3_G0C469"))			' 2還数
					Dim 老医_還計数 As Decimal = CDec(dr0("tb3_G0C470"))			' 還計数
					Dim 老医_1返数 As Decimal = CDec(dr0("tb3_G0C474"))			' 1返数
					Dim 老医_返計数 As Decimal = CDec(dr0("tb3_G0C476"))			' 返計数
					Dim 老医_1Ｃ数 As Decimal = CDec(dr0("tb3_G0C479"))			' 1Ｃ数
					Dim 老医_2Ｃ数 As Decimal = CDec(dr0("tb3_G0C480"))			' 2Ｃ数
					Dim 老医_1還数2 As Decimal = CDec(dr0("tb3_G0C481"))			' 1還数
					Dim 老医_2還数2 As Decimal = CDec(dr0("tb3_G0C482"))			' 2還数

					'	GETUC04
					Dim 家訪_1開数 As Decimal = CDec(dr0("tb4_G0C486"))			' 1開数
					Dim 家訪_2開数 As Decimal = CDec(dr0("tb4_G0C487"))			' 2開数
					Dim 家訪_開計数 As Decimal = CDec(dr0("tb4_G0C488"))			' 開計数
					Dim 家訪_1退数 As Decimal = CDec(dr0("tb4_G0C489"))			' 1退数
					Dim 家訪_2退数 As Decimal = CDec(dr0("tb4_G0C490"))			' 2退数
					Dim 家訪_退計数 As Decimal = CDec(dr0("tb4_G0C491"))			' 退計数
					Dim 家訪_1再数 As Decimal = CDec(dr0("tb4_G0C492"))			' 1再数
					Dim 家訪_2再数 As Decimal = CDec(dr0("tb4_G0C493"))			' 2再数
					Dim 家訪_再計数 As Decimal = CDec(dr0("tb4_G0C494"))			' 再計数
					Dim 家訪_1返数 As Decimal = CDec(dr0("tb4_G0C498"))			' 1返数
					Dim 家訪_返計数 As Decimal = CDec(dr0("tb4_G0C500"))			' 返計数
					Dim 家訪_1Ｃ数 As Decimal = CDec(dr0("tb4_G0C503"))			' 1Ｃ数
					Dim 家訪_2Ｃ数 As Decimal = CDec(dr0("tb4_G0C504"))			' 2Ｃ数
					Dim 家訪_1再数2 As Decimal = CDec(dr0("tb4_G0C505"))			' 1再数
					Dim 家訪_2再数2 As Decimal = CDec(dr0("tb4_G0C506"))			' 2再数

					'	計算
					Dim 新者_1計数 As Decimal = 新者_1室数 + 新者_1新数 + 新者_1継数
					Dim 新者_2計数 As Decimal = 新者_2室数 + 新者_2新数 + 新者_2継数
					Dim 新者_計計数 As Decimal = 新者_計室数 + 新者_計新数 + 新者_計継数

					' GETUC05 totals are new + 退 + 還 for the 1, 2 and 計 sets, mirroring the
					' GETUC03 pattern further down.
					Dim 新医_1計数 As Decimal = 新医_1新数 + 新医_1退数 + 新医_1還数
					Dim 新医_2計数 As Decimal = 新医_2新数 + 新医_2退数 + 新医_2還数
					Dim 新医_計計数 As Decimal = 新医_計新数 + 新医_退計数 + 新医_還計数

					' GETUC02 and GETUC04 share the 開 + 退 + 再 shape, while GETUC03 and GETUC05
					' share 新 + 退 + 還.
					Dim 老者_1計数 As Decimal = 老者_1開数 + 老者_1退数 + 老者_1再数
					Dim 老者_2計数 As Decimal = 老者_2開数 + 老者_2退数 + 老者_2再数
					Dim 老者_計計数 As Decimal = 老者_開計数 + 老者_退計数 + 老者_再計数

					Dim 老医_1計数 As Decimal = 老医_1新数 + 老医_1退数 + 老医_1還数
					Dim 老医_2計数 As Decimal = 老医_2新数 + 老医_2退数 + 老医_2還数
					Dim 老医_計計数 As Decimal = 老医_新計数 + 老医_退計数 + 老医_還計数

					Dim 家訪_1計数 As Decimal = 家訪_1開数 + 家訪_1退数 + 家訪_1再数
					Dim 家訪_2計数 As Decimal = 家訪_2開数 + 家訪_2退数 + 家訪_2再数
					Dim 家訪_計計数 As Decimal = 家訪_開計数 + 家訪_退計数 + 家訪_再計数

					' A NULL message becomes an empty string, so the Replace calls below always
					' have a String to work on. A non-NULL value is converted from Object to
					' String on assignment.
					Dim msg301 As String = If(IsDBNull(dr0("tb1_MSG301")), "", dr0("tb1_MSG301"))
					Dim msg302 As String = If(IsDBNull(dr0("tb1_MSG302")), "", dr0("tb1_MSG302"))
					Dim msg303 As String = If(IsDBNull(dr0("tb1_MSG303")), "", dr0("tb1_MSG303"))

					' Five UPDATEs run per joined row, in the order GETUC0, GETUC02, GETUC03,
					' GETUC04, GETUC05. Each is sent through db.ExecuteSql while dr0 is still open
					' on the SELECT.
					Sql2 = "UPDATE GETUC0 SET "
					Sql2 += " G0C084 =  " & 新者_1計数
					Sql2 += ",G0C085 =  " & 新者_2計数
					Sql2 += ",G0C086 =  " & 新者_計計数
					' In VB, + binds tighter than &, so the Decimals are added before the text is
					' joined: 新者_1計数 9 + 1回数 2 + 計再数 1 yields "G0C090 =  12", not digits
					' concatenated one after another.
					Sql2 += ",G0C090 =  " & 新者_1計数 + 新者_1回数 + 新者_計再数
					' The 2 and 計 columns take a different set of extra terms: 計1数 is added to the
					' 2 total, and 計回数, 計返数 and 計2数 are added to the 計 total.
					Sql2 += ",G0C091 =  " & 新者_2計数 + 新者_計1数
					Sql2 += ",G0C092 =  " & 新者_計計数 + 新者_計回数 + 新者_計返数 + 新者_計2数
					' G0C113 through G0C139 are reset to 0 on every processed row, whatever values
					' they held before.
					Sql2 += ",G0C113 =  " & 0
					Sql2 += ",G0C114 =  " & 0
					Sql2 += ",G0C115 =  " & 0
					Sql2 += ",G0C116 =  " & 0
					Sql2 += ",G0C117 =  " & 0
					Sql2 += ",G0C118 =  " & 0
					Sql2 += ",G0C119 =  " & 0
					Sql2 += ",G0C120 =  " & 0
					Sql2 += ",G0C121 =  " & 0
					Sql2 += ",G0C122 =  " & 0
					Sql2 += ",G0C123 =  " & 0
					Sql2 += ",G0C124 =  " & 0
					Sql2 += ",G0C125 =  " & 0
					Sql2 += ",G0C126 =  " & 0
					Sql2 += ",G0C127 =  " & 0
					Sql2 += ",G0C128 =  " & 0
					Sql2 += ",G0C129 =  " & 0
					Sql2 += ",G0C130 =  " & 0
					Sql2 += ",G0C131 =  " & 0
					Sql2 += ",G0C132 =  " & 0
					Sql2 += ",G0C133 =  " & 0
					Sql2 += ",G0C134 =  " & 0
					Sql2 += ",G0C135 =  " & 0
					Sql2 += ",G0C136 =  " & 0
					Sql2 += ",G0C137 =  " & 0
					Sql2 += ",G0C138 =  " & 0
					Sql2 += ",G0C139 =  " & 0
					' Quotes in each message are doubled, so a message such as O'X is stored as
					' written instead of breaking the statement.
					Sql2 += ",MSG301 =  '" & msg301.Replace("'", "''") & "'"
					Sql2 += ",MSG302 =  '" & msg302.Replace("'", "''") & "'"
					Sql2 += ",MSG303 =  '" & msg303.Replace("'", "''") & "'"
					' PKSEQ is concatenated unquoted straight from the reader, so this UPDATE
					' touches only the GETUC0 row found by the join.
					Sql2 += " where PKSEQ = " & dr0("tb1_PKSEQ") & ";"
					db.ExecuteSql(Sql2)

					Sql2 = "UPDATE GETUC02 SET "
					Sql2 += " G0C447 =  " & 老者_1計数
					Sql2 += ",G0C448 =  " & 老者_2計数
					Sql2 += ",G0C449 =  " & 老者_計計数
					' For GETUC02, G0C459 is 1計数 + 1返数 + 2Ｃ数, G0C460 is 2計数 + 1再数2, and G0C461 is
					' 計計数 + 返計数 + 1Ｃ数 + 2再数2. For example, 10 + 3 + 2 gives 15 for G0C459.
					Sql2 += ",G0C459 =  " & 老者_1計数 + 老者_1返数 + 老者_2Ｃ数
					Sql2 += ",G0C460 =  " & 老者_2計数 + 老者_1再数2
					Sql2 += ",G0C461 =  " & 老者_計計数 + 老者_返計数 + 老者_1Ｃ数 + 老者_2再数2
					Sql2 += " where PKSEQ = " & dr0("tb2_PKSEQ") & ";"
					db.ExecuteSql(Sql2)

					Sql2 = "UPDATE GETUC03 SET "
					Sql2 += " G0C471 =  " & 老医_1計数
					Sql2 += ",G0C472 =  " & 老医_2計数
					Sql2 += ",G0C473 =  " & 老医_計計数
					' GETUC03 uses the same three formulas as GETUC02, with its 還 columns in place
					' of 再.
					Sql2 += ",G0C483 =  " & 老医_1計数 + 老医_1返数 + 老医_2Ｃ数
					Sql2 += ",G0C484 =  " & 老医_2計数 + 老医_1還数2
					Sql2 += ",G0C485 =  " & 老医_計計数 + 老医_返計数 + 老医_1Ｃ数 + 老医_2還数2
					Sql2 += " where PKSEQ = " & dr0("tb3_PKSEQ") & ";"
					db.ExecuteSql(Sql2)

					Sql2 = "UPDATE GETUC04 SET "
					Sql2 += " G0C495 =  " & 家訪_1計数
					Sql2 += ",G0C496 =  " & 家訪_2計数
					Sql2 += ",G0C497 =  " & 家訪_計計数
					' GETUC04 repeats the GETUC02 formulas on its own 開, 退 and 再 columns.
					Sql2 += ",G0C507 =  " & 家訪_1計数 + 家訪_1返数 + 家訪_2Ｃ数
					Sql2 += ",G0C508 =  " & 家訪_2計数 + 家訪_1再数2
					Sql2 += ",G0C509 =  " & 家訪_計計数 + 家訪_返計数 + 家訪_1Ｃ数 + 家訪_2再数2
					Sql2 += " where PKSEQ = " & dr0("tb4_PKSEQ") & ";"
					db.ExecuteSql(Sql2)

					Sql2 = "UPDATE GETUC05 SET "
					Sql2 += " G0C612 =  " & 新医_1計数
					Sql2 += ",G0C613 =  " & 新医_2計数
					Sql2 += ",G0C614 =  " & 新医_計計数
					' GETUC05 repeats the GETUC03 formulas on its own 新, 退 and 還 columns.
					Sql2 += ",G0C624 =  " & 新医_1計数 + 新医_1返数 + 新医_2Ｃ数
					Sql2 += ",G0C625 =  " & 新医_2計数 + 新医_1還数2
					Sql2 += ",G0C626 =  " & 新医_計計数 + 新医_返計数 + 新医_1Ｃ数 + 新医_2還数2
					Sql2 += " where PKSEQ = " & dr0("tb5_PKSEQ") & ";"
					db.ExecuteSql(Sql2)

				End While
			End If
			' Reached only after every joined row has been written, including the case where the
			' query returned no rows.
			success = True
		Catch ex As Exception
			' The original exception is kept as InnerException, and the method name is prefixed to
			' the message so the caller can tell which recalculation failed.
			Throw New Exception("GC0更43 " + ex.Message, ex)
		Finally
			' Runs on both the success and the failure path, so the reader never stays open after
			' the method exits.
			If dr0 IsNot Nothing Then dr0.Dispose()
		End Try

		' The Catch always rethrows, so whenever this line is reached, success is True.
		Return success
	End Function

End Class
