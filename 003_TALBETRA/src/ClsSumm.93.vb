' Adds the values of each qualifying detail row of JISY0813 into the HCD 999 row of JB06011 for
' the current year and TCD, then recalculates that row's derived sums. An outer reader lists one
' row per matching detail record, and each of these rows carries the target PKSEQ. For each one, a
' second reader re-fetches the current JB06011 row, the new values are computed in Decimal locals,
' and a single UPDATE writes them back before the next detail row is read. Every detail row for
' the same NENDO and TCD points at the same target row, so the updates accumulate, and the re-read
' is what lets each pass see the previous pass's totals.
Imports System.Data.Odbc



Partial Public Class ClsSumm

#Region "★JB.61 計算式項目４"
	''' <summary>
	''' Returns True once every matching detail row has been added. Any error is rethrown, so the
	''' initial False is never what the caller receives.
	''' </summary>
	Public Function JB61集4() As Boolean
		Dim odbcDR As OdbcDataReader = Nothing
		Dim odbcDR_U As OdbcDataReader = Nothing
		JB61集4 = False
		Dim Sql As String

		'計算式項目４
		Sql = "select "
		Sql &= " tb1.PKSEQ as tb1_PKSEQ"
		Sql &= ",tb2.J0021 as tb2_J0021"
		Sql &= ",tb2.J0018 as tb2_J0018"
		Sql &= ",tb2.J0019 as tb2_J0019"
		Sql &= ",tb2.J0017 as tb2_J0017"
		Sql &= ",tb2.J0025 as tb2_J0025"
		Sql &= ",tb2.J0028 as tb2_J0028"
		Sql &= ",tb2.J0038 as tb2_J0038"
		Sql &= ",tb2.J0048 as tb2_J0048"
		Sql &= ",tb2.J0049 as tb2_J0049"
		Sql &= ",tb2.J0047 as tb2_J0047"
		Sql &= ",tb2.J0058 as tb2_J0058"
		Sql &= ",tb2.J0059 as tb2_J0059"
		Sql &= ",tb2.J0057 as tb2_J0057"
		Sql &= ",tb2.J0039 as tb2_J0039"
		Sql &= ",tb2.J0037 as tb2_J0037"
		Sql &= " from JB06011 as tb1"
		Sql &= " inner join JISY0813 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
		' Targets only the HCD 999 row of JB06011. It takes only JISY0813 rows whose HCD is 1 to
		' 299 and whose 報告マスタ entry for the same TCD and HCD has J_ADD = 1. NENDO is quoted with
		' single quotes doubled, and the TCD value is inserted as an unquoted number.
		Sql &= "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' " & _
				" and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD = 999" & _
				" and  tb1.NENDO = tb2.NENDO " & _
				" and  tb1.TCD = tb2.TCD " & _
				" and  tb2.HCD between 001 and 299 " & _
				" and  " &
				" (select J_ADD from 報告マスタ where " &
				" TCD = tb2.TCD " &
				" and  HCD = tb2.HCD)  = 1"

		Try
			odbcDR = db.ExecuteSql2(Sql)
			If odbcDR.HasRows = True Then
				' Each row here is one detail record to add. With several detail records, the same
				' target PKSEQ appears repeatedly and the UPDATE below runs once per record.
				Do Until odbcDR.Read = False
					Sql = "select "
					Sql &= " tb1.NENDO as tb1_NENDO"
					Sql &= ",tb1.TCD as tb1_TCD"
					Sql &= ",tb1.HCD as tb1_HCD"
					Sql &= ",tb1.DIV as tb1_DIV"
					Sql &= ",tb1.CHKKEY as tb1_CHKKEY"
					Sql &= ",tb1.JB0011 as tb1_JB0011"
					Sql &= ",tb1.JB0012 as tb1_JB0012"
					Sql &= ",tb1.JB0013 as tb1_JB0013"
					Sql &= ",tb1.JB0021 as tb1_JB0021"
					Sql &= ",tb1.JB0022 as tb1_JB0022"
					Sql &= ",tb1.JB0023 as tb1_JB0023"
					Sql &= ",tb1.JB0024 as tb1_JB0024"
					Sql &= ",tb1.JB0025 as tb1_JB0025"
					Sql &= ",tb1.JB0026 as tb1_JB0026"
					Sql &= ",tb1.JB0028 as tb1_JB0028"
					Sql &= ",tb1.JB0031 as tb1_JB0031"
					Sql &= ",tb1.JB0032 as tb1_JB0032"
					Sql &= ",tb1.JB0033 as tb1_JB0033"
					Sql &= ",tb1.JB0034 as tb1_JB0034"
					Sql &= ",tb1.JB0035 as tb1_JB0035"
					Sql &= ",tb1.JB0036 as tb1_JB0036"
					Sql &= ",tb1.JB0038 as tb1_JB0038"
					Sql &= ",tb1.JB0043 as tb1_JB0043"
					Sql &= ",tb1.JB0044 as tb1_JB0044"
					Sql &= ",tb1.JB0045 as tb1_JB0045"
					Sql &= ",tb1.JB0046 as tb1_JB0046"
					Sql &= ",tb1.JB0047 as tb1_JB0047"
					Sql &= ",tb1.JB0048 as tb1_JB0048"
					Sql &= ",tb1.JB0051 as tb1_JB0051"
					Sql &= ",tb1.JB0052 as tb1_JB0052"
					Sql &= ",tb1.JB0053 as tb1_JB0053"
					Sql &= ",tb1.JB0054 as tb1_JB0054"
					Sql &= ",tb1.JB0055 as tb1_JB0055"
					Sql &= ",tb1.JB0056 as tb1_JB0056"
					Sql &= ",tb1.JB0057 as tb1_JB0057"
					Sql &= ",tb1.JB0058 as tb1_JB0058"
					Sql &= ",tb1.JB0061 as tb1_JB0061"
					Sql &= ",tb1.JB0062 as tb1_JB0062"
					Sql &= ",tb1.JB0063 as tb1_JB0063"
					Sql &= ",tb1.JB0064 as tb1_JB0064"
					Sql &= ",tb1.JB0065 as tb1_JB0065"
					Sql &= ",tb1.JB0066 as tb1_JB0066"
					Sql &= ",tb1.JB0067 as tb1_JB0067"
					Sql &= ",tb1.JB0068 as tb1_JB0068"
					Sql &= ",tb1.JB0071 as tb1_JB0071"
					Sql &= ",tb1.JB0072 as tb1_JB0072"
					Sql &= ",tb1.JB0073 as tb1_JB0073"
					Sql &= ",tb1.JB0081 as tb1_JB0081"
					Sql &= ",tb1.JB0082 as tb1_JB0082"
					Sql &= ",tb1.JB0083 as tb1_JB0083"
					Sql &= ",tb1.JB0091 as tb1_JB0091"
					Sql &= ",tb1.JB0092 as tb1_JB0092"
					Sql &= ",tb1.JB0093 as tb1_JB0093"
					Sql &= " from JB06011 as tb1"
					' Reads the target row fresh by PKSEQ instead of taking its columns from the
					' outer query, so the sums start from the values written by the previous pass
					' of this loop.
					Sql &= " where PKSEQ = " & odbcDR.Item("tb1_PKSEQ") & ";"
					odbcDR_U = db.ExecuteSql2(Sql)
					odbcDR_U.Read()
					'計算
					Dim J_I0021 As Decimal
					' J0021 of the detail row picks the branch. Zero adds J0018, J0019 and J0017
					' into JB0011 to JB0013, while non-zero adds them into JB0021 to JB0023
					' instead, and the other group keeps its current value. IIf evaluates both
					' arms, so both sums are computed either way.
					J_I0021 = CDec(odbcDR.Item("tb2_J0021"))
					Dim JB0011 As Decimal
					JB0011 = CDec(IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0011") + odbcDR.Item("tb2_J0018")), odbcDR_U.Item("tb1_JB0011")))
					Dim JB0012 As Decimal
					JB0012 = CDec(IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0012") + odbcDR.Item("tb2_J0019")), odbcDR_U.Item("tb1_JB0012")))
					Dim JB0013 As Decimal
					JB0013 = CDec(IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0013") + odbcDR.Item("tb2_J0017")), odbcDR_U.Item("tb1_JB0013")))
					Dim JB0021 As Decimal
					JB0021 = CDec(IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0021") + odbcDR.Item("tb2_J0018")), odbcDR_U.Item("tb1_JB0021")))
					Dim JB0022 As Decimal
					JB0022 = CDec(IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0022") + odbcDR.Item("tb2_J0019")), odbcDR_U.Item("tb1_JB0022")))
					Dim JB0023 As Decimal
					JB0023 = CDec(IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0023") + odbcDR.Item("tb2_J0017")), odbcDR_U.Item("tb1_JB0023")))
					Dim JB0024 As Decimal
					' Example: J0021 = 7, J0025 = 2 and current JB0024 = 10 gives 10 + (7 - 2) =
					' 15. When J0021 is 0, JB0024 stays at 10.
					JB0024 = CDec(IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0024") + (odbcDR.Item("tb2_J0021") - odbcDR.Item("tb2_J0025"))), odbcDR_U.Item("tb1_JB0024")))
					Dim JB0025 As Decimal
					' JB0025 is read but not changed; the UPDATE only copies it into column
					' JB0035.
					JB0025 = CDec(odbcDR_U.Item("tb1_JB0025"))
					Dim JB0026 As Decimal
					JB0026 = CDec(IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0026") + odbcDR.Item("tb2_J0028")), odbcDR_U.Item("tb1_JB0026")))
					Dim JB0028 As Decimal
					JB0028 = CDec(IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0028") + odbcDR.Item("tb2_J0038")), odbcDR_U.Item("tb1_JB0028")))

					' From here the local names do not match the columns they come from. JB0031 to
					' JB0036 hold the new values of columns JB0043 to JB0048, JB0038 and JB0043
					' hold new JB0051 and JB0052, and JB0044 to JB0051 hold new JB0053 to JB0058.
					' The UPDATE writes each value to its source column, so the totals below use
					' the new source values.
					Dim JB0031 As Decimal
					JB0031 = CDec(IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0043") + odbcDR.Item("tb2_J0048")), odbcDR_U.Item("tb1_JB0043")))
					Dim JB0032 As Decimal
					JB0032 = CDec(IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0044") + odbcDR.Item("tb2_J0049")), odbcDR_U.Item("tb1_JB0044")))
					Dim JB0033 As Decimal
					JB0033 = CDec(IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0045") + odbcDR.Item("tb2_J0047")), odbcDR_U.Item("tb1_JB0045")))
					Dim JB0034 As Decimal
					JB0034 = CDec(IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0046") + odbcDR.Item("tb2_J0058")), odbcDR_U.Item("tb1_JB0046")))
					Dim JB0035 As Decimal
					JB0035 = CDec(IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0047") + odbcDR.Item("tb2_J0059")), odbcDR_U.Item("tb1_JB0047")))
					Dim JB0036 As Decimal
					JB0036 = CDec(IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0048") + odbcDR.Item("tb2_J0057")), odbcDR_U.Item("tb1_JB0048")))
					Dim JB0038 As Decimal
					JB0038 = CDec(IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0051") + odbcDR.Item("tb2_J0039")), odbcDR_U.Item("tb1_JB0051")))
					Dim JB0043 As Decimal
					JB0043 = CDec(IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0052") + odbcDR.Item("tb2_J0037")), odbcDR_U.Item("tb1_JB0052")))
					Dim JB0044 As Decimal
					JB0044 = CDec(IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0053") + odbcDR.Item("tb2_J0048")), odbcDR_U.Item("tb1_JB0053")))
					Dim JB0045 As Decimal
					JB0045 = CDec(IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0054") + odbcDR.Item("tb2_J0049")), odbcDR_U.Item("tb1_JB0054")))
					Dim JB0046 As Decimal
					JB0046 = CDec(IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0055") + odbcDR.Item("tb2_J0047")), odbcDR_U.Item("tb1_JB0055")))
					Dim JB0047 As Decimal
					JB0047 = CDec(IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0056") + odbcDR.Item("tb2_J0058")), odbcDR_U.Item("tb1_JB0056")))
					Dim JB0048 As Decimal
					JB0048 = CDec(IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0057") + odbcDR.Item("tb2_J0059")), odbcDR_U.Item("tb1_JB0057")))
					Dim JB0051 As Decimal
					JB0051 = CDec(IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0058") + odbcDR.Item("tb2_J0057")), odbcDR_U.Item("tb1_JB0058")))

					' Grand-total parts: JB00611 to JB00613 are the same sums written to JB0071 to
					' JB0073, and JB00621 to JB00623 are the same as JB0081 to JB0083. They are
					' kept separately so that JB0091 to JB0093 can add the two groups.
					Dim JB00611 As Decimal = JB0011 + JB0031 + JB0034
					Dim JB00612 As Decimal = JB0012 + JB0032 + JB0035
					Dim JB00613 As Decimal = JB0013 + JB0033 + JB0036
					Dim JB00621 As Decimal = JB0021 + JB0026 + JB0028 + JB0044 + JB0047
					Dim JB00622 As Decimal = JB0022 + JB0038 + JB0045 + JB0048
					Dim JB00623 As Decimal = JB0023 + JB0043 + JB0046 + JB0051


					' The SET list repeats the IIf expressions used for the locals, so each stored
					' base column equals the local its totals were built from. Values are
					' concatenated as text, so their string form must be a valid SQL number.
					Sql = "UPDATE JB06011 SET "
					Sql &= " JB0011 =  " & IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0011") + odbcDR.Item("tb2_J0018")), odbcDR_U.Item("tb1_JB0011"))
					Sql &= ",JB0012 =  " & IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0012") + odbcDR.Item("tb2_J0019")), odbcDR_U.Item("tb1_JB0012"))
					Sql &= ",JB0013 =  " & IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0013") + odbcDR.Item("tb2_J0017")), odbcDR_U.Item("tb1_JB0013"))
					Sql &= ",JB0021 =  " & IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0021") + odbcDR.Item("tb2_J0018")), odbcDR_U.Item("tb1_JB0021"))
					Sql &= ",JB0022 =  " & IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0022") + odbcDR.Item("tb2_J0019")), odbcDR_U.Item("tb1_JB0022"))
					Sql &= ",JB0023 =  " & IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0023") + odbcDR.Item("tb2_J0017")), odbcDR_U.Item("tb1_JB0023"))
					Sql &= ",JB0024 =  " & IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0024") + (odbcDR.Item("tb2_J0021") - odbcDR.Item("tb2_J0025"))), odbcDR_U.Item("tb1_JB0024"))
					Sql &= ",JB0026 =  " & IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0026") + odbcDR.Item("tb2_J0028")), odbcDR_U.Item("tb1_JB0026"))
					Sql &= ",JB0028 =  " & IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0028") + odbcDR.Item("tb2_J0038")), odbcDR_U.Item("tb1_JB0028"))
					' JB0031 to JB0033 add the two branch groups, so they include the detail
					' amount whichever branch J0021 chose. For example, JB0011 105 and JB0021 40
					' store 145.
					Sql &= ",JB0031 =  " & (JB0011 + JB0021)
					Sql &= ",JB0032 =  " & (JB0012 + JB0022)
					Sql &= ",JB0033 =  " & (JB0013 + JB0023)
					Sql &= ",JB0034 =  " & JB0024
					Sql &= ",JB0035 =  " & JB0025
					Sql &= ",JB0036 =  " & JB0026
					Sql &= ",JB0038 =  " & JB0028
					Sql &= ",JB0043 =  " & IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0043") + odbcDR.Item("tb2_J0048")), odbcDR_U.Item("tb1_JB0043"))
					Sql &= ",JB0044 =  " & IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0044") + odbcDR.Item("tb2_J0049")), odbcDR_U.Item("tb1_JB0044"))
					Sql &= ",JB0045 =  " & IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0045") + odbcDR.Item("tb2_J0047")), odbcDR_U.Item("tb1_JB0045"))
					Sql &= ",JB0046 =  " & IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0046") + odbcDR.Item("tb2_J0058")), odbcDR_U.Item("tb1_JB0046"))
					Sql &= ",JB0047 =  " & IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0047") + odbcDR.Item("tb2_J0059")), odbcDR_U.Item("tb1_JB0047"))
					Sql &= ",JB0048 =  " & IIf(J_I0021 = 0, (odbcDR_U.Item("tb1_JB0048") + odbcDR.Item("tb2_J0057")), odbcDR_U.Item("tb1_JB0048"))
					Sql &= ",JB0051 =  " & IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0051") + odbcDR.Item("tb2_J0039")), odbcDR_U.Item("tb1_JB0051"))
					Sql &= ",JB0052 =  " & IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0052") + odbcDR.Item("tb2_J0037")), odbcDR_U.Item("tb1_JB0052"))
					Sql &= ",JB0053 =  " & IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0053") + odbcDR.Item("tb2_J0048")), odbcDR_U.Item("tb1_JB0053"))
					Sql &= ",JB0054 =  " & IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0054") + odbcDR.Item("tb2_J0049")), odbcDR_U.Item("tb1_JB0054"))
					Sql &= ",JB0055 =  " & IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0055") + odbcDR.Item("tb2_J0047")), odbcDR_U.Item("tb1_JB0055"))
					Sql &= ",JB0056 =  " & IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0056") + odbcDR.Item("tb2_J0058")), odbcDR_U.Item("tb1_JB0056"))
					Sql &= ",JB0057 =  " & IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0057") + odbcDR.Item("tb2_J0059")), odbcDR_U.Item("tb1_JB0057"))
					Sql &= ",JB0058 =  " & IIf(J_I0021 <> 0, (odbcDR_U.Item("tb1_JB0058") + odbcDR.Item("tb2_J0057")), odbcDR_U.Item("tb1_JB0058"))
					' JB0061 and JB0062 take the new JB0051 and JB0052. JB0063 to JB0068 add the
					' new JB0043 to JB0048 pairwise to the new JB0053 to JB0058.
					Sql &= ",JB0061 =  " & JB0038
					Sql &= ",JB0062 =  " & JB0043
					Sql &= ",JB0063 =  " & (JB0031 + JB0044)
					Sql &= ",JB0064 =  " & (JB0032 + JB0045)
					Sql &= ",JB0065 =  " & (JB0033 + JB0046)
					Sql &= ",JB0066 =  " & (JB0034 + JB0047)
					Sql &= ",JB0067 =  " & (JB0035 + JB0048)
					Sql &= ",JB0068 =  " & (JB0036 + JB0051)
					Sql &= ",JB0071 =  " & (JB0011 + JB0031 + JB0034)
					Sql &= ",JB0072 =  " & (JB0012 + JB0032 + JB0035)
					Sql &= ",JB0073 =  " & (JB0013 + JB0033 + JB0036)
					Sql &= ",JB0081 =  " & (JB0021 + JB0026 + JB0028 + JB0044 + JB0047)
					Sql &= ",JB0082 =  " & (JB0022 + JB0038 + JB0045 + JB0048)
					Sql &= ",JB0083 =  " & (JB0023 + JB0043 + JB0046 + JB0051)
					' Overall totals, for example JB0091 = (JB0011 + new JB0043 + new JB0046) +
					' (JB0021 + JB0026 + JB0028 + new JB0053 + new JB0056).
					Sql &= ",JB0091 =  " & (JB00611 + JB00621)
					Sql &= ",JB0092 =  " & (JB00612 + JB00622)
					Sql &= ",JB0093 =  " & (JB00613 + JB00623)

					Sql &= " where PKSEQ = " & odbcDR.Item("tb1_PKSEQ") & ";"
					' The write must finish before the next outer row, because that row's re-read
					' depends on it. The per-row reader is disposed here so the next pass can open
					' a new one.
					db.ExecuteSql(Sql)
					odbcDR_U.Dispose()
				Loop
			End If
			JB61集4 = True
		Catch ex As Exception
			' Prefixes the method name to the message and keeps the original exception as the
			' inner one, so callers can see which step failed.
			Throw New Exception("JB61集4 " & ex.Message, ex)
		Finally
			' Covers a failure partway through a pass, when the per-row reader was opened but not
			' yet disposed in the loop.
			If odbcDR_U IsNot Nothing Then
				odbcDR_U.Dispose()
			End If
			If odbcDR IsNot Nothing Then
				odbcDR.Dispose()
			End If
		End Try
	End Function
#End Region


End Class
