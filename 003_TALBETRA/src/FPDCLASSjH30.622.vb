' Builds fixed-layout business-result records for each selected insurer and appends them to the
' shared JISYFDW array, one column per record, counted by OUTCNT. The main query reads each
' insurer's DIV 10 row for a year range and prefecture, optionally narrowed to one insurer. For
' each of those rows, a second query fetches the six divisional rows DIV 11 to 16 for the same
' year, prefecture and insurer. Header, name and figure fields are then formatted as text into the
' new column. ToIntegerLiteral checks the prefecture and insurer numbers and normalises them
' before they are placed into the SQL text.
Option Strict Off
Option Explicit On


Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.IO.StreamWriter
Imports System.Math
Imports System.Globalization


Partial Public Class FPDCLASSjH30

	'****************************************************************
	'		事業実績情報の作成
	'機能      :次の条件により事業実績情報を作成する
	'引数      :g開始年度           --> 開始年度
	'           :g終了年度           --> 終了年度
	'           :gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ  --> 都道府県番号
	'           :gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ     --> 保険者番号(空白=全保険者)
	'
	'返り値    : True=正常終了
	'
	'****************************************************************
	Public Function DJOY07032F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

		' dbReader1 walks the insurer rows of the main query, and dbReader2 is replaced on each of
		' those rows. Both are declared outside the Try so the Finally block can dispose whichever
		' is still open.
		Dim dbReader1 As OdbcDataReader = Nothing
		Dim dbReader2 As OdbcDataReader = Nothing
		Dim strSQL As String = ""
		Dim strSQL2 As String = ""

		' The name column J0001 and the nine figures J0011 to J0019 are read in the same order in
		' which they are written to output fields 47 and 77 to 85.
		strSQL = "Select "
		strSQL += " tb1.NENDO As tb1_NENDO"
		strSQL += ", tb1.TCD As tb1_TCD"
		strSQL += ", tb1.HCD As tb1_HCD"
		strSQL += ", tb1.J0001 As tb1_J0001"
		strSQL += ", tb1.J0011 As tb1_J0011"
		strSQL += ", tb1.J0012 As tb1_J0012"
		strSQL += ", tb1.J0013 As tb1_J0013"
		strSQL += ", tb1.J0014 As tb1_J0014"
		strSQL += ", tb1.J0015 As tb1_J0015"
		strSQL += ", tb1.J0016 As tb1_J0016"
		strSQL += ", tb1.J0017 As tb1_J0017"
		strSQL += ", tb1.J0018 As tb1_J0018"
		strSQL += ", tb1.J0019 As tb1_J0019"


		strSQL += ", tb1.NENDO  As tb1_NENDO "
		strSQL += ", tb1.TCD  As tb1_TCD "
		strSQL += ", tb1.HCD  As tb1_HCD "
		strSQL += " from JISY08F111 As tb1 "
		' In VB, comparing a Nothing string with "" gives True, so Nothing also selects every
		' insurer. The year bounds are quoted text with single quotes doubled. TCD goes through
		' ToIntegerLiteral, so non-integer text throws before any query runs. Rows must have DIV
		' 10, an insurer present in 保険者マスタ and a 報告マスタ J_FPD of 1. Insurer numbers 901 to 914 are
		' left out.
		If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
			strSQL += " where " & " tb1.NENDO between '" & If(g開始年度, "").Replace("'", "''") & "' and '" & If(g終了年度, "").Replace("'", "''") & "' " & "  and " & "  tb1.TCD=" & ToIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ") & "  and " & "  tb1.DIV=10 and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
		Else
			' This has the same conditions as the all-insurer branch plus an exact insurer filter.
			' For example, "012" is normalised and becomes tb1.HCD=12.
			strSQL += " where " & " tb1.NENDO between '" & If(g開始年度, "").Replace("'", "''") & "' and '" & If(g終了年度, "").Replace("'", "''") & "' " & "  and " & "  tb1.TCD=" & ToIntegerLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ") & " " & "  and " & "  tb1.HCD=" & ToIntegerLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ") & " " & "  and " & "  tb1.DIV=10 and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
		End If

		' The Catch block always rethrows, so this False never reaches the caller. The caller sees
		' either True or an exception.
		DJOY07032F03 = False

		'取得した事業実績情報の件数分だけ繰り返す
		Try

			'事業実績情報データRead		
			dbReader1 = dbj.ExecuteSql2(strSQL)

			' When no insurer matches, nothing is appended, OUTCNT is unchanged and the method
			' still returns True.
			If (dbReader1.HasRows) Then
				'データあり
				While (dbReader1.Read())

					' Option Strict Off converts the column value to Date implicitly. A value that
					' cannot be converted throws, and the exception is wrapped by the Catch block.
					Dim dNendo As Date = dbReader1("tb1_NENDO")

					'区分別事業実績情報データRead
					strSQL2 = ""
					' Each division alias contributes ten columns in a fixed order: J0001, then
					' J0011 to J0019. These fill W in blocks of ten: t1 goes to W(0..9), t2 to
					' W(10..19), and so on up to t6 in W(50..59).
					strSQL2 = strSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
					strSQL2 = strSQL2 & " FROM JISY08F111 As t1,JISY08F111 As t2,JISY08F111 As t3,JISY08F111 As t4,JISY08F111 As t5,JISY08F111 As t6"
					' The six aliases are inner-joined on year, prefecture and insurer. If even
					' one of the six divisional rows is missing, the query returns no row at all.
					' The year literal comes from formatting the date with yyyy/MM/dd, and the "/"
					' in that pattern is the current culture's date separator.
					strSQL2 = strSQL2 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" _
						& " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" _
						& " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" _
						& " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" _
						& " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" _
						& " AND " & " t1.NENDO='" & dNendo.ToString("yyyy/MM/dd") & "'" _
						& " AND t1.TCD=" & dbReader1("tb1_TCD") _
						& " AND t1.HCD=" & dbReader1("tb1_HCD")

					' The sums are evaluated by SQL, so t1 to t6 are restricted to DIV 11 to 16.
					' That gives one alias per division.
					strSQL2 = strSQL2 + " AND t1.DIV=01+10 AND t2.DIV=02+10 AND t3.DIV=03+10 AND t4.DIV=04+10 AND t5.DIV=05+10 AND t6.DIV=06+10"
					' The reader from the previous insurer is disposed before the variable is
					' reassigned. Only the last reader is left for the Finally block.
					If dbReader2 IsNot Nothing Then dbReader2.Dispose()
					dbReader2 = dbj.ExecuteSql2(strSQL2)
					' Declared inside the loop so every insurer starts with 61 slots (0 to 60, of
					' which 0 to 59 are used), the amount slots at "0" and the others Nothing.
					' Values never carry over from the previous insurer when the divisional query
					' finds nothing or a column is NULL.
					Dim W(60) As String
					' The list skips every index ending in 0 or 7. Those are the J0001 and J0017
					' slots of each division, so they are not preset to "0".
					For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
						W(k) = "0"
					Next
					' Only the first joined row is read. Any further rows for the same year,
					' prefecture and insurer are ignored.
					If (dbReader2.HasRows) Then
						'データあり
						dbReader2.Read()
						' Each assignment converts the column value to String implicitly. A NULL
						' column leaves that slot at its preset value.
						If Not (IsDBNull(dbReader2("t1_J0001"))) Then W(0) = dbReader2("t1_J0001")
						If Not (IsDBNull(dbReader2("t1_J0011"))) Then W(1) = dbReader2("t1_J0011")
						If Not (IsDBNull(dbReader2("t1_J0012"))) Then W(2) = dbReader2("t1_J0012")
						If Not (IsDBNull(dbReader2("t1_J0013"))) Then W(3) = dbReader2("t1_J0013")
						If Not (IsDBNull(dbReader2("t1_J0014"))) Then W(4) = dbReader2("t1_J0014")
						If Not (IsDBNull(dbReader2("t1_J0015"))) Then W(5) = dbReader2("t1_J0015")
						If Not (IsDBNull(dbReader2("t1_J0016"))) Then W(6) = dbReader2("t1_J0016")
						If Not (IsDBNull(dbReader2("t1_J0017"))) Then W(7) = dbReader2("t1_J0017")
						If Not (IsDBNull(dbReader2("t1_J0018"))) Then W(8) = dbReader2("t1_J0018")
						If Not (IsDBNull(dbReader2("t1_J0019"))) Then W(9) = dbReader2("t1_J0019")
						If Not (IsDBNull(dbReader2("t2_J0001"))) Then W(10) = dbReader2("t2_J0001")
						If Not (IsDBNull(dbReader2("t2_J0011"))) Then W(11) = dbReader2("t2_J0011")
						If Not (IsDBNull(dbReader2("t2_J0012"))) Then W(12) = dbReader2("t2_J0012")
						If Not (IsDBNull(dbReader2("t2_J0013"))) Then W(13) = dbReader2("t2_J0013")
						If Not (IsDBNull(dbReader2("t2_J0014"))) Then W(14) = dbReader2("t2_J0014")
						If Not (IsDBNull(dbReader2("t2_J0015"))) Then W(15) = dbReader2("t2_J0015")
						If Not (IsDBNull(dbReader2("t2_J0016"))) Then W(16) = dbReader2("t2_J0016")
						If Not (IsDBNull(dbReader2("t2_J0017"))) Then W(17) = dbReader2("t2_J0017")
						If Not (IsDBNull(dbReader2("t2_J0018"))) Then W(18) = dbReader2("t2_J0018")
						If Not (IsDBNull(dbReader2("t2_J0019"))) Then W(19) = dbReader2("t2_J0019")
						If Not (IsDBNull(dbReader2("t3_J0001"))) Then W(20) = dbReader2("t3_J0001")
						If Not (IsDBNull(dbReader2("t3_J0011"))) Then W(21) = dbReader2("t3_J0011")
						If Not (IsDBNull(dbReader2("t3_J0012"))) Then W(22) = dbReader2("t3_J0012")
						If Not (IsDBNull(dbReader2("t3_J0013"))) Then W(23) = dbReader2("t3_J0013")
						If Not (IsDBNull(dbReader2("t3_J0014"))) Then W(24) = dbReader2("t3_J0014")
						If Not (IsDBNull(dbReader2("t3_J0015"))) Then W(25) = dbReader2("t3_J0015")
						If Not (IsDBNull(dbReader2("t3_J0016"))) Then W(26) = dbReader2("t3_J0016")
						If Not (IsDBNull(dbReader2("t3_J0017"))) Then W(27) = dbReader2("t3_J0017")
						If Not (IsDBNull(dbReader2("t3_J0018"))) Then W(28) = dbReader2("t3_J0018")
						If Not (IsDBNull(dbReader2("t3_J0019"))) Then W(29) = dbReader2("t3_J0019")
						If Not (IsDBNull(dbReader2("t4_J0001"))) Then W(30) = dbReader2("t4_J0001")
						If Not (IsDBNull(dbReader2("t4_J0011"))) Then W(31) = dbReader2("t4_J0011")
						If Not (IsDBNull(dbReader2("t4_J0012"))) Then W(32) = dbReader2("t4_J0012")
						If Not (IsDBNull(dbReader2("t4_J0013"))) Then W(33) = dbReader2("t4_J0013")
						If Not (IsDBNull(dbReader2("t4_J0014"))) Then W(34) = dbReader2("t4_J0014")
						If Not (IsDBNull(dbReader2("t4_J0015"))) Then W(35) = dbReader2("t4_J0015")
						If Not (IsDBNull(dbReader2("t4_J0016"))) Then W(36) = dbReader2("t4_J0016")
						If Not (IsDBNull(dbReader2("t4_J0017"))) Then W(37) = dbReader2("t4_J0017")
						If Not (IsDBNull(dbReader2("t4_J0018"))) Then W(38) = dbReader2("t4_J0018")
						If Not (IsDBNull(dbReader2("t4_J0019"))) Then W(39) = dbReader2("t4_J0019")
						If Not (IsDBNull(dbReader2("t5_J0001"))) Then W(40) = dbReader2("t5_J0001")
						If Not (IsDBNull(dbReader2("t5_J0011"))) Then W(41) = dbReader2("t5_J0011")
						If Not (IsDBNull(dbReader2("t5_J0012"))) Then W(42) = dbReader2("t5_J0012")
						If Not (IsDBNull(dbReader2("t5_J0013"))) Then W(43) = dbReader2("t5_J0013")
						If Not (IsDBNull(dbReader2("t5_J0014"))) Then W(44) = dbReader2("t5_J0014")
						If Not (IsDBNull(dbReader2("t5_J0015"))) Then W(45) = dbReader2("t5_J0015")
						If Not (IsDBNull(dbReader2("t5_J0016"))) Then W(46) = dbReader2("t5_J0016")
						If Not (IsDBNull(dbReader2("t5_J0017"))) Then W(47) = dbReader2("t5_J0017")
						If Not (IsDBNull(dbReader2("t5_J0018"))) Then W(48) = dbReader2("t5_J0018")
						If Not (IsDBNull(dbReader2("t5_J0019"))) Then W(49) = dbReader2("t5_J0019")
						If Not (IsDBNull(dbReader2("t6_J0001"))) Then W(50) = dbReader2("t6_J0001")
						If Not (IsDBNull(dbReader2("t6_J0011"))) Then W(51) = dbReader2("t6_J0011")
						If Not (IsDBNull(dbReader2("t6_J0012"))) Then W(52) = dbReader2("t6_J0012")
						If Not (IsDBNull(dbReader2("t6_J0013"))) Then W(53) = dbReader2("t6_J0013")
						If Not (IsDBNull(dbReader2("t6_J0014"))) Then W(54) = dbReader2("t6_J0014")
						If Not (IsDBNull(dbReader2("t6_J0015"))) Then W(55) = dbReader2("t6_J0015")
						If Not (IsDBNull(dbReader2("t6_J0016"))) Then W(56) = dbReader2("t6_J0016")
						If Not (IsDBNull(dbReader2("t6_J0017"))) Then W(57) = dbReader2("t6_J0017")
						If Not (IsDBNull(dbReader2("t6_J0018"))) Then W(58) = dbReader2("t6_J0018")
						If Not (IsDBNull(dbReader2("t6_J0019"))) Then W(59) = dbReader2("t6_J0019")
					End If
					' Each local takes its value as dJ00nnbd = W(10*(d-1)+nn-1), where nn is the
					' J00 number and d is the division. For example, dJ0005b3 = W(24), which is
					' t3_J0014.
					Dim dJ0001b1 As String = W(0)
					Dim dJ0001b2 As String = W(10)
					Dim dJ0001b3 As String = W(20)
					Dim dJ0001b4 As String = W(30)
					Dim dJ0001b5 As String = W(40)
					Dim dJ0001b6 As String = W(50)
					Dim dJ0002b1 As String = W(1)
					Dim dJ0002b2 As String = W(11)
					Dim dJ0002b3 As String = W(21)
					Dim dJ0002b4 As String = W(31)
					Dim dJ0002b5 As String = W(41)
					Dim dJ0002b6 As String = W(51)
					Dim dJ0003b1 As String = W(2)
					Dim dJ0003b2 As String = W(12)
					Dim dJ0003b3 As String = W(22)
					Dim dJ0003b4 As String = W(32)
					Dim dJ0003b5 As String = W(42)
					Dim dJ0003b6 As String = W(52)
					Dim dJ0004b1 As String = W(3)
					Dim dJ0004b2 As String = W(13)
					Dim dJ0004b3 As String = W(23)
					Dim dJ0004b4 As String = W(33)
					Dim dJ0004b5 As String = W(43)
					Dim dJ0004b6 As String = W(53)
					Dim dJ0005b1 As String = W(4)
					Dim dJ0005b2 As String = W(14)
					Dim dJ0005b3 As String = W(24)
					Dim dJ0005b4 As String = W(34)
					Dim dJ0005b5 As String = W(44)
					Dim dJ0005b6 As String = W(54)
					Dim dJ0006b1 As String = W(5)
					Dim dJ0006b2 As String = W(15)
					Dim dJ0006b3 As String = W(25)
					Dim dJ0006b4 As String = W(35)
					Dim dJ0006b5 As String = W(45)
					Dim dJ0006b6 As String = W(55)
					Dim dJ0007b1 As String = W(6)
					Dim dJ0007b2 As String = W(16)
					Dim dJ0007b3 As String = W(26)
					Dim dJ0007b4 As String = W(36)
					Dim dJ0007b5 As String = W(46)
					Dim dJ0007b6 As String = W(56)
					Dim dJ0008b1 As String = W(7)
					Dim dJ0008b2 As String = W(17)
					Dim dJ0008b3 As String = W(27)
					Dim dJ0008b4 As String = W(37)
					Dim dJ0008b5 As String = W(47)
					Dim dJ0008b6 As String = W(57)
					Dim dJ0009b1 As String = W(8)
					Dim dJ0009b2 As String = W(18)
					Dim dJ0009b3 As String = W(28)
					Dim dJ0009b4 As String = W(38)
					Dim dJ0009b5 As String = W(48)
					Dim dJ0009b6 As String = W(58)
					Dim dJ0010b1 As String = W(9)
					Dim dJ0010b2 As String = W(19)
					Dim dJ0010b3 As String = W(29)
					Dim dJ0010b4 As String = W(39)
					Dim dJ0010b5 As String = W(49)
					Dim dJ0010b6 As String = W(59)

					' OUTCNT is shared state that grows across calls, so each call appends after
					' earlier records. It is incremented first, and the new column index is the
					' new OUTCNT.
					OUTCNT += 1
					' ReDim Preserve can only resize the last dimension, which is why records are
					' columns. The first bound must stay 200 wherever JISYFDW is redimensioned, or
					' Preserve fails. Columns already written are kept.
					ReDim Preserve JISYFDW(200, OUTCNT)
					'***** データレコード 作成 *****
					JISYFDW(0, OUTCNT) = Date.Parse(dbReader1("tb1_NENDO")).ToString("yy")				' 年度
					' Val makes the prefecture numeric before zero padding. For example, 7 becomes
					' "07" and 13 stays "13".
					JISYFDW(1, OUTCNT) = Val(dbReader1("tb1_TCD")).ToString("00")   ' 都道府県番号                 
					' The insurer number is padded to three digits. For example, 12 becomes "012".
					JISYFDW(2, OUTCNT) = Val(dbReader1("tb1_HCD")).ToString("000")   ' 保険者番号 
					JISYFDW(3, OUTCNT) = "03"   ' データ識別コード 
					' The creation date is the run day in yyMMdd form. The same data run on
					' different days therefore differs in this field.
					JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")   ' 作成年月日     
					' This lookup filters 保険者マスタ by HCD and TCD, as the main query matches both
					' TCD and HCD.
					JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader1("tb1_HCD") & " and TCD=" & dbReader1("tb1_TCD"))).ToString("0")   ' 都道府県分類 6:市町,5:国保連,2:広連							
					' Field 6 is a fixed filler of 84 spaces. Fields 7 to 46, 54 to 76 and 140 to
					' 200 are not assigned by this method.
					JISYFDW(6, OUTCNT) = "".PadLeft(84)	' 空白 
					'5:国保連
					JISYFDW(47, OUTCNT) = If(LenB(dbReader1("tb1_J0001")) < 10, dbReader1("tb1_J0001") & "".PadLeft(10 - LenB(dbReader1("tb1_J0001"))), dbReader1("tb1_J0001"))      ' ①保険者名       
					' Each figure becomes a signed text field: a "0" or "-" prefix followed by the
					' absolute value in 12 digits. For example, 123 gives "0000000000123" and -45
					' gives "-000000000045". Under Option Strict Off the comparison with 0
					' converts the value to a number. The custom format rounds off fractions and
					' does not truncate values wider than 12 digits.
					JISYFDW(77, OUTCNT) = If(dbReader1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0011"))).ToString("000000000000"))      ' ②-1 支払件数                  
					JISYFDW(78, OUTCNT) = If(dbReader1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0012"))).ToString("000000000000"))      ' ②-2 査定件数                  
					JISYFDW(79, OUTCNT) = If(dbReader1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0013"))).ToString("000000000000"))      ' ②-3 過誤件数                  
					JISYFDW(80, OUTCNT) = If(dbReader1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0014"))).ToString("000000000000"))      ' ②-4 再審査請求件数            
					JISYFDW(81, OUTCNT) = If(dbReader1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0015"))).ToString("000000000000"))      ' ②-5 新規認可申請件数          
					JISYFDW(82, OUTCNT) = If(dbReader1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0016"))).ToString("000000000000"))      ' ②-6 指定申請件数              
					' The value is multiplied by 100000 before it is parsed and formatted. For
					' example, 1.5 becomes 150000 and is written as "0000000150000".
					JISYFDW(83, OUTCNT) = If(dbReader1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0017") * 100000)).ToString("000000000000"))      ' ②-7 支払決定額                
					JISYFDW(84, OUTCNT) = If(dbReader1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0018"))).ToString("000000000000"))      ' ②-8 再審査請求認容額          
					JISYFDW(85, OUTCNT) = If(dbReader1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0019"))).ToString("000000000000"))      ' ②-9 指定更新件数              
					'6:市町
					JISYFDW(48, OUTCNT) = If(LenB(dJ0001b1) < 10, dJ0001b1 & "".PadLeft(10 - LenB(dJ0001b1)), dJ0001b1)          ' ①保険者名       
					' A slot not filled because of a NULL column or an empty divisional result is
					' still "0" and is written as zero.
					JISYFDW(86, OUTCNT) = If(dJ0002b1 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0002b1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0002b1)).ToString("000000000000"))      ' ②-1 支払件数                  
					' For division k (t1 = 1 to t6 = 6), the name goes to field 47+k and the nine
					' figures go to fields 77+9k to 85+9k. For example, t3 uses field 50 and
					' fields 104 to 112. The DIV 10 row is k = 0.
					JISYFDW(87, OUTCNT) = If(dJ0003b1 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0003b1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0003b1)).ToString("000000000000"))      ' ②-2 査定件数                  
					JISYFDW(88, OUTCNT) = If(dJ0004b1 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0004b1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0004b1)).ToString("000000000000"))      ' ②-3 過誤件数                  
					JISYFDW(89, OUTCNT) = If(dJ0005b1 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0005b1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0005b1)).ToString("000000000000"))      ' ②-4 再審査請求件数            
					JISYFDW(90, OUTCNT) = If(dJ0006b1 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0006b1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0006b1)).ToString("000000000000"))      ' ②-5 新規認可申請件数          
					JISYFDW(91, OUTCNT) = If(dJ0007b1 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0007b1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0007b1)).ToString("000000000000"))      ' ②-6 指定申請件数              
					' The multiplication converts the text to a number before scaling, the same
					' way as field 83.
					JISYFDW(92, OUTCNT) = If(dJ0008b1 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0008b1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0008b1 * 100000)).ToString("000000000000"))      ' ②-7 支払決定額               
					JISYFDW(93, OUTCNT) = If(dJ0009b1 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0009b1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0009b1)).ToString("000000000000"))      ' ②-8 再審査請求認容額         
					JISYFDW(94, OUTCNT) = If(dJ0010b1 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0010b1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0010b1)).ToString("000000000000"))      ' ②-9 指定更新件数              
					'1:下水道
					JISYFDW(49, OUTCNT) = If(LenB(dJ0001b2) < 10, dJ0001b2 & "".PadLeft(10 - LenB(dJ0001b2)), dJ0001b2)          ' ①保険者名       
					' The t2 (DIV 12) figures fill fields 95 to 103, following the pattern of the
					' t1 block.
					JISYFDW(95, OUTCNT) = If(dJ0002b2 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0002b2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0002b2)).ToString("000000000000"))      ' ②-1 支払件数                  
					JISYFDW(96, OUTCNT) = If(dJ0003b2 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0003b2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0003b2)).ToString("000000000000"))      ' ②-2 査定件数                  
					JISYFDW(97, OUTCNT) = If(dJ0004b2 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0004b2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0004b2)).ToString("000000000000"))      ' ②-3 過誤件数                  
					JISYFDW(98, OUTCNT) = If(dJ0005b2 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0005b2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0005b2)).ToString("000000000000"))      ' ②-4 再審査請求件数            
					JISYFDW(99, OUTCNT) = If(dJ0006b2 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0006b2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0006b2)).ToString("000000000000"))      ' ②-5 新規認可申請件数          
					JISYFDW(100, OUTCNT) = If(dJ0007b2 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0007b2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0007b2)).ToString("000000000000"))      ' ②-6 指定申請件数              
					' The t2 J0017 figure is scaled by 100000 before formatting, the same as the
					' other J0017 fields.
					JISYFDW(101, OUTCNT) = If(dJ0008b2 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0008b2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0008b2 * 100000)).ToString("000000000000"))      ' ②-7 支払決定額               
					JISYFDW(102, OUTCNT) = If(dJ0009b2 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0009b2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0009b2)).ToString("000000000000"))      ' ②-8 再審査請求認容額         
					JISYFDW(103, OUTCNT) = If(dJ0010b2 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0010b2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0010b2)).ToString("000000000000"))      ' ②-9 指定更新件数              
					'2:水道
					JISYFDW(50, OUTCNT) = If(LenB(dJ0001b3) < 10, dJ0001b3 & "".PadLeft(10 - LenB(dJ0001b3)), dJ0001b3)          ' ①保険者名       
					' The t3 (DIV 13) figures fill fields 104 to 112.
					JISYFDW(104, OUTCNT) = If(dJ0002b3 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0002b3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0002b3)).ToString("000000000000"))      ' ②-1 支払件数                  
					JISYFDW(105, OUTCNT) = If(dJ0003b3 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0003b3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0003b3)).ToString("000000000000"))      ' ②-2 査定件数                  
					JISYFDW(106, OUTCNT) = If(dJ0004b3 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0004b3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0004b3)).ToString("000000000000"))      ' ②-3 過誤件数                  
					JISYFDW(107, OUTCNT) = If(dJ0005b3 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0005b3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0005b3)).ToString("000000000000"))      ' ②-4 再審査請求件数            
					JISYFDW(108, OUTCNT) = If(dJ0006b3 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0006b3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0006b3)).ToString("000000000000"))      ' ②-5 新規認可申請件数          
					JISYFDW(109, OUTCNT) = If(dJ0007b3 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0007b3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0007b3)).ToString("000000000000"))      ' ②-6 指定申請件数              
					JISYFDW(110, OUTCNT) = If(dJ0008b3 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0008b3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0008b3 * 100000)).ToString("000000000000"))      ' ②-7 支払決定額               
					JISYFDW(111, OUTCNT) = If(dJ0009b3 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0009b3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0009b3)).ToString("000000000000"))      ' ②-8 再審査請求認容額         
					JISYFDW(112, OUTCNT) = If(dJ0010b3 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0010b3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0010b3)).ToString("000000000000"))      ' ②-9 指定更新件数              
					'7:運輸
					JISYFDW(51, OUTCNT) = If(LenB(dJ0001b4) < 10, dJ0001b4 & "".PadLeft(10 - LenB(dJ0001b4)), dJ0001b4)          ' ①保険者名       
					' The t4 (DIV 14) figures fill fields 113 to 121.
					JISYFDW(113, OUTCNT) = If(dJ0002b4 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0002b4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0002b4)).ToString("000000000000"))      ' ②-1 支払件数                  
					JISYFDW(114, OUTCNT) = If(dJ0003b4 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0003b4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0003b4)).ToString("000000000000"))      ' ②-2 査定件数                  
					JISYFDW(115, OUTCNT) = If(dJ0004b4 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0004b4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0004b4)).ToString("000000000000"))      ' ②-3 過誤件数                  
					JISYFDW(116, OUTCNT) = If(dJ0005b4 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0005b4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0005b4)).ToString("000000000000"))      ' ②-4 再審査請求件数            
					JISYFDW(117, OUTCNT) = If(dJ0006b4 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0006b4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0006b4)).ToString("000000000000"))      ' ②-5 新規認可申請件数          
					JISYFDW(118, OUTCNT) = If(dJ0007b4 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0007b4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0007b4)).ToString("000000000000"))      ' ②-6 指定申請件数              
					JISYFDW(119, OUTCNT) = If(dJ0008b4 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0008b4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0008b4 * 100000)).ToString("000000000000"))      ' ②-7 支払決定額               
					JISYFDW(120, OUTCNT) = If(dJ0009b4 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0009b4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0009b4)).ToString("000000000000"))      ' ②-8 再審査請求認容額         
					JISYFDW(121, OUTCNT) = If(dJ0010b4 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0010b4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0010b4)).ToString("000000000000"))      ' ②-9 指定更新件数              
					'8:建設工業
					JISYFDW(52, OUTCNT) = If(LenB(dJ0001b5) < 10, dJ0001b5 & "".PadLeft(10 - LenB(dJ0001b5)), dJ0001b5)          ' ①保険者名       
					' The t5 (DIV 15) figures fill fields 122 to 130.
					JISYFDW(122, OUTCNT) = If(dJ0002b5 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0002b5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0002b5)).ToString("000000000000"))      ' ②-1 支払件数                  
					JISYFDW(123, OUTCNT) = If(dJ0003b5 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0003b5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0003b5)).ToString("000000000000"))      ' ②-2 査定件数                  
					JISYFDW(124, OUTCNT) = If(dJ0004b5 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0004b5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0004b5)).ToString("000000000000"))      ' ②-3 過誤件数                  
					JISYFDW(125, OUTCNT) = If(dJ0005b5 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0005b5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0005b5)).ToString("000000000000"))      ' ②-4 再審査請求件数            
					JISYFDW(126, OUTCNT) = If(dJ0006b5 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0006b5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0006b5)).ToString("000000000000"))      ' ②-5 新規認可申請件数          
					JISYFDW(127, OUTCNT) = If(dJ0007b5 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0007b5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0007b5)).ToString("000000000000"))      ' ②-6 指定申請件数              
					JISYFDW(128, OUTCNT) = If(dJ0008b5 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0008b5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0008b5 * 100000)).ToString("000000000000"))      ' ②-7 支払決定額               
					JISYFDW(129, OUTCNT) = If(dJ0009b5 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0009b5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0009b5)).ToString("000000000000"))      ' ②-8 再審査請求認容額         
					JISYFDW(130, OUTCNT) = If(dJ0010b5 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0010b5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0010b5)).ToString("000000000000"))      ' ②-9 指定更新件数              
					'9:土電
					JISYFDW(53, OUTCNT) = If(LenB(dJ0001b6) < 10, dJ0001b6 & "".PadLeft(10 - LenB(dJ0001b6)), dJ0001b6)          ' ①保険者名       
					' The t6 (DIV 16) figures fill fields 131 to 139, which is the last field
					' written for each record.
					JISYFDW(131, OUTCNT) = If(dJ0002b6 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0002b6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0002b6)).ToString("000000000000"))      ' ②-1 支払件数                  
					JISYFDW(132, OUTCNT) = If(dJ0003b6 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0003b6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0003b6)).ToString("000000000000"))      ' ②-2 査定件数                  
					JISYFDW(133, OUTCNT) = If(dJ0004b6 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0004b6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0004b6)).ToString("000000000000"))      ' ②-3 過誤件数                  
					JISYFDW(134, OUTCNT) = If(dJ0005b6 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0005b6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0005b6)).ToString("000000000000"))      ' ②-4 再審査請求件数            
					JISYFDW(135, OUTCNT) = If(dJ0006b6 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0006b6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0006b6)).ToString("000000000000"))      ' ②-5 新規認可申請件数
					JISYFDW(136, OUTCNT) = If(dJ0007b6 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0007b6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0007b6)).ToString("000000000000"))      ' ②-6 指定申請件数
					JISYFDW(137, OUTCNT) = If(dJ0008b6 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0008b6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0008b6 * 100000)).ToString("000000000000"))      ' ②-7 支払決定額               
					JISYFDW(138, OUTCNT) = If(dJ0009b6 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0009b6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0009b6)).ToString("000000000000"))      ' ②-8 再審査請求認容額         
					JISYFDW(139, OUTCNT) = If(dJ0010b6 >= 0, "0" & Math.Abs(Decimal.Parse(dJ0010b6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dJ0010b6)).ToString("000000000000"))      ' ②-9 指定更新件数              

				End While

			End If

		Catch ex As Exception
			' The message is prefixed with the method name and the original exception is kept as
			' the inner exception. Anything already appended stays in JISYFDW, and OUTCNT keeps
			' its advanced value. An ArgumentException from ToIntegerLiteral is raised while the
			' SQL is built before the Try, so it reaches the caller unwrapped.
			Throw New Exception("DJOY07032F03 " & ex.Message, ex)
		Finally
			' This runs on both success and failure. dbReader2 is disposed before dbReader1, and
			' at this point dbReader2 holds only the last divisional reader.
			If dbReader2 IsNot Nothing Then dbReader2.Dispose()
			If dbReader1 IsNot Nothing Then dbReader1.Dispose()
		End Try

		' This line is reached only when no exception was raised, including the case where no rows
		' were found.
		DJOY07032F03 = True

	End Function

	''' <summary>
	''' The helper turns caller text into a plain integer literal that can be placed into the SQL
	''' text without quotes.
	''' </summary>
	Private Shared Function ToIntegerLiteral(ByVal value As String, ByVal paramName As String) As String
		Dim n As Long
		' NumberStyles.Integer accepts surrounding white space and a leading sign, but no
		' thousands separators or decimals. The invariant culture keeps parsing the same on every
		' machine. Nothing, an empty string and values outside the Long range all fail.
		If Not Long.TryParse(value, NumberStyles.Integer, CultureInfo.InvariantCulture, n) Then
			' The exception names the parameter that failed.
			Throw New ArgumentException("数値ではありません: " & paramName, paramName)
		End If
		' The number is returned in canonical form. For example, " 013" becomes "13" and "+5"
		' becomes "5".
		Return n.ToString(CultureInfo.InvariantCulture)
	End Function

End Class
