' Builds the fixed-width records JISYFDW for one prefecture and KBN value over a range of years,
' optionally narrowed to a single insurer. An outer query selects the DIV 10 rows of JISY08KF731
' whose insurer passes the 保険者マスタ and 報告マスタ filters. For each such row, a second query joins six
' rows of the same table with DIV 11 through 16 that share its year, prefecture, insurer and KBN,
' and stages their values in the array AL. The DIV 10 row and the six sections are then written as
' text fields into a new column of JISYFDW, at the index reached by incrementing OUTCNT. Because
' OUTCNT and JISYFDW persist beyond the call, each call appends to the records already held.
Imports System.Web
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Partial Public Class FPDCLASSjH30

	'**************************************************
	'処理名：事業年報・個別票データ印刷
	'関数名：DJOY070321F03
	'処理説明：事業年報・個別票データのデータをセットする
	'引数　：g開始年度　開始年度
	'引数　：g終了年度　終了年度
	'引数　：gKBN 
	'引数　：gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ　都道府県コード 　追加4/12
	'引数　：gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ　保険者コード 　追加4/12
	'復帰値：True,False
	'**************************************************
	Public Function DJOY070321F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
		' SQLcmd holds the outer query, which is built once. SQLcmd1 is rebuilt from scratch for
		' every outer row.
		Dim SQLcmd As String = ""
		Dim SQLcmd1 As String = ""

		' dr1 walks the outer result, while dr2 is replaced on each outer row. Both readers are
		' released in the Finally block.
		Dim dr1 As System.Data.Odbc.OdbcDataReader = Nothing
		Dim dr2 As System.Data.Odbc.OdbcDataReader = Nothing


		SQLcmd = ""
		' The outer select reads the DIV 10 row's own J0001 and J0011 to J0019 values, which
		' become fields 47 and 77 to 85 of each output record.
		SQLcmd = SQLcmd & "Select "
		SQLcmd = SQLcmd & " tb1.NENDO As tb1_NENDO"
		SQLcmd = SQLcmd & ", tb1.TCD As tb1_TCD"
		SQLcmd = SQLcmd & ", tb1.HCD As tb1_HCD"
		SQLcmd = SQLcmd & ", tb1.J0001 As tb1_J0001"
		SQLcmd = SQLcmd & ", tb1.J0011 As tb1_J0011"
		SQLcmd = SQLcmd & ", tb1.J0012 As tb1_J0012"
		SQLcmd = SQLcmd & ", tb1.J0013 As tb1_J0013"
		SQLcmd = SQLcmd & ", tb1.J0014 As tb1_J0014"
		SQLcmd = SQLcmd & ", tb1.J0015 As tb1_J0015"
		SQLcmd = SQLcmd & ", tb1.J0016 As tb1_J0016"
		SQLcmd = SQLcmd & ", tb1.J0017 As tb1_J0017"
		SQLcmd = SQLcmd & ", tb1.J0018 As tb1_J0018"
		SQLcmd = SQLcmd & ", tb1.J0019 As tb1_J0019"
		SQLcmd = SQLcmd & ", tb1.NENDO  As tb1_NENDO "
		SQLcmd = SQLcmd & ", tb1.TCD  As tb1_TCD "
		SQLcmd = SQLcmd & ", tb1.HCD  As tb1_HCD "
		' KBN is selected so the inner query can match every section row on the same KBN as the
		' outer row.
		SQLcmd = SQLcmd & ", tb1.KBN  As tb1_KBN "
		SQLcmd = SQLcmd & " from JISY08KF731 As tb1 "
		' An empty insurer code selects every qualifying insurer in the prefecture. Any other
		' value adds an equality test on HCD. Apart from that test, both branches build the same
		' filter.
		If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
			' Single quotes are doubled so the two bounds stay inside their string literals.
			' BETWEEN includes both bounds.
			SQLcmd = SQLcmd & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
			' Val keeps only the leading number, so "13" gives 13, "07" gives 7 and an empty
			' string gives 0. The number goes into the text unquoted.
			SQLcmd = SQLcmd & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString())
			' Only DIV 10 rows drive the output, and the insurer must exist in 保険者マスタ under the
			' same prefecture.
			SQLcmd = SQLcmd & "  and   tb1.DIV=10 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
			' The 報告マスタ value for the same prefecture and insurer must equal 1. When no such row
			' exists, the subquery yields NULL, the comparison is not true, and the row is
			' dropped.
			SQLcmd = SQLcmd & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
			SQLcmd = SQLcmd & " and   HCD=tb1.HCD)=1 "
			' Insurer codes 901 through 914 are left out, compared as text.
			SQLcmd = SQLcmd & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
			' KBN must match exactly, with its quotes doubled as for the years.
			SQLcmd = SQLcmd & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
		Else
			SQLcmd = SQLcmd & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
			SQLcmd = SQLcmd & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString())
			' Val turns the insurer code into a number before it is written, so leading zeros are
			' dropped: "012" is written as 12.
			SQLcmd = SQLcmd & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString())
			SQLcmd = SQLcmd & "  and   tb1.DIV=10 and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
			SQLcmd = SQLcmd & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  "
			SQLcmd = SQLcmd & " and   HCD=tb1.HCD)=1 "
			SQLcmd = SQLcmd & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
			SQLcmd = SQLcmd & "   and   tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
		End If

		' The result stays False until the very end. Failures inside the Try come back as
		' exceptions, so a normal return always yields True.
		DJOY070321F03 = False

		Try
			' When the outer query returns no rows, HasRows skips the loop and JISYFDW and OUTCNT
			' are left unchanged.
			dr1 = dbj.ExecuteSql2(SQLcmd)
			If dr1.HasRows Then
				While dr1.Read() = True

					'共通部
					Dim wNENDO As Date
					' The year value passes through Date so the inner query can write it back in
					' one fixed format.
					wNENDO = dr1("tb1_NENDO")

					' The inner query fetches the J0001 and J0011 to J0019 columns of six rows at
					' once, one row per section. The columns are aliased t1_ to t6_ so each can be
					' read by name.
					SQLcmd1 = ""
					SQLcmd1 = SQLcmd1 & "SELECT "
					SQLcmd1 = SQLcmd1 & "t1.J0001 As t1_J0001"
					SQLcmd1 = SQLcmd1 & ",t1.J0011 As t1_J0011"
					SQLcmd1 = SQLcmd1 & ",t1.J0012 As t1_J0012"
					SQLcmd1 = SQLcmd1 & ",t1.J0013 As t1_J0013"
					SQLcmd1 = SQLcmd1 & ",t1.J0014 As t1_J0014"
					SQLcmd1 = SQLcmd1 & ",t1.J0015 As t1_J0015"
					SQLcmd1 = SQLcmd1 & ",t1.J0016 As t1_J0016"
					SQLcmd1 = SQLcmd1 & ",t1.J0017 As t1_J0017"
					SQLcmd1 = SQLcmd1 & ",t1.J0018 As t1_J0018"
					SQLcmd1 = SQLcmd1 & ",t1.J0019 As t1_J0019"

					SQLcmd1 = SQLcmd1 & ",t2.J0001 As t2_J0001"
					SQLcmd1 = SQLcmd1 & ",t2.J0011 As t2_J0011"
					SQLcmd1 = SQLcmd1 & ",t2.J0012 As t2_J0012"
					SQLcmd1 = SQLcmd1 & ",t2.J0013 As t2_J0013"
					SQLcmd1 = SQLcmd1 & ",t2.J0014 As t2_J0014"
					SQLcmd1 = SQLcmd1 & ",t2.J0015 As t2_J0015"
					SQLcmd1 = SQLcmd1 & ",t2.J0016 As t2_J0016"
					SQLcmd1 = SQLcmd1 & ",t2.J0017 As t2_J0017"
					SQLcmd1 = SQLcmd1 & ",t2.J0018 As t2_J0018"
					SQLcmd1 = SQLcmd1 & ",t2.J0019 As t2_J0019"

					SQLcmd1 = SQLcmd1 & ",t3.J0001 As t3_J0001"
					SQLcmd1 = SQLcmd1 & ",t3.J0011 As t3_J0011"
					SQLcmd1 = SQLcmd1 & ",t3.J0012 As t3_J0012"
					SQLcmd1 = SQLcmd1 & ",t3.J0013 As t3_J0013"
					SQLcmd1 = SQLcmd1 & ",t3.J0014 As t3_J0014"
					SQLcmd1 = SQLcmd1 & ",t3.J0015 As t3_J0015"
					SQLcmd1 = SQLcmd1 & ",t3.J0016 As t3_J0016"
					SQLcmd1 = SQLcmd1 & ",t3.J0017 As t3_J0017"
					SQLcmd1 = SQLcmd1 & ",t3.J0018 As t3_J0018"
					SQLcmd1 = SQLcmd1 & ",t3.J0019 As t3_J0019"

					SQLcmd1 = SQLcmd1 & ",t4.J0001 As t4_J0001"
					SQLcmd1 = SQLcmd1 & ",t4.J0011 As t4_J0011"
					SQLcmd1 = SQLcmd1 & ",t4.J0012 As t4_J0012"
					SQLcmd1 = SQLcmd1 & ",t4.J0013 As t4_J0013"
					SQLcmd1 = SQLcmd1 & ",t4.J0014 As t4_J0014"
					SQLcmd1 = SQLcmd1 & ",t4.J0015 As t4_J0015"
					SQLcmd1 = SQLcmd1 & ",t4.J0016 As t4_J0016"
					SQLcmd1 = SQLcmd1 & ",t4.J0017 As t4_J0017"
					SQLcmd1 = SQLcmd1 & ",t4.J0018 As t4_J0018"
					SQLcmd1 = SQLcmd1 & ",t4.J0019 As t4_J0019"


					SQLcmd1 = SQLcmd1 & ",t5.J0001 As t5_J0001"
					SQLcmd1 = SQLcmd1 & ",t5.J0011 As t5_J0011"
					SQLcmd1 = SQLcmd1 & ",t5.J0012 As t5_J0012"
					SQLcmd1 = SQLcmd1 & ",t5.J0013 As t5_J0013"
					SQLcmd1 = SQLcmd1 & ",t5.J0014 As t5_J0014"
					SQLcmd1 = SQLcmd1 & ",t5.J0015 As t5_J0015"
					SQLcmd1 = SQLcmd1 & ",t5.J0016 As t5_J0016"
					SQLcmd1 = SQLcmd1 & ",t5.J0017 As t5_J0017"
					SQLcmd1 = SQLcmd1 & ",t5.J0018 As t5_J0018"
					SQLcmd1 = SQLcmd1 & ",t5.J0019 As t5_J0019"


					SQLcmd1 = SQLcmd1 & ",t6.J0001 As t6_J0001"
					SQLcmd1 = SQLcmd1 & ",t6.J0011 As t6_J0011"
					SQLcmd1 = SQLcmd1 & ",t6.J0012 As t6_J0012"
					SQLcmd1 = SQLcmd1 & ",t6.J0013 As t6_J0013"
					SQLcmd1 = SQLcmd1 & ",t6.J0014 As t6_J0014"
					SQLcmd1 = SQLcmd1 & ",t6.J0015 As t6_J0015"
					SQLcmd1 = SQLcmd1 & ",t6.J0016 As t6_J0016"
					SQLcmd1 = SQLcmd1 & ",t6.J0017 As t6_J0017"
					SQLcmd1 = SQLcmd1 & ",t6.J0018 As t6_J0018"
					SQLcmd1 = SQLcmd1 & ",t6.J0019 As t6_J0019"

					' These are inner joins, so if any one of the six sections is missing no row
					' comes back. Every AL slot then keeps its start value.
					SQLcmd1 = SQLcmd1 & " FROM JISY08KF731 As t1,JISY08KF731 As t2,JISY08KF731 As t3,JISY08KF731 As t4,JISY08KF731 As t5,JISY08KF731 As t6"
					' Every section row must share NENDO, TCD, HCD and KBN with t1, so all six
					' rows describe the same year, prefecture, insurer and KBN.
					SQLcmd1 = SQLcmd1 & " WHERE t1.NENDO = t2.NENDO"
					SQLcmd1 = SQLcmd1 & " AND t1.TCD   = t2.TCD"
					SQLcmd1 = SQLcmd1 & " AND t1.HCD   = t2.HCD"
					SQLcmd1 = SQLcmd1 & " AND t1.KBN = t2.KBN"

					SQLcmd1 = SQLcmd1 & " AND t1.NENDO = t3.NENDO"
					SQLcmd1 = SQLcmd1 & " AND t1.TCD   = t3.TCD"
					SQLcmd1 = SQLcmd1 & " AND t1.HCD   = t3.HCD"
					SQLcmd1 = SQLcmd1 & " AND t1.KBN = t3.KBN"

					SQLcmd1 = SQLcmd1 & " AND t1.NENDO = t4.NENDO"
					SQLcmd1 = SQLcmd1 & " AND t1.TCD   = t4.TCD"
					SQLcmd1 = SQLcmd1 & " AND t1.HCD   = t4.HCD"
					SQLcmd1 = SQLcmd1 & " AND t1.KBN = t4.KBN"


					SQLcmd1 = SQLcmd1 & " AND t1.NENDO = t5.NENDO"
					SQLcmd1 = SQLcmd1 & " AND t1.TCD   = t5.TCD"
					SQLcmd1 = SQLcmd1 & " AND t1.HCD   = t5.HCD"
					SQLcmd1 = SQLcmd1 & " AND t1.KBN = t5.KBN"


					SQLcmd1 = SQLcmd1 & " AND t1.NENDO = t6.NENDO"
					SQLcmd1 = SQLcmd1 & " AND t1.TCD   = t6.TCD"
					SQLcmd1 = SQLcmd1 & " AND t1.HCD   = t6.HCD"
					SQLcmd1 = SQLcmd1 & " AND t1.KBN = t6.KBN"

					SQLcmd1 = SQLcmd1 & " AND "
					' t1 is pinned to the current outer row. A NENDO of 2022-04-01 is written as
					' '2022/04/01', the slash being the current culture's date separator.
					SQLcmd1 = SQLcmd1 & " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "'"
					' TCD and HCD are copied unquoted from the outer row. KBN is copied inside
					' quotes.
					SQLcmd1 = SQLcmd1 & " AND t1.TCD=" & dr1("tb1_TCD")
					SQLcmd1 = SQLcmd1 & " AND t1.HCD=" & dr1("tb1_HCD")
					SQLcmd1 = SQLcmd1 & " AND t1.KBN   = '" & dr1("tb1_KBN") & "'"

					' Each sum fixes an alias to one section: 01+10 is 11 for t1 and 06+10 is 16
					' for t6. As a result, the outer DIV 10 row never takes part in this join.
					SQLcmd1 = SQLcmd1 & " AND t1.DIV=01+10 AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"

					' The reader from the previous outer row is released before the next one is
					' opened.
					If dr2 IsNot Nothing Then dr2.Dispose()
					' This query runs while dr1 is still open on the outer result.
					dr2 = dbj.ExecuteSql2(SQLcmd1)

					' AL has 61 slots, 0 to 60. Section n uses slots (n-1)*10 to (n-1)*10+9: slot
					' +0 holds J0001 and slots +1 to +9 hold J0011 to J0019, so t3_J0014 lands in
					' AL(24). Slot 60 is never filled.
					Dim AL(60) As String
					' The list skips every slot ending in 0 or 7. The J0001 and J0017 slots of
					' each section therefore start as Nothing, while every other used slot starts
					' as "0".
					For Each k0 As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
						AL(k0) = "0"
					Next
					' Only the first joined row is read; any further matching rows are ignored.
					If dr2.HasRows AndAlso dr2.Read() Then
						' A NULL column leaves its slot at its start value instead of failing here.
						If IsDBNull(dr2("t1_J0001")) = False Then
							' Section 1 (t1, DIV 11) fills AL(0) to AL(9).
							AL(0) = dr2("t1_J0001")
						End If
						If IsDBNull(dr2("t1_J0011")) = False Then
							AL(1) = dr2("t1_J0011")
						End If
						If IsDBNull(dr2("t1_J0012")) = False Then
							AL(2) = dr2("t1_J0012")
						End If
						If IsDBNull(dr2("t1_J0013")) = False Then
							AL(3) = dr2("t1_J0013")
						End If
						If IsDBNull(dr2("t1_J0014")) = False Then
							AL(4) = dr2("t1_J0014")
						End If
						If IsDBNull(dr2("t1_J0015")) = False Then
							AL(5) = dr2("t1_J0015")
						End If
						If IsDBNull(dr2("t1_J0016")) = False Then
							AL(6) = dr2("t1_J0016")
						End If
						If IsDBNull(dr2("t1_J0017")) = False Then
							AL(7) = dr2("t1_J0017")
						End If
						If IsDBNull(dr2("t1_J0018")) = False Then
							AL(8) = dr2("t1_J0018")
						End If
						If IsDBNull(dr2("t1_J0019")) = False Then
							AL(9) = dr2("t1_J0019")
						End If

						' Section 2 (t2, DIV 12) fills AL(10) to AL(19). Sections 3 to 5 follow in
						' blocks of ten.
						If IsDBNull(dr2("t2_J0001")) = False Then
							AL(10) = dr2("t2_J0001")
						End If
						If IsDBNull(dr2("t2_J0011")) = False Then
							AL(11) = dr2("t2_J0011")
						End If
						If IsDBNull(dr2("t2_J0012")) = False Then
							AL(12) = dr2("t2_J0012")
						End If
						If IsDBNull(dr2("t2_J0013")) = False Then
							AL(13) = dr2("t2_J0013")
						End If
						If IsDBNull(dr2("t2_J0014")) = False Then
							AL(14) = dr2("t2_J0014")
						End If
						If IsDBNull(dr2("t2_J0015")) = False Then
							AL(15) = dr2("t2_J0015")
						End If
						If IsDBNull(dr2("t2_J0016")) = False Then
							AL(16) = dr2("t2_J0016")
						End If
						If IsDBNull(dr2("t2_J0017")) = False Then
							AL(17) = dr2("t2_J0017")
						End If
						If IsDBNull(dr2("t2_J0018")) = False Then
							AL(18) = dr2("t2_J0018")
						End If
						If IsDBNull(dr2("t2_J0019")) = False Then
							AL(19) = dr2("t2_J0019")
						End If

						If IsDBNull(dr2("t3_J0001")) = False Then
							AL(20) = dr2("t3_J0001")
						End If
						If IsDBNull(dr2("t3_J0011")) = False Then
							AL(21) = dr2("t3_J0011")
						End If
						If IsDBNull(dr2("t3_J0012")) = False Then
							AL(22) = dr2("t3_J0012")
						End If
						If IsDBNull(dr2("t3_J0013")) = False Then
							AL(23) = dr2("t3_J0013")
						End If
						If IsDBNull(dr2("t3_J0014")) = False Then
							AL(24) = dr2("t3_J0014")
						End If
						If IsDBNull(dr2("t3_J0015")) = False Then
							AL(25) = dr2("t3_J0015")
						End If
						If IsDBNull(dr2("t3_J0016")) = False Then
							AL(26) = dr2("t3_J0016")
						End If
						If IsDBNull(dr2("t3_J0017")) = False Then
							AL(27) = dr2("t3_J0017")
						End If
						If IsDBNull(dr2("t3_J0018")) = False Then
							AL(28) = dr2("t3_J0018")
						End If
						If IsDBNull(dr2("t3_J0019")) = False Then
							AL(29) = dr2("t3_J0019")
						End If


						If IsDBNull(dr2("t4_J0001")) = False Then
							AL(30) = dr2("t4_J0001")
						End If
						If IsDBNull(dr2("t4_J0011")) = False Then
							AL(31) = dr2("t4_J0011")
						End If
						If IsDBNull(dr2("t4_J0012")) = False Then
							AL(32) = dr2("t4_J0012")
						End If
						If IsDBNull(dr2("t4_J0013")) = False Then
							AL(33) = dr2("t4_J0013")
						End If
						If IsDBNull(dr2("t4_J0014")) = False Then
							AL(34) = dr2("t4_J0014")
						End If
						If IsDBNull(dr2("t4_J0015")) = False Then
							AL(35) = dr2("t4_J0015")
						End If
						If IsDBNull(dr2("t4_J0016")) = False Then
							AL(36) = dr2("t4_J0016")
						End If
						If IsDBNull(dr2("t4_J0017")) = False Then
							AL(37) = dr2("t4_J0017")
						End If
						If IsDBNull(dr2("t4_J0018")) = False Then
							AL(38) = dr2("t4_J0018")
						End If
						If IsDBNull(dr2("t4_J0019")) = False Then
							AL(39) = dr2("t4_J0019")
						End If

						If IsDBNull(dr2("t5_J0001")) = False Then
							AL(40) = dr2("t5_J0001")
						End If
						If IsDBNull(dr2("t5_J0011")) = False Then
							AL(41) = dr2("t5_J0011")
						End If
						If IsDBNull(dr2("t5_J0012")) = False Then
							AL(42) = dr2("t5_J0012")
						End If
						If IsDBNull(dr2("t5_J0013")) = False Then
							AL(43) = dr2("t5_J0013")
						End If
						If IsDBNull(dr2("t5_J0014")) = False Then
							AL(44) = dr2("t5_J0014")
						End If
						If IsDBNull(dr2("t5_J0015")) = False Then
							AL(45) = dr2("t5_J0015")
						End If
						If IsDBNull(dr2("t5_J0016")) = False Then
							AL(46) = dr2("t5_J0016")
						End If
						If IsDBNull(dr2("t5_J0017")) = False Then
							AL(47) = dr2("t5_J0017")
						End If
						If IsDBNull(dr2("t5_J0018")) = False Then
							AL(48) = dr2("t5_J0018")
						End If
						If IsDBNull(dr2("t5_J0019")) = False Then
							AL(49) = dr2("t5_J0019")
						End If

						' Section 6 (t6, DIV 16) fills the last block, AL(50) to AL(59).
						If IsDBNull(dr2("t6_J0001")) = False Then
							AL(50) = dr2("t6_J0001")
						End If
						If IsDBNull(dr2("t6_J0011")) = False Then
							AL(51) = dr2("t6_J0011")
						End If
						If IsDBNull(dr2("t6_J0012")) = False Then
							AL(52) = dr2("t6_J0012")
						End If
						If IsDBNull(dr2("t6_J0013")) = False Then
							AL(53) = dr2("t6_J0013")
						End If
						If IsDBNull(dr2("t6_J0014")) = False Then
							AL(54) = dr2("t6_J0014")
						End If
						If IsDBNull(dr2("t6_J0015")) = False Then
							AL(55) = dr2("t6_J0015")
						End If
						If IsDBNull(dr2("t6_J0016")) = False Then
							AL(56) = dr2("t6_J0016")
						End If
						If IsDBNull(dr2("t6_J0017")) = False Then
							AL(57) = dr2("t6_J0017")
						End If
						If IsDBNull(dr2("t6_J0018")) = False Then
							AL(58) = dr2("t6_J0018")
						End If
						If IsDBNull(dr2("t6_J0019")) = False Then
							AL(59) = dr2("t6_J0019")
						End If

					End If

					' Each name wJ00ck combines a column digit c (0 for J0001, 1 to 9 for J0011 to
					' J0019) with a section number k. For example, wJ00143 is AL(24), the J0014
					' value of section 3.
					Dim wJ00011 As String = AL(0)
					Dim wJ00012 As String = AL(10)
					Dim wJ00013 As String = AL(20)
					Dim wJ00014 As String = AL(30)
					Dim wJ00015 As String = AL(40)
					Dim wJ00016 As String = AL(50)

					Dim wJ00111 As String = AL(1)
					Dim wJ00112 As String = AL(11)
					Dim wJ00113 As String = AL(21)
					Dim wJ00114 As String = AL(31)
					Dim wJ00115 As String = AL(41)
					Dim wJ00116 As String = AL(51)

					Dim wJ00121 As String = AL(2)
					Dim wJ00122 As String = AL(12)
					Dim wJ00123 As String = AL(22)
					Dim wJ00124 As String = AL(32)
					Dim wJ00125 As String = AL(42)
					Dim wJ00126 As String = AL(52)

					Dim wJ00131 As String = AL(3)
					Dim wJ00132 As String = AL(13)
					Dim wJ00133 As String = AL(23)
					Dim wJ00134 As String = AL(33)
					Dim wJ00135 As String = AL(43)
					Dim wJ00136 As String = AL(53)

					Dim wJ00141 As String = AL(4)
					Dim wJ00142 As String = AL(14)
					Dim wJ00143 As String = AL(24)
					Dim wJ00144 As String = AL(34)
					Dim wJ00145 As String = AL(44)
					Dim wJ00146 As String = AL(54)

					Dim wJ00151 As String = AL(5)
					Dim wJ00152 As String = AL(15)
					Dim wJ00153 As String = AL(25)
					Dim wJ00154 As String = AL(35)
					Dim wJ00155 As String = AL(45)
					Dim wJ00156 As String = AL(55)

					Dim wJ00161 As String = AL(6)
					Dim wJ00162 As String = AL(16)
					Dim wJ00163 As String = AL(26)
					Dim wJ00164 As String = AL(36)
					Dim wJ00165 As String = AL(46)
					Dim wJ00166 As String = AL(56)


					' Like the J0001 group, the J0017 group starts from Nothing rather than "0"
					' when its section value was not read.
					Dim wJ00171 As String = AL(7)
					Dim wJ00172 As String = AL(17)
					Dim wJ00173 As String = AL(27)
					Dim wJ00174 As String = AL(37)

					Dim wJ00175 As String = AL(47)
					Dim wJ00176 As String = AL(57)

					Dim wJ00181 As String = AL(8)
					Dim wJ00182 As String = AL(18)
					Dim wJ00183 As String = AL(28)
					Dim wJ00184 As String = AL(38)

					Dim wJ00185 As String = AL(48)
					Dim wJ00186 As String = AL(58)


					Dim wJ00191 As String = AL(9)
					Dim wJ00192 As String = AL(19)
					Dim wJ00193 As String = AL(29)
					Dim wJ00194 As String = AL(39)
					Dim wJ00195 As String = AL(49)
					Dim wJ00196 As String = AL(59)

					' OUTCNT is incremented first, so the new record's column index is the updated
					' count.
					OUTCNT = OUTCNT + 1
					' Preserve can only grow the last dimension, so records are stored as columns:
					' 201 field slots by OUTCNT+1 records. Every earlier record is kept.
					ReDim Preserve JISYFDW(200, OUTCNT)


					' Field 0 is the two-digit year of NENDO; for example, 2022-04-01 gives "22".
					JISYFDW(0, OUTCNT) = Date.Parse(dr1("tb1_NENDO")).ToString("yy")
					' The prefecture is padded to two digits: 7 gives "07" and 13 stays "13".
					JISYFDW(1, OUTCNT) = Val(dr1("tb1_TCD")).ToString("00")		'都道府県番号
					' The insurer is padded to three digits: 12 gives "012".
					JISYFDW(2, OUTCNT) = Val(dr1("tb1_HCD")).ToString("000")	'保険者番号
					JISYFDW(3, OUTCNT) = "03"														'様式選択
					' Each record is stamped with today's date as yyMMdd, so the same data
					' produces different output on different days.
					JISYFDW(4, OUTCNT) = Date.Today().ToString("yyMMdd")
					' The DIV is looked up by HCD and TCD.
					JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr1("tb1_HCD") & " and TCD=" & dr1("tb1_TCD"))).ToString("0")
					' Field 6 is fixed filler of 84 spaces.
					JISYFDW(6, OUTCNT) = New String(" ", 84)										'空白

					'実数
					JISYFDW(47, OUTCNT) = If(LenB(dr1("tb1_J0001")) < 10, dr1("tb1_J0001") & New String(" ", 10 - LenB(dr1("tb1_J0001"))), dr1("tb1_J0001"))
					' Each numeric field is a sign character ("0" for zero or above, "-" below
					' zero) followed by the absolute value in 12 digits. For example, 1234 gives
					' "0000000001234" and -56 gives "-000000000056". The format has no decimal
					' places, so any fraction is rounded off. Fields 77 to 85 take J0011 to J0019
					' of the DIV 10 row.
					JISYFDW(77, OUTCNT) = If(dr1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0011"))).ToString("000000000000"))
					JISYFDW(78, OUTCNT) = If(dr1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0012"))).ToString("000000000000"))
					JISYFDW(79, OUTCNT) = If(dr1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0013"))).ToString("000000000000"))
					JISYFDW(80, OUTCNT) = If(dr1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0014"))).ToString("000000000000"))
					JISYFDW(81, OUTCNT) = If(dr1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0015"))).ToString("000000000000"))
					JISYFDW(82, OUTCNT) = If(dr1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0016"))).ToString("000000000000"))
					' J0017 is multiplied by 100000 before formatting, so 1.23456 becomes 123456
					' and is written "0000000123456". Digits past the fifth decimal place are
					' rounded off.
					JISYFDW(83, OUTCNT) = If(dr1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0017") * 100000)).ToString("000000000000"))
					JISYFDW(84, OUTCNT) = If(dr1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0018"))).ToString("000000000000"))
					JISYFDW(85, OUTCNT) = If(dr1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr1("tb1_J0019"))).ToString("000000000000"))

					' Fields 48 to 53 take the J0001 value of sections 1 to 6. Each is padded on
					' the right with spaces until LenB reports 10; a longer value is kept as it
					' is. Fields 86 to 139 take nine values per section, in the same order as
					' fields 77 to 85, with each section starting nine fields after the previous
					' one.
					JISYFDW(48, OUTCNT) = If(LenB(wJ00011) < 10, wJ00011 & New String(" ", 10 - LenB(wJ00011)), wJ00011)
					' A detail value that was NULL, or whose section row was missing, is still "0"
					' here and is written as zero.
					JISYFDW(86, OUTCNT) = If(wJ00111 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00111)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00111)).ToString("000000000000"))
					JISYFDW(87, OUTCNT) = If(wJ00121 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00121)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00121)).ToString("000000000000"))
					JISYFDW(88, OUTCNT) = If(wJ00131 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00131)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00131)).ToString("000000000000"))
					JISYFDW(89, OUTCNT) = If(wJ00141 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00141)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00141)).ToString("000000000000"))
					JISYFDW(90, OUTCNT) = If(wJ00151 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00151)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00151)).ToString("000000000000"))
					JISYFDW(91, OUTCNT) = If(wJ00161 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00161)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00161)).ToString("000000000000"))

					' Section 1's J0017 gets the same scaling by 100000 as field 83.
					JISYFDW(92, OUTCNT) = If(wJ00171 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00171 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00171 * 100000)).ToString("000000000000"))
					JISYFDW(93, OUTCNT) = If(wJ00181 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00181)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00181)).ToString("000000000000"))
					JISYFDW(94, OUTCNT) = If(wJ00191 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00191)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00191)).ToString("000000000000"))


					' Section 2 writes J0001 to field 49 and J0011 to J0019 to fields 95 to 103.
					JISYFDW(49, OUTCNT) = If(LenB(wJ00012) < 10, wJ00012 & New String(" ", 10 - LenB(wJ00012)), wJ00012)
					JISYFDW(95, OUTCNT) = If(wJ00112 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00112)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00112)).ToString("000000000000"))
					JISYFDW(96, OUTCNT) = If(wJ00122 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00122)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00122)).ToString("000000000000"))
					JISYFDW(97, OUTCNT) = If(wJ00132 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00132)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00132)).ToString("000000000000"))
					JISYFDW(98, OUTCNT) = If(wJ00142 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00142)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00142)).ToString("000000000000"))
					JISYFDW(99, OUTCNT) = If(wJ00152 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00152)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00152)).ToString("000000000000"))
					JISYFDW(100, OUTCNT) = If(wJ00162 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00162)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00162)).ToString("000000000000"))

					JISYFDW(101, OUTCNT) = If(wJ00172 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00172 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00172 * 100000)).ToString("000000000000"))
					JISYFDW(102, OUTCNT) = If(wJ00182 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00182)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00182)).ToString("000000000000"))
					JISYFDW(103, OUTCNT) = If(wJ00192 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00192)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00192)).ToString("000000000000"))


					' Section 3 writes J0001 to field 50 and J0011 to J0019 to fields 104 to 112.
					JISYFDW(50, OUTCNT) = If(LenB(wJ00013) < 10, wJ00013 & New String(" ", 10 - LenB(wJ00013)), wJ00013)
					JISYFDW(104, OUTCNT) = If(wJ00113 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00113)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00113)).ToString("000000000000"))
					JISYFDW(105, OUTCNT) = If(wJ00123 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00123)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00123)).ToString("000000000000"))
					JISYFDW(106, OUTCNT) = If(wJ00133 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00133)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00133)).ToString("000000000000"))
					JISYFDW(107, OUTCNT) = If(wJ00143 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00143)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00143)).ToString("000000000000"))
					JISYFDW(108, OUTCNT) = If(wJ00153 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00153)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00153)).ToString("000000000000"))
					JISYFDW(109, OUTCNT) = If(wJ00163 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00163)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00163)).ToString("000000000000"))

					JISYFDW(110, OUTCNT) = If(wJ00173 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00173 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00173 * 100000)).ToString("000000000000"))
					JISYFDW(111, OUTCNT) = If(wJ00183 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00183)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00183)).ToString("000000000000"))
					JISYFDW(112, OUTCNT) = If(wJ00193 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00193)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00193)).ToString("000000000000"))

					' Section 4 writes J0001 to field 51 and J0011 to J0019 to fields 113 to 121.
					JISYFDW(51, OUTCNT) = If(LenB(wJ00014) < 10, wJ00014 & New String(" ", 10 - LenB(wJ00014)), wJ00014)
					JISYFDW(113, OUTCNT) = If(wJ00114 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00114)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00114)).ToString("000000000000"))
					JISYFDW(114, OUTCNT) = If(wJ00124 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00124)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00124)).ToString("000000000000"))
					JISYFDW(115, OUTCNT) = If(wJ00134 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00134)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00134)).ToString("000000000000"))
					JISYFDW(116, OUTCNT) = If(wJ00144 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00144)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00144)).ToString("000000000000"))
					JISYFDW(117, OUTCNT) = If(wJ00154 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00154)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00154)).ToString("000000000000"))
					JISYFDW(118, OUTCNT) = If(wJ00164 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00164)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00164)).ToString("000000000000"))

					JISYFDW(119, OUTCNT) = If(wJ00174 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00174 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00174 * 100000)).ToString("000000000000"))
					JISYFDW(120, OUTCNT) = If(wJ00184 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00184)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00184)).ToString("000000000000"))
					JISYFDW(121, OUTCNT) = If(wJ00194 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00194)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00194)).ToString("000000000000"))

					' Section 5 writes J0001 to field 52 and J0011 to J0019 to fields 122 to 130.
					JISYFDW(52, OUTCNT) = If(LenB(wJ00015) < 10, wJ00015 & New String(" ", 10 - LenB(wJ00015)), wJ00015)
					JISYFDW(122, OUTCNT) = If(wJ00115 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00115)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00115)).ToString("000000000000"))
					JISYFDW(123, OUTCNT) = If(wJ00125 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00125)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00125)).ToString("000000000000"))
					JISYFDW(124, OUTCNT) = If(wJ00135 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00135)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00135)).ToString("000000000000"))
					JISYFDW(125, OUTCNT) = If(wJ00145 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00145)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00145)).ToString("000000000000"))
					JISYFDW(126, OUTCNT) = If(wJ00155 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00155)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00155)).ToString("000000000000"))
					JISYFDW(127, OUTCNT) = If(wJ00165 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00165)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00165)).ToString("000000000000"))

					JISYFDW(128, OUTCNT) = If(wJ00175 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00175 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00175 * 100000)).ToString("000000000000"))
					JISYFDW(129, OUTCNT) = If(wJ00185 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00185)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00185)).ToString("000000000000"))
					JISYFDW(130, OUTCNT) = If(wJ00195 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00195)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00195)).ToString("000000000000"))

					' Section 6 writes J0001 to field 53 and J0011 to J0019 to fields 131 to 139,
					' the last field written. Fields 7 to 46, 54 to 76 and 140 to 200 are not set
					' by this function.
					JISYFDW(53, OUTCNT) = If(LenB(wJ00016) < 10, wJ00016 & New String(" ", 10 - LenB(wJ00016)), wJ00016)
					JISYFDW(131, OUTCNT) = If(wJ00116 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00116)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00116)).ToString("000000000000"))
					JISYFDW(132, OUTCNT) = If(wJ00126 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00126)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00126)).ToString("000000000000"))
					JISYFDW(133, OUTCNT) = If(wJ00136 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00136)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00136)).ToString("000000000000"))
					JISYFDW(134, OUTCNT) = If(wJ00146 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00146)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00146)).ToString("000000000000"))
					JISYFDW(135, OUTCNT) = If(wJ00156 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00156)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00156)).ToString("000000000000"))
					JISYFDW(136, OUTCNT) = If(wJ00166 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00166)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00166)).ToString("000000000000"))

					JISYFDW(137, OUTCNT) = If(wJ00176 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00176 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00176 * 100000)).ToString("000000000000"))
					JISYFDW(138, OUTCNT) = If(wJ00186 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00186)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00186)).ToString("000000000000"))
					JISYFDW(139, OUTCNT) = If(wJ00196 >= 0, "0" & Math.Abs(Decimal.Parse(wJ00196)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wJ00196)).ToString("000000000000"))

				End While
			End If


		Catch ue As Exception
			' Any failure inside the Try, including a failed conversion of a column value, is
			' rethrown with the function name in front of the message and the original exception
			' as InnerException.
			Throw New Exception("DJOY070321F03 " & ue.Message, ue)
		Finally
			' Finally runs after both success and the rethrow, so each reader that was opened is
			' disposed on either path.
			If dr2 IsNot Nothing Then dr2.Dispose()
			If dr1 Is Nothing = False Then
				dr1.Dispose()
			End If
		End Try

		' This line is reached only when the Try finished without an error.
		DJOY070321F03 = True
	End Function

End Class
