' Fills in the derived columns of the JISY08KF731 summary rows for one year, prefecture and KBN
' value. It reads each matching row, looks up its J0017 rate and descriptive columns in JISY08F111
' and a rate in 基礎率, computes the amounts, and writes them back row by row through UPDATEs keyed
' by PKSEQ.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc

Partial Public Class ClsKousin

	'受給情報種別

	'============================================================================
	'　実行日：2007/03/07
	'　概  要：銘柄別集計表に計算項目を設定する
	'　機  能：
	'　適  用：
	'　注  意：
	'　復帰値：
	'　参  照：
	'============================================================================
#Region "銘柄別集計表に計算項目を設定する"
	''' <summary>
	''' gikbn1 = 0 limits the rows to the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. gikbn1 = 1 takes every
	''' insurer whose 保険者マスタ SEL flag is 1. Returns True on success and throws a wrapped exception
	''' on failure.
	''' </summary>
	Function J070321F更1(ByVal gikbn1 As Int32, ByVal g区分 As String) As Boolean
		Dim dr As OdbcDataReader = Nothing
		Dim Sql As String
		Dim U_Sql As String

		Dim 年度 As Date
		Dim 総医療費 As Decimal
		Dim 標準一部負担金相当額 As Decimal
		Dim 食事療養費 As Decimal
		Dim 療養の給付相当額差額調整額 As Decimal
		Dim 当該年度高額療養費不足公費充当払戻額 As Decimal
		Dim 高額療養相当額 As Decimal
		Dim 療養相当額 As Decimal
		' Written to J0019 and chosen by the row's DIV string, compared as text. "01" to "09" take
		' 療養相当額, "10" to "18" take 総医療費計, and any other value, such as "20", takes 高額療養相当額.
		Dim 療養給付相当額 As Decimal

		Dim 高額療養費算定対象額 As Decimal
		Dim 療養費算定対象額 As Decimal
		Dim 総医療費計 As Decimal
		Dim 率 As Decimal

		' Stays False only if an exception escapes, and the Catch block rethrows in that case.
		J070321F更1 = False

		Sql = "select "
		Sql += " tb1.PKSEQ as tb1_PKSEQ"
		Sql += ",tb1.NENDO as tb1_NENDO"
		Sql += ",tb1.TUKI as tb1_TUKI"
		Sql += ",tb1.TCD as tb1_TCD"
		Sql += ",tb1.HCD as tb1_HCD"
		Sql += ",tb1.DIV as tb1_DIV"
		Sql += ",tb1.KBN as tb1_KBN"
		Sql += ",tb1.CHKKEY as tb1_CHKKEY"
		Sql += ",tb1.J0001 as tb1_J0001"
		Sql += ",tb1.J0002 as tb1_J0002"
		Sql += ",tb1.J0003 as tb1_J0003"
		Sql += ",tb1.J0004 as tb1_J0004"
		Sql += ",tb1.J0010 as tb1_J0010"
		Sql += ",tb1.J0011 as tb1_J0011"
		Sql += ",tb1.J0012 as tb1_J0012"
		Sql += ",tb1.J0013 as tb1_J0013"
		Sql += ",tb1.J0014 as tb1_J0014"
		Sql += ",tb1.J0015 as tb1_J0015"
		Sql += ",tb1.J0016 as tb1_J0016"
		Sql += ",tb1.J0017 as tb1_J0017"
		Sql += ",tb1.J0018 as tb1_J0018"
		Sql += ",tb1.J0019 as tb1_J0019"
		Sql += " from JISY08KF731 as tb1"
		' Only HCD values from 300 to 887 are processed. g区分 has its quotes doubled before being
		' placed in the SQL, while the other values are concatenated directly.
		Sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
					& " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
					& "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" _
					& " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " _
					& " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString + "= 1)) " _
					& " and  tb1.HCD between 300 and 887  and  tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

		Try
			' DataReader作成
			dr = db.ExecuteSql2(Sql)
			' With no matching rows the loop is skipped and the function still returns True.
			If dr.HasRows Then
				Do While dr.Read()
					年度 = dr("tb1_NENDO")
					総医療費 = dr("tb1_J0011")
					標準一部負担金相当額 = dr("tb1_J0012")
					食事療養費 = dr("tb1_J0014")
					療養の給付相当額差額調整額 = dr("tb1_J0015")
					当該年度高額療養費不足公費充当払戻額 = dr("tb1_J0016")

					高額療養費算定対象額 = cm.Round(Refer2("JISY08F111", "J0017", _
								"NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV") _
								, ""), 4, 0)
					療養費算定対象額 = cm.Round((総医療費 - 食事療養費) * 高額療養費算定対象額, 0, 1)

					' Skipping the division when 総医療費 equals 食事療養費 avoids dividing by zero. For
					' example, 1000 - 100 = 900, and 720 + J0016 of 0 gives 720 / 900 = 0.8, which
					' is then multiplied by 療養費算定対象額.
					If (総医療費 - 食事療養費) = 0 Then
						総医療費計 = 0
					Else
						総医療費計 = cm.Round(cm.Round((cm.Round((総医療費 - 食事療養費) * 8 / 10, 0, 1) + 当該年度高額療養費不足公費充当払戻額) / (総医療費 - 食事療養費), 8, 0) * 療養費算定対象額, 0, 1)
					End If
					高額療養相当額 = cm.Round(標準一部負担金相当額 * 高額療養費算定対象額, 0, 1)

					率 = cm.Round(Refer2("基礎率", "率", "年度 = '" & 年度 & "' And 区分コード = 13", ""), 8, 0)

					療養相当額 = cm.Round(療養費算定対象額 * 8 / 10, 0, 1) + cm.Round(療養費算定対象額 * 率, 0, 1)

					療養給付相当額 = If(dr("tb1_DIV") >= "01" And dr("tb1_DIV") <= "09", 療養相当額, If(dr("tb1_DIV") >= "10" And dr("tb1_DIV") <= "18", 総医療費計, 高額療養相当額))

					' J0001 to J0004 and J0010 are copied from JISY08F111 as quoted text. Doubling
					' the quotes keeps values that contain apostrophes valid SQL.
					U_Sql = "UPDATE JISY08KF731 SET "
					U_Sql += " J0001 =  " & "'" & Refer("JISY08F111", "J0001", _
								"NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), "").Replace("'", "''") & "'"
					U_Sql += ",J0002 =  " & "'" & Refer("JISY08F111", "J0002", _
								"NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), "").Replace("'", "''") & "'"
					U_Sql += ",J0003 =  " & "'" & Refer("JISY08F111", "J0003", _
								"NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), "").Replace("'", "''") & "'"
					U_Sql += ",J0004 =  " & "'" & Refer("JISY08F111", "J0004", _
								"NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), "").Replace("'", "''") & "'"
					U_Sql += ",J0010 =  " & "'" & Refer("JISY08F111", "J0010", _
								"NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), "").Replace("'", "''") & "'"
					' J0013 is J0011 minus J0012, J0014 and J0015 of the same row.
					U_Sql += ",J0013 =  " & 総医療費 - 標準一部負担金相当額 - 食事療養費 - 療養の給付相当額差額調整額
					U_Sql += ",J0017 =  " & 高額療養費算定対象額
					U_Sql += ",J0018 =  " & 療養費算定対象額
					U_Sql += ",J0019 =  " & 療養給付相当額
					U_Sql += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
					' Each row is updated immediately while the reader is still open, so an error
					' partway through leaves the earlier rows already written.
					db.ExecuteSql(U_Sql)
				Loop
			End If

			J070321F更1 = True
			Exit Function

		Catch ex As Exception
			' The message is prefixed with the function name and g区分 to identify the failing run,
			' and the original exception is kept as the inner exception.
			Throw New Exception("J070321F更1(" & g区分 & ") " & ex.Message, ex)
		Finally
			' Runs on both the success and failure paths, so the reader is released even when an
			' exception is thrown.
			If dr IsNot Nothing Then
				dr.Dispose()
			End If
		End Try

	End Function

#End Region


End Class
