' Rebuilds one summary row in JBNB for the year in gﾈﾝﾄﾞ and the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, made from
' the JISNB rows of that year and code. The J columns are summed over HCD 001 to 887, counting
' only the HCD values whose 報告マスタ entry has J_ADD = 1. The existing HCD 0 row for the same year
' and code is deleted first, and then one HCD 0 row is inserted. When nothing matches, only the
' delete runs. The function either returns True or throws.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsSumm

	''' <summary>
	''' JBB0集3
	''' </summary>
	Public Function JBB0集3() As Boolean
		' Declared outside the Try so that the Finally block can dispose it whichever path is
		' taken.
		Dim tb1DR As OdbcDataReader = Nothing
		Dim mySQL As String
		Dim sql1 As String
		Dim sql2 As String

		' 開始=========================================
		JBB0集3 = False
		' Concatenated into the insert unquoted, so the SQL text carries the literal 03.
		Dim DIV = "03"
		' The check key is the four-digit year, six zeros, the code padded to two digits and the
		' suffix 00003; a code of 5 contributes "05".
		Dim TUKISAMARITYOUTAI As String = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "00003"

		'データ初期化
		mySQL = "delete from JBNB"
		' The number 000 is 0, the same HCD the insert writes, so running the method again
		' replaces the summary row instead of adding a second one.
		mySQL += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = 000;"

		'★集計
		sql1 = "select "
		' Each output column gets a tb1_ alias, which the reader fields below are looked up by.
		sql1 += " NENDO as tb1_NENDO "
		sql1 += ",TCD   as tb1_TCD "
		sql1 += ",sum(J0011) as tb1_J0011"
		sql1 += ",sum(J0012) as tb1_J0012"
		sql1 += ",sum(J0013) as tb1_J0013"
		sql1 += ",sum(J0014) as tb1_J0014"
		sql1 += ",sum(J0021) as tb1_J0021"
		sql1 += ",sum(J0022) as tb1_J0022"
		sql1 += ",sum(J0023) as tb1_J0023"
		sql1 += ",sum(J0024) as tb1_J0024"
		sql1 += ",sum(J0031) as tb1_J0031"
		sql1 += ",sum(J0032) as tb1_J0032"
		sql1 += ",sum(J0033) as tb1_J0033"
		sql1 += ",sum(J0034) as tb1_J0034"
		sql1 += ",sum(J0041) as tb1_J0041"
		sql1 += ",sum(J0042) as tb1_J0042"
		sql1 += ",sum(J0043) as tb1_J0043"
		sql1 += ",sum(J0044) as tb1_J0044"
		sql1 += ",sum(J0051) as tb1_J0051"
		sql1 += ",sum(J0052) as tb1_J0052"
		sql1 += ",sum(J0053) as tb1_J0053"
		sql1 += ",sum(J0054) as tb1_J0054"
		sql1 += ",sum(J0061) as tb1_J0061"
		sql1 += ",sum(J0062) as tb1_J0062"
		sql1 += ",sum(J0063) as tb1_J0063"
		sql1 += ",sum(J0064) as tb1_J0064"
		sql1 += ",sum(J0071) as tb1_J0071"
		sql1 += ",sum(J0072) as tb1_J0072"
		sql1 += ",sum(J0073) as tb1_J0073"
		sql1 += ",sum(J0074) as tb1_J0074"
		sql1 += ",sum(J0081) as tb1_J0081"
		sql1 += ",sum(J0082) as tb1_J0082"
		sql1 += ",sum(J0083) as tb1_J0083"
		sql1 += ",sum(J0084) as tb1_J0084"
		sql1 += ",sum(J0091) as tb1_J0091"
		sql1 += ",sum(J0092) as tb1_J0092"
		sql1 += ",sum(J0093) as tb1_J0093"
		sql1 += ",sum(J0094) as tb1_J0094"
		sql1 += ",sum(J0101) as tb1_J0101"
		sql1 += ",sum(J0102) as tb1_J0102"
		sql1 += ",sum(J0103) as tb1_J0103"
		sql1 += ",sum(J0104) as tb1_J0104"
		sql1 += " from JISNB as tb1"
		' The range 001 to 887 leaves out HCD 0, so the summary row is never summed into itself.
		' Grouping by year and code under a filter that fixes both gives at most one result row.
		sql1 += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
			+ " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
			+ " and  tb1.HCD between 001 and 887 " _
			+ " and   (select J_ADD from 報告マスタ where " _
			+ " TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" _
			+ " group by nendo, tcd;"

		Try

			' Executes the aggregate query; the reader stays open until the Finally block.
			tb1DR = db.ExecuteSql2(sql1)
			' Empty case: when no JISNB row passes the filters, the Else branch runs.
			If tb1DR.HasRows = True Then

				'最初の1レコードを読込
				tb1DR.Read()

				' Holding each summed value in a variable lets it be written once and also used in
				' its group's derived fifth column.
				Dim J0011 As Decimal
				Dim J0012 As Decimal
				Dim J0013 As Decimal
				Dim J0014 As Decimal
				Dim J0021 As Decimal
				Dim J0022 As Decimal
				Dim J0023 As Decimal
				Dim J0024 As Decimal
				Dim J0031 As Decimal
				Dim J0032 As Decimal
				Dim J0033 As Decimal
				Dim J0034 As Decimal
				Dim J0041 As Decimal
				Dim J0042 As Decimal
				Dim J0043 As Decimal
				Dim J0044 As Decimal
				Dim J0051 As Decimal
				Dim J0052 As Decimal
				Dim J0053 As Decimal
				Dim J0054 As Decimal
				Dim J0061 As Decimal
				Dim J0062 As Decimal
				Dim J0063 As Decimal
				Dim J0064 As Decimal
				Dim J0071 As Decimal
				Dim J0072 As Decimal
				Dim J0073 As Decimal
				Dim J0074 As Decimal
				Dim J0081 As Decimal
				Dim J0082 As Decimal
				Dim J0083 As Decimal
				Dim J0084 As Decimal
				Dim J0091 As Decimal
				Dim J0092 As Decimal
				Dim J0093 As Decimal
				Dim J0094 As Decimal
				Dim J0101 As Decimal
				Dim J0102 As Decimal
				Dim J0103 As Decimal
				Dim J0104 As Decimal

				' Each aggregate is converted to Decimal before it is concatenated into the insert
				' text.
				J0011 = CDec(tb1DR!tb1_J0011)
				J0012 = CDec(tb1DR!tb1_J0012)
				J0013 = CDec(tb1DR!tb1_J0013)
				J0014 = CDec(tb1DR!tb1_J0014)
				J0021 = CDec(tb1DR!tb1_J0021)
				J0022 = CDec(tb1DR!tb1_J0022)
				J0023 = CDec(tb1DR!tb1_J0023)
				J0024 = CDec(tb1DR!tb1_J0024)
				J0031 = CDec(tb1DR!tb1_J0031)
				J0032 = CDec(tb1DR!tb1_J0032)
				J0033 = CDec(tb1DR!tb1_J0033)
				J0034 = CDec(tb1DR!tb1_J0034)
				J0041 = CDec(tb1DR!tb1_J0041)
				J0042 = CDec(tb1DR!tb1_J0042)
				J0043 = CDec(tb1DR!tb1_J0043)
				J0044 = CDec(tb1DR!tb1_J0044)
				J0051 = CDec(tb1DR!tb1_J0051)
				J0052 = CDec(tb1DR!tb1_J0052)
				J0053 = CDec(tb1DR!tb1_J0053)
				J0054 = CDec(tb1DR!tb1_J0054)
				J0061 = CDec(tb1DR!tb1_J0061)
				J0062 = CDec(tb1DR!tb1_J0062)
				J0063 = CDec(tb1DR!tb1_J0063)
				J0064 = CDec(tb1DR!tb1_J0064)
				J0071 = CDec(tb1DR!tb1_J0071)
				J0072 = CDec(tb1DR!tb1_J0072)
				J0073 = CDec(tb1DR!tb1_J0073)
				J0074 = CDec(tb1DR!tb1_J0074)
				J0081 = CDec(tb1DR!tb1_J0081)
				J0082 = CDec(tb1DR!tb1_J0082)
				J0083 = CDec(tb1DR!tb1_J0083)
				J0084 = CDec(tb1DR!tb1_J0084)
				J0091 = CDec(tb1DR!tb1_J0091)
				J0092 = CDec(tb1DR!tb1_J0092)
				J0093 = CDec(tb1DR!tb1_J0093)
				J0094 = CDec(tb1DR!tb1_J0094)
				J0101 = CDec(tb1DR!tb1_J0101)
				J0102 = CDec(tb1DR!tb1_J0102)
				J0103 = CDec(tb1DR!tb1_J0103)
				J0104 = CDec(tb1DR!tb1_J0104)

				'INSERT文の組立
				sql2 = "insert into JBNB("
				' The insert lists ten groups of five columns: the four summed values, then one
				' derived value.
				sql2 += "  NENDO"
				sql2 += " ,TUKI"
				sql2 += " ,TCD"
				sql2 += " ,HCD"
				sql2 += " ,DIV"
				sql2 += " ,CHKKEY"
				sql2 += " ,JB0011"
				sql2 += " ,JB0012"
				sql2 += " ,JB0013"
				sql2 += " ,JB0014"
				sql2 += " ,JB0015"
				sql2 += " ,JB0021"
				sql2 += " ,JB0022"
				sql2 += " ,JB0023"
				sql2 += " ,JB0024"
				sql2 += " ,JB0025"
				sql2 += " ,JB0031"
				sql2 += " ,JB0032"
				sql2 += " ,JB0033"
				sql2 += " ,JB0034"
				sql2 += " ,JB0035"
				sql2 += " ,JB0041"
				sql2 += " ,JB0042"
				sql2 += " ,JB0043"
				sql2 += " ,JB0044"
				sql2 += " ,JB0045"
				sql2 += " ,JB0051"
				sql2 += " ,JB0052"
				sql2 += " ,JB0053"
				sql2 += " ,JB0054"
				sql2 += " ,JB0055"
				sql2 += " ,JB0061"
				sql2 += " ,JB0062"
				sql2 += " ,JB0063"
				sql2 += " ,JB0064"
				sql2 += " ,JB0065"
				sql2 += " ,JB0071"
				sql2 += " ,JB0072"
				sql2 += " ,JB0073"
				sql2 += " ,JB0074"
				sql2 += " ,JB0075"
				sql2 += " ,JB0081"
				sql2 += " ,JB0082"
				sql2 += " ,JB0083"
				sql2 += " ,JB0084"
				sql2 += " ,JB0085"
				sql2 += " ,JB0091"
				sql2 += " ,JB0092"
				sql2 += " ,JB0093"
				sql2 += " ,JB0094"
				sql2 += " ,JB0095"
				sql2 += " ,JB0101"
				sql2 += " ,JB0102"
				sql2 += " ,JB0103"
				sql2 += " ,JB0104"
				sql2 += " ,JB0105"
				sql2 += ")"
				sql2 += " values("
				sql2 += " '" & tb1DR!tb1_NENDO & "'"
				' TUKI is stored as null and HCD as 0, which marks this row as the summary for the
				' whole year and code.
				sql2 += ",null"
				sql2 += "," & tb1DR!tb1_TCD
				sql2 += "," & 0
				sql2 += "," & DIV
				sql2 += ",'" & TUKISAMARITYOUTAI & "'"
				sql2 += "," & J0011
				sql2 += "," & J0012
				sql2 += "," & J0013
				sql2 += "," & J0014
				' The fifth value is first minus second plus third plus fourth; sums of 10, 3, 2
				' and 1 give 10.
				sql2 += "," & (J0011 - J0012 + J0013 + J0014)
				sql2 += "," & J0021
				sql2 += "," & J0022
				sql2 += "," & J0023
				sql2 += "," & J0024
				sql2 += "," & (J0021 - J0022 + J0023 + J0024)
				sql2 += "," & J0031
				sql2 += "," & J0032
				sql2 += "," & J0033
				sql2 += "," & J0034
				sql2 += "," & (J0031 - J0032 + J0033 + J0034)
				sql2 += "," & J0041
				sql2 += "," & J0042
				sql2 += "," & J0043
				sql2 += "," & J0044
				sql2 += "," & (J0041 - J0042 + J0043 + J0044)
				sql2 += "," & J0051
				sql2 += "," & J0052
				sql2 += "," & J0053
				sql2 += "," & J0054
				sql2 += "," & (J0051 - J0052 + J0053 + J0054)
				sql2 += "," & J0061
				sql2 += "," & J0062
				sql2 += "," & J0063
				sql2 += "," & J0064
				sql2 += "," & (J0061 - J0062 + J0063 + J0064)
				sql2 += "," & J0071
				sql2 += "," & J0072
				sql2 += "," & J0073
				sql2 += "," & J0074
				sql2 += "," & (J0071 - J0072 + J0073 + J0074)
				sql2 += "," & J0081
				sql2 += "," & J0082
				sql2 += "," & J0083
				sql2 += "," & J0084
				sql2 += "," & (J0081 - J0082 + J0083 + J0084)
				sql2 += "," & J0091
				sql2 += "," & J0092
				sql2 += "," & J0093
				sql2 += "," & J0094
				sql2 += "," & (J0091 - J0092 + J0093 + J0094)
				sql2 += "," & J0101
				sql2 += "," & J0102
				sql2 += "," & J0103
				sql2 += "," & J0104
				sql2 += "," & (J0101 - J0102 + J0103 + J0104)
				sql2 += ");"

				'データクリア
				Call db.ExecuteSql(mySQL)
				' The delete runs before the insert, so at most one HCD 0 row exists for this key
				' once both statements have run.
				Call db.ExecuteSql(sql2)
			Else
				' With no source rows, the old summary is still removed so that no stale total is
				' left behind.
				Call db.ExecuteSql(mySQL)
			End If
			' Reached only when no exception was raised, because the Catch always rethrows.
			JBB0集3 = True
		Catch ex As Exception
			' Adds the method name to the message and keeps the original exception as the inner
			' exception.
			Throw New Exception("JBB0集3 " & ex.Message, ex)
		Finally
			If tb1DR IsNot Nothing Then
				' Releases the reader whether the queries succeeded or failed.
				tb1DR.Dispose()
			End If

		End Try

	End Function

End Class
