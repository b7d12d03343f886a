Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin


	''' <summary>
	''' Recomputes six total columns for each selected JISY07011 row of the year and prefecture.
	''' Each total is the sum of nine detail columns that share a prefix. It returns True or throws;
	''' False is never returned.
	''' </summary>
	Public Function J060111Z更51(ByVal gikbn1 As Integer) As Boolean

		'ＲＳ定義
		Dim RS1 As OdbcDataReader = Nothing

		Dim Fn As Boolean = False


		Dim SqlStr As String = ""
		SqlStr = "select "
		SqlStr &= " tb1.PKSEQ as tb1_PKSEQ"
		SqlStr &= ",tb1.NENDO as tb1_NENDO"
		SqlStr &= ",tb1.TUKI as tb1_TUKI"
		SqlStr &= ",tb1.TCD as tb1_TCD"
		SqlStr &= ",tb1.HCD as tb1_HCD"
		SqlStr &= ",tb1.DIV as tb1_DIV"
		SqlStr &= ",tb1.CHKKEY as tb1_CHKKEY"
		SqlStr &= ",tb1.J200101 as tb1_J200101"
		SqlStr &= ",tb1.J200102 as tb1_J200102"
		SqlStr &= ",tb1.J200103 as tb1_J200103"
		SqlStr &= ",tb1.J200104 as tb1_J200104"
		SqlStr &= ",tb1.J200105 as tb1_J200105"
		SqlStr &= ",tb1.J200106 as tb1_J200106"
		SqlStr &= ",tb1.J200107 as tb1_J200107"
		SqlStr &= ",tb1.J200108 as tb1_J200108"
		SqlStr &= ",tb1.J200109 as tb1_J200109"
		SqlStr &= ",tb1.J200201 as tb1_J200201"
		SqlStr &= ",tb1.J200202 as tb1_J200202"
		SqlStr &= ",tb1.J200203 as tb1_J200203"
		SqlStr &= ",tb1.J200204 as tb1_J200204"
		SqlStr &= ",tb1.J200205 as tb1_J200205"
		SqlStr &= ",tb1.J200206 as tb1_J200206"
		SqlStr &= ",tb1.J200207 as tb1_J200207"
		SqlStr &= ",tb1.J200208 as tb1_J200208"
		SqlStr &= ",tb1.J200209 as tb1_J200209"
		SqlStr &= ",tb1.J200301 as tb1_J200301"
		SqlStr &= ",tb1.J200302 as tb1_J200302"
		SqlStr &= ",tb1.J200303 as tb1_J200303"
		SqlStr &= ",tb1.J200304 as tb1_J200304"
		SqlStr &= ",tb1.J200305 as tb1_J200305"
		SqlStr &= ",tb1.J200306 as tb1_J200306"
		SqlStr &= ",tb1.J200307 as tb1_J200307"
		SqlStr &= ",tb1.J200308 as tb1_J200308"
		SqlStr &= ",tb1.J200309 as tb1_J200309"
		SqlStr &= ",tb1.J200401 as tb1_J200401"
		SqlStr &= ",tb1.J200402 as tb1_J200402"
		SqlStr &= ",tb1.J200403 as tb1_J200403"
		SqlStr &= ",tb1.J200404 as tb1_J200404"
		SqlStr &= ",tb1.J200405 as tb1_J200405"
		SqlStr &= ",tb1.J200406 as tb1_J200406"
		SqlStr &= ",tb1.J200407 as tb1_J200407"
		SqlStr &= ",tb1.J200408 as tb1_J200408"
		SqlStr &= ",tb1.J200409 as tb1_J200409"
		SqlStr &= ",tb1.J204001 as tb1_J204001"
		SqlStr &= ",tb1.J204002 as tb1_J204002"
		SqlStr &= ",tb1.J204003 as tb1_J204003"
		SqlStr &= ",tb1.J204004 as tb1_J204004"
		SqlStr &= ",tb1.J204005 as tb1_J204005"
		SqlStr &= ",tb1.J204006 as tb1_J204006"
		SqlStr &= ",tb1.J204007 as tb1_J204007"
		SqlStr &= ",tb1.J204008 as tb1_J204008"
		SqlStr &= ",tb1.J204009 as tb1_J204009"
		SqlStr &= ",tb1.J204101 as tb1_J204101"
		SqlStr &= ",tb1.J204102 as tb1_J204102"
		SqlStr &= ",tb1.J204103 as tb1_J204103"
		SqlStr &= ",tb1.J204104 as tb1_J204104"
		SqlStr &= ",tb1.J204105 as tb1_J204105"
		SqlStr &= ",tb1.J204106 as tb1_J204106"
		SqlStr &= ",tb1.J204107 as tb1_J204107"
		SqlStr &= ",tb1.J204108 as tb1_J204108"
		SqlStr &= ",tb1.J204109 as tb1_J204109"
		SqlStr &= ",tb1.J204401 as tb1_J204401"
		SqlStr &= ",tb1.J204402 as tb1_J204402"
		SqlStr &= ",tb1.J204403 as tb1_J204403"
		SqlStr &= ",tb1.J204404 as tb1_J204404"
		SqlStr &= ",tb1.J204405 as tb1_J204405"
		SqlStr &= ",tb1.J204406 as tb1_J204406"
		SqlStr &= ",tb1.J204407 as tb1_J204407"
		SqlStr &= ",tb1.J204408 as tb1_J204408"
		SqlStr &= ",tb1.J204409 as tb1_J204409"
		SqlStr &= ",tb1.J204501 as tb1_J204501"
		SqlStr &= ",tb1.J204502 as tb1_J204502"
		SqlStr &= ",tb1.J204503 as tb1_J204503"
		SqlStr &= ",tb1.J204504 as tb1_J204504"
		SqlStr &= ",tb1.J204505 as tb1_J204505"
		SqlStr &= ",tb1.J204506 as tb1_J204506"
		SqlStr &= ",tb1.J204507 as tb1_J204507"
		SqlStr &= ",tb1.J204508 as tb1_J204508"
		SqlStr &= ",tb1.J204509 as tb1_J204509"
		SqlStr &= ",tb1.J2201 as tb1_J2201"
		SqlStr &= ",tb1.J2205 as tb1_J2205"
		SqlStr &= ",tb1.J234101 as tb1_J234101"
		SqlStr &= ",tb1.J234102 as tb1_J234102"
		SqlStr &= ",tb1.J234103 as tb1_J234103"
		SqlStr &= ",tb1.J234104 as tb1_J234104"
		SqlStr &= ",tb1.J234105 as tb1_J234105"
		SqlStr &= ",tb1.J234106 as tb1_J234106"
		SqlStr &= ",tb1.J234107 as tb1_J234107"
		SqlStr &= ",tb1.J234108 as tb1_J234108"
		SqlStr &= ",tb1.J234109 as tb1_J234109"
		SqlStr &= ",tb1.J234501 as tb1_J234501"
		SqlStr &= ",tb1.J234502 as tb1_J234502"
		SqlStr &= ",tb1.J234503 as tb1_J234503"
		SqlStr &= ",tb1.J234504 as tb1_J234504"
		SqlStr &= ",tb1.J234505 as tb1_J234505"
		SqlStr &= ",tb1.J234506 as tb1_J234506"
		SqlStr &= ",tb1.J234507 as tb1_J234507"
		SqlStr &= ",tb1.J234508 as tb1_J234508"
		SqlStr &= ",tb1.J234509 as tb1_J234509"
		SqlStr &= ",tb1.J2501 as tb1_J2501"
		SqlStr &= ",tb1.J2505 as tb1_J2505"
		SqlStr &= ",tb1.J264101 as tb1_J264101"
		SqlStr &= ",tb1.J264102 as tb1_J264102"
		SqlStr &= ",tb1.J264103 as tb1_J264103"
		SqlStr &= ",tb1.J264104 as tb1_J264104"
		SqlStr &= ",tb1.J264105 as tb1_J264105"
		SqlStr &= ",tb1.J264106 as tb1_J264106"
		SqlStr &= ",tb1.J264107 as tb1_J264107"
		SqlStr &= ",tb1.J264108 as tb1_J264108"
		SqlStr &= ",tb1.J264109 as tb1_J264109"
		SqlStr &= ",tb1.J264501 as tb1_J264501"
		SqlStr &= ",tb1.J264502 as tb1_J264502"
		SqlStr &= ",tb1.J264503 as tb1_J264503"
		SqlStr &= ",tb1.J264504 as tb1_J264504"
		SqlStr &= ",tb1.J264505 as tb1_J264505"
		SqlStr &= ",tb1.J264506 as tb1_J264506"
		SqlStr &= ",tb1.J264507 as tb1_J264507"
		SqlStr &= ",tb1.J264508 as tb1_J264508"
		SqlStr &= ",tb1.J264509 as tb1_J264509"
		SqlStr &= ",tb1.J2801 as tb1_J2801"
		SqlStr &= ",tb1.J2805 as tb1_J2805"
		SqlStr &= " from JISY07011 as tb1"
		' The Date is turned into text with the current culture's date format, and a time part
		' other than midnight is included. The database must read that text as a NENDO value, or
		' no rows match.
		SqlStr &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and "
		SqlStr &= " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and "
		' When gikbn1 is 0, only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. When it is 1, every
		' insurer whose 保険者マスタ row has SEL = 1 is taken. Any other value matches no row, and the
		' method still returns True.
		SqlStr &= " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString & " = 0)" & " or"
		' The subquery must yield at most one row per TCD and HCD. An insurer with no 保険者マスタ row
		' gives NULL here, so that insurer is left out when gikbn1 is 1.
		SqlStr &= " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and  " & " " & gikbn1.ToString & "= 1" & ")" & ")" & " and "
		' Both ends are included: HCD 300 and HCD 887 are selected.
		SqlStr &= " tb1.HCD between 300 and 887 " & " and "
		SqlStr &= " tb1.DIV =" & " 04 "

		Dim Sql2Str As String

		Try
			'ＳＱＬ分作成－更新対象年度
			RS1 = db.ExecuteSql2(SqlStr)
			' An empty selection updates nothing and still counts as success.
			If RS1.HasRows = True Then
				' CDec fails on a database NULL. A NULL in any of the 54 detail columns read below
				' stops the whole run at that row.
				While RS1.Read
					'UPGRADE_WARNING: オブジェクト RS1 の既定のプロパティ を解決できませんでした。'
					Dim vntKey As Date = CDate(RS1.Item("tb1_NENDO"))

					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204101 As Decimal = CDec(RS1.Item("tb1_J204101"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204102 As Decimal = CDec(RS1.Item("tb1_J204102"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204103 As Decimal = CDec(RS1.Item("tb1_J204103"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204104 As Decimal = CDec(RS1.Item("tb1_J204104"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204105 As Decimal = CDec(RS1.Item("tb1_J204105"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204106 As Decimal = CDec(RS1.Item("tb1_J204106"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204107 As Decimal = CDec(RS1.Item("tb1_J204107"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204108 As Decimal = CDec(RS1.Item("tb1_J204108"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204109 As Decimal = CDec(RS1.Item("tb1_J204109"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204501 As Decimal = CDec(RS1.Item("tb1_J204501"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204502 As Decimal = CDec(RS1.Item("tb1_J204502"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204503 As Decimal = CDec(RS1.Item("tb1_J204503"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204504 As Decimal = CDec(RS1.Item("tb1_J204504"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204505 As Decimal = CDec(RS1.Item("tb1_J204505"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204506 As Decimal = CDec(RS1.Item("tb1_J204506"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204507 As Decimal = CDec(RS1.Item("tb1_J204507"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204508 As Decimal = CDec(RS1.Item("tb1_J204508"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J204509 As Decimal = CDec(RS1.Item("tb1_J204509"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234101 As Decimal = CDec(RS1.Item("tb1_J234101"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234102 As Decimal = CDec(RS1.Item("tb1_J234102"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234103 As Decimal = CDec(RS1.Item("tb1_J234103"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234104 As Decimal = CDec(RS1.Item("tb1_J234104"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234105 As Decimal = CDec(RS1.Item("tb1_J234105"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234106 As Decimal = CDec(RS1.Item("tb1_J234106"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234107 As Decimal = CDec(RS1.Item("tb1_J234107"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234108 As Decimal = CDec(RS1.Item("tb1_J234108"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234109 As Decimal = CDec(RS1.Item("tb1_J234109"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234501 As Decimal = CDec(RS1.Item("tb1_J234501"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234502 As Decimal = CDec(RS1.Item("tb1_J234502"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234503 As Decimal = CDec(RS1.Item("tb1_J234503"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234504 As Decimal = CDec(RS1.Item("tb1_J234504"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234505 As Decimal = CDec(RS1.Item("tb1_J234505"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234506 As Decimal = CDec(RS1.Item("tb1_J234506"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234507 As Decimal = CDec(RS1.Item("tb1_J234507"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234508 As Decimal = CDec(RS1.Item("tb1_J234508"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J234509 As Decimal = CDec(RS1.Item("tb1_J234509"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264101 As Decimal = CDec(RS1.Item("tb1_J264101"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264102 As Decimal = CDec(RS1.Item("tb1_J264102"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264103 As Decimal = CDec(RS1.Item("tb1_J264103"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264104 As Decimal = CDec(RS1.Item("tb1_J264104"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264105 As Decimal = CDec(RS1.Item("tb1_J264105"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264106 As Decimal = CDec(RS1.Item("tb1_J264106"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264107 As Decimal = CDec(RS1.Item("tb1_J264107"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264108 As Decimal = CDec(RS1.Item("tb1_J264108"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264109 As Decimal = CDec(RS1.Item("tb1_J264109"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264501 As Decimal = CDec(RS1.Item("tb1_J264501"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264502 As Decimal = CDec(RS1.Item("tb1_J264502"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264503 As Decimal = CDec(RS1.Item("tb1_J264503"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264504 As Decimal = CDec(RS1.Item("tb1_J264504"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264505 As Decimal = CDec(RS1.Item("tb1_J264505"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264506 As Decimal = CDec(RS1.Item("tb1_J264506"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264507 As Decimal = CDec(RS1.Item("tb1_J264507"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264508 As Decimal = CDec(RS1.Item("tb1_J264508"))
					'UPGRADE_WARNING: オブジェクト RS1.Item をバインドするには、新しい RS1.Item が必要です。 詳細については、'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"' をクリックしてください。
					Dim dblMaxCost_J264509 As Decimal = CDec(RS1.Item("tb1_J264509"))


					Sql2Str = "UPDATE JISY07011 SET "
					' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read
					' from the same row. They change only if their text form reads back as a
					' different value.
					Sql2Str &= " NENDO = " & " '" & RS1.Item("tb1_NENDO") & "'"
					Sql2Str &= ",TCD = " & " " & RS1.Item("tb1_TCD")
					Sql2Str &= ",HCD = " & " " & RS1.Item("tb1_HCD")
					Sql2Str &= ",DIV = " & " " & RS1.Item("tb1_DIV")
					Sql2Str &= ",CHKKEY = " & " '" & RS1.Item("tb1_CHKKEY") & "'"
					' Each total is the plain sum of the nine columns ending in 01 to 09. For
					' example, values 100, 200, ..., 900 give J2201 = 4500. The totals enter the
					' SQL text in the current culture's number format.
					Sql2Str &= ",J2201 = " & " " & (dblMaxCost_J204101 + dblMaxCost_J204102 + dblMaxCost_J204103 + dblMaxCost_J204104 + dblMaxCost_J204105 + dblMaxCost_J204106 + dblMaxCost_J204107 + dblMaxCost_J204108 + dblMaxCost_J204109)
					Sql2Str &= ",J2205 = " & " " & (dblMaxCost_J204501 + dblMaxCost_J204502 + dblMaxCost_J204503 + dblMaxCost_J204504 + dblMaxCost_J204505 + dblMaxCost_J204506 + dblMaxCost_J204507 + dblMaxCost_J204508 + dblMaxCost_J204509)
					Sql2Str &= ",J2501 = " & " " & (dblMaxCost_J234101 + dblMaxCost_J234102 + dblMaxCost_J234103 + dblMaxCost_J234104 + dblMaxCost_J234105 + dblMaxCost_J234106 + dblMaxCost_J234107 + dblMaxCost_J234108 + dblMaxCost_J234109)
					Sql2Str &= ",J2505 = " & " " & (dblMaxCost_J234501 + dblMaxCost_J234502 + dblMaxCost_J234503 + dblMaxCost_J234504 + dblMaxCost_J234505 + dblMaxCost_J234506 + dblMaxCost_J234507 + dblMaxCost_J234508 + dblMaxCost_J234509)
					Sql2Str &= ",J2801 = " & " " & (dblMaxCost_J264101 + dblMaxCost_J264102 + dblMaxCost_J264103 + dblMaxCost_J264104 + dblMaxCost_J264105 + dblMaxCost_J264106 + dblMaxCost_J264107 + dblMaxCost_J264108 + dblMaxCost_J264109)
					Sql2Str &= ",J2805 = " & " " & (dblMaxCost_J264501 + dblMaxCost_J264502 + dblMaxCost_J264503 + dblMaxCost_J264504 + dblMaxCost_J264505 + dblMaxCost_J264506 + dblMaxCost_J264507 + dblMaxCost_J264508 + dblMaxCost_J264509)
					' Only the row that was read is updated, found by its PKSEQ.
					Sql2Str &= " where PKSEQ = " & RS1.Item("tb1_PKSEQ") & ";"

					' One statement is sent per row. If a later row fails, this method does not
					' undo the rows already updated.
					db.ExecuteSql(Sql2Str)
				End While
			End If

			' Reached only when every row was processed. On any failure the Catch rethrows, so a
			' caller never sees False from this path.
			Fn = True
		Catch ex As Exception
			' The method name is put in front of the message, and the original exception is kept
			' as the inner exception for its stack trace.
			Throw New System.Exception("J060111Z更51 " & ex.Message, ex)
		Finally
			' The reader is disposed on both success and failure, so it is not left open when an
			' exception leaves the method.
			If RS1 IsNot Nothing Then RS1.Dispose()
		End Try

		Return Fn
	End Function

	''' <summary>
	''' Marks each selected JISY07011 row with SEL = 1 when its year, prefecture and insurer have
	''' fewer than 10 rows in JISY07WK, and with 0 otherwise. Rows outside the selection keep
	''' whatever SEL they already had.
	''' </summary>
	Public Function J060111Z更24(ByVal gikbn1 As Integer) As Boolean
		'ＲＳ定義
		Dim RS1 As OdbcDataReader = Nothing

		Dim Fn As Boolean = False

		Dim SqlStr As String = ""
		SqlStr = "select "
		SqlStr &= " tb1.PKSEQ as tb1_PKSEQ"
		SqlStr &= ",tb1.NENDO as tb1_NENDO"
		SqlStr &= ",tb1.TCD as tb1_TCD"
		SqlStr &= ",tb1.HCD as tb1_HCD"
		SqlStr &= ",tb1.SEL as tb1_SEL"
		SqlStr &= " from JISY07011 as tb1"
		SqlStr &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and "
		SqlStr &= " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and "
		' This filter must stay identical to the one in J060111Z更51, so that both methods touch
		' the same set of rows.
		SqlStr &= " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString & " = 0)" & " or"
		SqlStr &= " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and  " & " " & gikbn1.ToString & "= 1" & ")" & ")" & " and "
		SqlStr &= " tb1.HCD between 300 and 887 " & " and "
		SqlStr &= " tb1.DIV =" & " 04 "

		Dim Sql2Str As String
		Dim dblMaxCost As Decimal

		Try
			'ＳＱＬ分作成－更新対象年度
			RS1 = db.ExecuteSql2(SqlStr)
			If RS1.HasRows = True Then
				While RS1.Read

					'新版追加
					dblMaxCost = Refer2("JISY07WK", "count(NENDO) as cnt", "NENDO = '" & RS1.Item("tb1_NENDO") & "'" _
										 & " And " & "TCD" & " = " & RS1.Item("tb1_TCD") _
										 & " And " & "HCD" & " = " & RS1.Item("tb1_HCD"), "")
					Sql2Str = "UPDATE JISY07011 SET "
					' Threshold example: a count of 9 writes SEL = 1 and a count of 10 writes SEL
					' = 0. This is the SEL column of JISY07011, not the SEL of 保険者マスタ used in the
					' row selection above.
					Sql2Str &= " SEL = " & " " & If(dblMaxCost < 10, 1, 0)
					'新版追加
					Sql2Str &= " where PKSEQ = " & RS1.Item("tb1_PKSEQ") & ";"
					' As in J060111Z更51, each row is updated on its own. A failure part way leaves
					' the earlier rows already marked.
					db.ExecuteSql(Sql2Str)
				End While
			End If

			Fn = True
		Catch ex As Exception
			Throw New System.Exception("J060111Z更24 " & ex.Message, ex)
		Finally
			If RS1 IsNot Nothing Then RS1.Dispose()
		End Try

		Return Fn
	End Function


	''' <summary>
	''' Deletes the JISY07011 rows whose SEL was set to 1. The SEL values present when this runs
	''' decide what is removed. It returns True or throws; False is never returned.
	''' </summary>
	Public Function J060111Z更25(ByVal gikbn1 As Integer) As Boolean

		Dim Fn As Boolean = False

		Dim SqlStr As String = ""
		SqlStr = "  Delete From JISY07011 as tb1 "
		' The delete is limited only by year, prefecture and SEL = 1. The HCD range, DIV and
		' gikbn1 do not narrow it, so any row of that year and prefecture still marked from an
		' earlier J060111Z更24 run is removed too.
		SqlStr &= "  where tb1.NENDO =" & "'" & gﾈﾝﾄﾞ & "'" & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " and tb1.SEL = 1"

		Try
			'ＳＱＬ分作成－更新対象年度
			db.ExecuteSql(SqlStr)

			Fn = True
		Catch ex As Exception
			Throw New System.Exception("J060111Z更25 " & ex.Message, ex)
		End Try

		Return Fn
	End Function

End Class
