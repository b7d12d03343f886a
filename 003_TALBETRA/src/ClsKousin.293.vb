' Ranks the rows of the work table JISY07WK and copies them into numbered slot columns of the
' report table JISY07021. J06022更ST sorts each insurer's work rows by J0041 (largest first) and
' stores each row's position in DIV. J06022更22 blanks slots 01 to 07 of the chosen report rows.
' J06022更23 joins those report rows to the work rows and writes each work row's contract, rate,
' count, unit price and amount into the slot named by its DIV. The three methods share only the
' two tables and the globals for year, prefecture and insurer, and each returns True or throws.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsKousin

	''' <summary>
	''' J06022更ST
	''' </summary><remarks></remarks>
	Public Function J06022更ST() As Boolean
		' 戻り用
		J06022更ST = False
		' Reader over the sorted work table; it stays open while each row's UPDATE runs, and
		' Finally disposes it on every path, including failure.
		Dim myDR As System.Data.Odbc.OdbcDataReader = Nothing

		' 作業域
		Dim myMax As Integer = 0
		' Prefecture and insurer codes of the previous row; both start at 0, so the first row
		' resets the counter unless both of its codes are 0, and in that case the increment from 0
		' also gives 1.
		Dim mySaveTcd As Integer = 0
		Dim mySaveHcd As Integer = 0
		Dim mySQL As String
		Dim myUPD As String

		' The tb1_ aliases built here are the names the myDR.Item lookups below depend on;
		' renaming one breaks the matching lookup at run time, not at compile time.
		mySQL = "select "
		mySQL += " tb1.NENDO as tb1_NENDO"				'年度
		mySQL += ",tb1.TUKI as tb1_TUKI"			        '月
		mySQL += ",tb1.TCD as tb1_TCD"                  '都道府県コード
		mySQL += ",tb1.HCD as tb1_HCD"                  '保険者コード
		mySQL += ",tb1.DIV as tb1_DIV"			        '種別
		mySQL += ",tb1.CHKKEY as tb1_CHKKEY"
		mySQL += ",tb1.J0001 as tb1_J0001"			    '契約期間(開始)
		mySQL += ",tb1.J0002 as tb1_J0002"			    '契約期間(終了)
		mySQL += ",tb1.J0003 as tb1_J0003"			    '負担割合(現役)
		mySQL += ",tb1.J0004 as tb1_J0004"			    '負担割合(一般)
		mySQL += ",tb1.J0040 as tb1_J0040"			    '対象人員（受診延人員）
		mySQL += ",tb1.J0041 as tb1_J0041"			    '件数
		mySQL += ",tb1.J0042 as tb1_J0042"			    '対象者数（実人員）
		mySQL += ",tb1.J0044 as tb1_J0044"			    '単価
		mySQL += ",tb1.J0045 as tb1_J0045"			    '金額
		mySQL += " from JISY07WK as tb1"
		' The sort puts each insurer's rows together, largest J0041 first, with J0001 breaking
		' ties, so the counter becomes a rank; e.g. J0041 values 50, 30, 30 for one insurer give
		' DIV 1, 2, 3, the two 30s ordered by J0001.
		mySQL += " order by tb1.HCD,tb1.J0041 desc,tb1.J0001;"

		Try

			myDR = db.ExecuteSql2(mySQL)

			If myDR.HasRows = True Then

				While myDR.Read = True
					' The counter restarts at 1 whenever TCD or HCD differs from the previous row,
					' and otherwise counts up by one.
					If mySaveTcd <> myDR.Item("tb1_TCD") Or mySaveHcd <> myDR.Item("tb1_HCD") Then
						mySaveTcd = myDR.Item("tb1_TCD")	'都道府県コード
						mySaveHcd = myDR.Item("tb1_HCD")	'保険者コード
						myMax = 1
					Else
						myMax = myMax + 1
					End If

					myUPD = "UPDATE JISY07WK SET "
					myUPD = myUPD + " DIV =  " & myMax
					' The row is found by CHKKEY, not by position, so all work rows sharing a
					' CHKKEY get the same DIV and the last write wins.
					myUPD += " where CHKKEY ='" & SqlText(myDR.Item("tb1_CHKKEY")) & "';"
					db.ExecuteSql(myUPD)

				End While

			End If
			' Also reached when the table is empty, so no rows still counts as success.
			J06022更ST = True
		Catch ex As System.Exception
			' The original exception is kept as the inner exception, and the method-name prefix
			' shows which step failed; False set at the start is never returned, because every
			' failure ends up here and is rethrown.
			Throw New Exception("J06022更ST " & ex.Message, ex)
		Finally
			'*****************
			If myDR IsNot Nothing Then myDR.Dispose()
			'*****************
		End Try
		Exit Function
		'----------------------------
	End Function

	''' <summary>
	''' J06022更22
	''' </summary><remarks></remarks>
	Public Function J06022更22(ByVal gikbn1 As Integer) As Boolean
		' 戻り用
		J06022更22 = False
		Dim myDR As System.Data.Odbc.OdbcDataReader = Nothing

		' 作業域
		Dim mySQL As String
		Dim myUPD As String

		' Only PKSEQ and the key columns are used by the update loop; the slot columns listed here
		' are read but not referenced.
		mySQL = "select "
		mySQL += " tb1.PKSEQ as tb1_PKSEQ"    '連番
		mySQL += ",tb1.NENDO as tb1_NENDO"    '年度
		mySQL += ",tb1.TUKI as tb1_TUKI"    '月
		mySQL += ",tb1.TCD as tb1_TCD"    '都道府県コード
		mySQL += ",tb1.HCD as tb1_HCD"    '保険者コード
		mySQL += ",tb1.DIV as tb1_DIV"    '種別
		mySQL += ",tb1.CHKKEY as tb1_CHKKEY"
		mySQL += ",tb1.J200101 as tb1_J200101"    '対象者数
		mySQL += ",tb1.J200102 as tb1_J200102"    '対象者数
		mySQL += ",tb1.J200103 as tb1_J200103"    '対象者数
		mySQL += ",tb1.J200104 as tb1_J200104"    '対象者数
		mySQL += ",tb1.J200105 as tb1_J200105"    '対象者数
		mySQL += ",tb1.J200106 as tb1_J200106"    '対象者数
		mySQL += ",tb1.J200107 as tb1_J200107"    '対象者数
		mySQL += ",tb1.J200201 as tb1_J200201"    '高血圧
		mySQL += ",tb1.J200202 as tb1_J200202"    '高血圧
		mySQL += ",tb1.J200203 as tb1_J200203"    '高血圧
		mySQL += ",tb1.J200204 as tb1_J200204"    '高血圧
		mySQL += ",tb1.J200205 as tb1_J200205"    '高血圧
		mySQL += ",tb1.J200206 as tb1_J200206"    '高血圧
		mySQL += ",tb1.J200207 as tb1_J200207"    '高血圧
		mySQL += ",tb1.J200301 as tb1_J200301"    '糖尿病
		mySQL += ",tb1.J200302 as tb1_J200302"    '糖尿病
		mySQL += ",tb1.J200303 as tb1_J200303"    '糖尿病
		mySQL += ",tb1.J200304 as tb1_J200304"    '糖尿病
		mySQL += ",tb1.J200305 as tb1_J200305"    '糖尿病
		mySQL += ",tb1.J200306 as tb1_J200306"    '糖尿病
		mySQL += ",tb1.J200307 as tb1_J200307"    '糖尿病
		mySQL += ",tb1.J200401 as tb1_J200401"    '脂質異常症
		mySQL += ",tb1.J200402 as tb1_J200402"    '脂質異常症
		mySQL += ",tb1.J200403 as tb1_J200403"    '脂質異常症
		mySQL += ",tb1.J200404 as tb1_J200404"    '脂質異常症
		mySQL += ",tb1.J200405 as tb1_J200405"    '脂質異常症
		mySQL += ",tb1.J200406 as tb1_J200406"    '脂質異常症
		mySQL += ",tb1.J200407 as tb1_J200407"    '脂質異常症
		mySQL += ",tb1.J204001 as tb1_J204001"    '受診延人員
		mySQL += ",tb1.J204002 as tb1_J204002"    '受診延人員
		mySQL += ",tb1.J204003 as tb1_J204003"    '受診延人員
		mySQL += ",tb1.J204004 as tb1_J204004"    '受診延人員
		mySQL += ",tb1.J204005 as tb1_J204005"    '受診延人員
		mySQL += ",tb1.J204006 as tb1_J204006"    '受診延人員
		mySQL += ",tb1.J204007 as tb1_J204007"    '受診延人員
		mySQL += ",tb1.J204101 as tb1_J204101"    '件数
		mySQL += ",tb1.J204102 as tb1_J204102"    '件数
		mySQL += ",tb1.J204103 as tb1_J204103"    '件数
		mySQL += ",tb1.J204104 as tb1_J204104"    '件数
		mySQL += ",tb1.J204105 as tb1_J204105"    '件数
		mySQL += ",tb1.J204106 as tb1_J204106"    '件数
		mySQL += ",tb1.J204107 as tb1_J204107"    '件数
		mySQL += ",tb1.J204401 as tb1_J204401"    '受診延人員
		mySQL += ",tb1.J204402 as tb1_J204402"    '受診延人員
		mySQL += ",tb1.J204403 as tb1_J204403"    '受診延人員
		mySQL += ",tb1.J204404 as tb1_J204404"    '受診延人員
		mySQL += ",tb1.J204405 as tb1_J204405"    '受診延人員
		mySQL += ",tb1.J204406 as tb1_J204406"    '受診延人員
		mySQL += ",tb1.J204407 as tb1_J204407"    '受診延人員
		mySQL += ",tb1.J204501 as tb1_J204501"    '件数
		mySQL += ",tb1.J204502 as tb1_J204502"    '件数
		mySQL += ",tb1.J204503 as tb1_J204503"    '件数
		mySQL += ",tb1.J204504 as tb1_J204504"    '件数
		mySQL += ",tb1.J204505 as tb1_J204505"    '件数
		mySQL += ",tb1.J204506 as tb1_J204506"    '件数
		mySQL += ",tb1.J204507 as tb1_J204507"    '件数
		mySQL += " from JISY07021 as tb1"
		' gikbn1 is pasted in as a literal, so 0 picks only insurer gﾎｹﾝｼｬﾊﾞﾝｼﾞｳ and 1 picks every
		' insurer in the prefecture whose 保険者マスタ SEL is 1. Any other value matches no row, and the
		' method still returns True. Only DIV 1 rows are touched.
		mySQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and " & _
			" ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString() & "= 1)) " & " and " & " tb1.DIV = 01 "  '法定報告
		Try

			myDR = db.ExecuteSql2(mySQL)

			If myDR.HasRows = True Then

				While myDR.Read = True
					' The key columns are written back with their own values. For suffixes 01–07,
					' the text slots J2001xx–J2004xx and J2040xx become empty strings and the
					' numeric J2041xx, J2044xx and J2045xx become 0. When J06022更23 runs after
					' this, any slot it does not fill is left empty or zero.
					myUPD = "UPDATE JISY07021 SET "
					myUPD += " NENDO =  '" & SqlText(myDR.Item("tb1_NENDO")) & "'"
					myUPD += ",TCD =  " & myDR.Item("tb1_TCD")
					myUPD += ",HCD =  " & myDR.Item("tb1_HCD")
					myUPD += ",DIV =  " & myDR.Item("tb1_DIV")
					myUPD += ",CHKKEY =  '" & SqlText(myDR.Item("tb1_CHKKEY")) & "'"
					myUPD += ",J200101 =  ''"
					myUPD += ",J200102 =  ''"
					myUPD += ",J200103 =  ''"
					myUPD += ",J200104 =  ''"
					myUPD += ",J200105 =  ''"
					myUPD += ",J200106 =  ''"
					myUPD += ",J200107 =  ''"
					myUPD += ",J200201 =  ''"
					myUPD += ",J200202 =  ''"
					myUPD += ",J200203 =  ''"
					myUPD += ",J200204 =  ''"
					myUPD += ",J200205 =  ''"
					myUPD += ",J200206 =  ''"
					myUPD += ",J200207 =  ''"
					myUPD += ",J200301 =  ''"
					myUPD += ",J200302 =  ''"
					myUPD += ",J200303 =  ''"
					myUPD += ",J200304 =  ''"
					myUPD += ",J200305 =  ''"
					myUPD += ",J200306 =  ''"
					myUPD += ",J200307 =  ''"
					myUPD += ",J200401 =  ''"
					myUPD += ",J200402 =  ''"
					myUPD += ",J200403 =  ''"
					myUPD += ",J200404 =  ''"
					myUPD += ",J200405 =  ''"
					myUPD += ",J200406 =  ''"
					myUPD += ",J200407 =  ''"
					myUPD += ",J204001 =  ''"
					myUPD += ",J204002 =  ''"
					myUPD += ",J204003 =  ''"
					myUPD += ",J204004 =  ''"
					myUPD += ",J204005 =  ''"
					myUPD += ",J204006 =  ''"
					myUPD += ",J204007 =  ''"
					myUPD += ",J204101 =  " & 0
					myUPD += ",J204102 =  " & 0
					myUPD += ",J204103 =  " & 0
					myUPD += ",J204104 =  " & 0
					myUPD += ",J204105 =  " & 0
					myUPD += ",J204106 =  " & 0
					myUPD += ",J204107 =  " & 0
					myUPD += ",J204401 =  " & 0
					myUPD += ",J204402 =  " & 0
					myUPD += ",J204403 =  " & 0
					myUPD += ",J204404 =  " & 0
					myUPD += ",J204405 =  " & 0
					myUPD += ",J204406 =  " & 0
					myUPD += ",J204407 =  " & 0
					myUPD += ",J204501 =  " & 0
					myUPD += ",J204502 =  " & 0
					myUPD += ",J204503 =  " & 0
					myUPD += ",J204504 =  " & 0
					myUPD += ",J204505 =  " & 0
					myUPD += ",J204506 =  " & 0
					myUPD += ",J204507 =  " & 0
					' PKSEQ targets exactly the row just read.
					myUPD += " where PKSEQ = " & myDR.Item("tb1_PKSEQ") & ";"
					db.ExecuteSql(myUPD)

				End While

			End If
			J06022更22 = True
		Catch ex As System.Exception
			Throw New Exception("J06022更22 " & ex.Message, ex)
		Finally
			'*****************
			If myDR IsNot Nothing Then myDR.Dispose()
			'*****************
		End Try
		Exit Function
		'----------------------------
	End Function

	''' <summary>
	''' J06022更23
	''' </summary><remarks></remarks>
	Public Function J06022更23(ByVal gikbn1 As Integer) As Boolean
		' 戻り用
		J06022更23 = False
		Dim myDR As System.Data.Odbc.OdbcDataReader = Nothing

		' 作業域
		Dim mySQL As String
		Dim myUPD As String
		' Count and unit price are held as Decimal, so the amount product below is computed in
		' decimal arithmetic.
		Dim myJ0041 As Decimal
		Dim myJ0044 As Decimal

		mySQL = "select "
		mySQL += " tb1.PKSEQ as tb1_PKSEQ"    '連番
		mySQL += ",tb1.NENDO as tb1_NENDO"    '年度
		mySQL += ",tb1.TUKI as tb1_TUKI"    '月
		mySQL += ",tb1.TCD as tb1_TCD"    '都道府県コード
		mySQL += ",tb1.HCD as tb1_HCD"    '保険者コード
		mySQL += ",tb1.DIV as tb1_DIV"    '種別
		mySQL += ",tb1.CHKKEY as tb1_CHKKEY"
		mySQL += ",tb1.J200101 as tb1_J200101"    '対象者数
		mySQL += ",tb1.J200102 as tb1_J200102"    '対象者数
		mySQL += ",tb1.J200103 as tb1_J200103"    '対象者数
		mySQL += ",tb1.J200104 as tb1_J200104"    '対象者数
		mySQL += ",tb1.J200105 as tb1_J200105"    '対象者数
		mySQL += ",tb1.J200106 as tb1_J200106"    '対象者数
		mySQL += ",tb1.J200107 as tb1_J200107"    '対象者数
		mySQL += ",tb1.J200201 as tb1_J200201"    '高血圧
		mySQL += ",tb1.J200202 as tb1_J200202"    '高血圧
		mySQL += ",tb1.J200203 as tb1_J200203"    '高血圧
		mySQL += ",tb1.J200204 as tb1_J200204"    '高血圧
		mySQL += ",tb1.J200205 as tb1_J200205"    '高血圧
		mySQL += ",tb1.J200206 as tb1_J200206"    '高血圧
		mySQL += ",tb1.J200207 as tb1_J200207"    '高血圧
		mySQL += ",tb1.J200301 as tb1_J200301"    '糖尿病
		mySQL += ",tb1.J200302 as tb1_J200302"    '糖尿病
		mySQL += ",tb1.J200303 as tb1_J200303"    '糖尿病
		mySQL += ",tb1.J200304 as tb1_J200304"    '糖尿病
		mySQL += ",tb1.J200305 as tb1_J200305"    '糖尿病
		mySQL += ",tb1.J200306 as tb1_J200306"    '糖尿病
		mySQL += ",tb1.J200307 as tb1_J200307"    '糖尿病
		mySQL += ",tb1.J200401 as tb1_J200401"    '脂質異常症
		mySQL += ",tb1.J200402 as tb1_J200402"    '脂質異常症
		mySQL += ",tb1.J200403 as tb1_J200403"    '脂質異常症
		mySQL += ",tb1.J200404 as tb1_J200404"    '脂質異常症
		mySQL += ",tb1.J200405 as tb1_J200405"    '脂質異常症
		mySQL += ",tb1.J200406 as tb1_J200406"    '脂質異常症
		mySQL += ",tb1.J200407 as tb1_J200407"    '脂質異常症
		mySQL += ",tb1.J204001 as tb1_J204001"    '受診延人員
		mySQL += ",tb1.J204002 as tb1_J204002"    '受診延人員
		mySQL += ",tb1.J204003 as tb1_J204003"    '受診延人員
		mySQL += ",tb1.J204004 as tb1_J204004"    '受診延人員
		mySQL += ",tb1.J204005 as tb1_J204005"    '受診延人員
		mySQL += ",tb1.J204006 as tb1_J204006"    '受診延人員
		mySQL += ",tb1.J204007 as tb1_J204007"    '受診延人員
		mySQL += ",tb1.J204101 as tb1_J204101"    '件数
		mySQL += ",tb1.J204102 as tb1_J204102"    '件数
		mySQL += ",tb1.J204103 as tb1_J204103"    '件数
		mySQL += ",tb1.J204104 as tb1_J204104"    '件数
		mySQL += ",tb1.J204105 as tb1_J204105"    '件数
		mySQL += ",tb1.J204106 as tb1_J204106"    '件数
		mySQL += ",tb1.J204107 as tb1_J204107"    '件数
		mySQL += ",tb1.J204401 as tb1_J204401"    '受診延人員
		mySQL += ",tb1.J204402 as tb1_J204402"    '受診延人員
		mySQL += ",tb1.J204403 as tb1_J204403"    '受診延人員
		mySQL += ",tb1.J204404 as tb1_J204404"    '受診延人員
		mySQL += ",tb1.J204405 as tb1_J204405"    '受診延人員
		mySQL += ",tb1.J204406 as tb1_J204406"    '受診延人員
		mySQL += ",tb1.J204407 as tb1_J204407"    '受診延人員
		mySQL += ",tb1.J204501 as tb1_J204501"    '件数
		mySQL += ",tb1.J204502 as tb1_J204502"    '件数
		mySQL += ",tb1.J204503 as tb1_J204503"    '件数
		mySQL += ",tb1.J204504 as tb1_J204504"    '件数
		mySQL += ",tb1.J204505 as tb1_J204505"    '件数
		mySQL += ",tb1.J204506 as tb1_J204506"    '件数
		mySQL += ",tb1.J204507 as tb1_J204507"    '件数
		mySQL += ",tb2.DIV as tb2_DIV"                    '事業区分
		mySQL += ",tb2.J0001 as tb2_J0001"                '契約期間(開始)
		mySQL += ",tb2.J0002 as tb2_J0002"                '契約期間(終了)
		mySQL += ",tb2.J0003 as tb2_J0003"                '負担割合(現役)
		mySQL += ",tb2.J0004 as tb2_J0004"                '負担割合(一般)
		mySQL += ",tb2.J0040 as tb2_J0040"                '対象人員（受診延人員）
		mySQL += ",tb2.J0041 as tb2_J0041"                '件数
		mySQL += ",tb2.J0044 as tb2_J0044"                '単価
		mySQL += " from JISY07021 as tb1"
		mySQL += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
		' The year, prefecture, insurer and gikbn1 rules are the same as in J06022更22. tb2.DIV <=
		' 7 limits the join to the seven slots the report table has, so ranks 8 and above from
		' J06022更ST are skipped. A report row with several matching work rows comes back once per
		' work row, and each pass fills a different slot.
		mySQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & _
			gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and " & _
			" ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString() & "= 1))" & _
			" and " & " tb1.NENDO = tb2.NENDO " & " and " & " tb1.TCD = tb2.TCD " & " and " & " tb1.HCD = tb2.HCD " & _
			" and  tb2.DIV <= 7  " & " and " & _
			" tb1.DIV = 01"    '法定報告
		Try

			myDR = db.ExecuteSql2(mySQL)

			If myDR.HasRows = True Then

				While myDR.Read = True
					myJ0041 = CDec(myDR.Item("tb2_J0041"))
					' The unit price is rounded with cm.Round(…, 4, 0) before it is stored and
					' before it is multiplied, so the stored amount is built from the stored unit
					' price rather than the raw one.
					myJ0044 = cm.Round(CDec(myDR.Item("tb2_J0044")), 4, 0)
					myUPD = "UPDATE JISY07021 SET "
					myUPD += " NENDO =  '" & SqlText(myDR.Item("tb1_NENDO")) & "'"
					myUPD += ",TCD =  " & myDR.Item("tb1_TCD")
					myUPD += ",HCD =  " & myDR.Item("tb1_HCD")
					myUPD += ",DIV =  " & myDR.Item("tb1_DIV")
					myUPD += ",CHKKEY =  '" & SqlText(myDR.Item("tb1_CHKKEY")) & "'"
					Dim codeV As Integer
					' The work row's DIV picks the slot; "d2" pads it to two digits, e.g. 3
					' becomes "03", so "J2041" & "03" names column J204103.
					codeV = CInt(myDR.Item("tb2_DIV"))
					' The text values are quoted through SqlText, while the Decimal values below
					' are appended unquoted as numbers.
					myUPD += ",J2001" & codeV.ToString("d2") & "=" & "'" & SqlText(myDR.Item("tb2_J0001")) & "'"
					myUPD += ",J2002" & codeV.ToString("d2") & "=" & "'" & SqlText(myDR.Item("tb2_J0002")) & "'"
					myUPD += ",J2003" & codeV.ToString("d2") & "=" & "'" & SqlText(myDR.Item("tb2_J0003")) & "'"
					myUPD += ",J2004" & codeV.ToString("d2") & "=" & "'" & SqlText(myDR.Item("tb2_J0004")) & "'"
					myUPD += ",J2040" & codeV.ToString("d2") & "=" & "'" & SqlText(myDR.Item("tb2_J0040")) & "'"
					myUPD += ",J2041" & codeV.ToString("d2") & "=" & myJ0041
					myUPD += ",J2044" & codeV.ToString("d2") & "=" & myJ0044
					' Amount is count times the rounded unit price, rounded with cm.Round(…, 0,
					' 1); e.g. a count of 12 and a rounded unit price of 250.5 give a product of
					' 3006 before rounding.
					myUPD += ",J2045" & codeV.ToString("d2") & "=" & cm.Round(myJ0041 * myJ0044, 0, 1)
					myUPD += " where PKSEQ = " & myDR.Item("tb1_PKSEQ") & ";"
					' Each UPDATE touches only the one slot for this work row, so updates for
					' other slots of the same PKSEQ do not overwrite each other.
					db.ExecuteSql(myUPD)

				End While

			End If
			' Returned even when the join finds nothing, leaving the report rows as J06022更22 left
			' them.
			J06022更23 = True
		Catch ex As System.Exception
			' The inner exception is kept with the method-name prefix, as in the other two
			' methods.
			Throw New Exception("J06022更23 " & ex.Message, ex)
		Finally
			'*****************
			If myDR IsNot Nothing Then myDR.Dispose()
			'*****************
		End Try
		Exit Function
		'----------------------------
	End Function

End Class
