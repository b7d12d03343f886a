' Six near-identical exporters each read one group of numeric columns from JISY081公 for the year
' pﾈﾝﾄﾞ and the number pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, limited to HCD 999, and append them as comma-separated
' lines to the file at pPATH in code page 932. Each line starts with a key made of the four-digit
' year, the two-digit TCD, the fixed digit "9" and a two-digit record ID ("05" through "10"),
' followed by the column values in select order. All six share the class fields OUTCNT and JISCNT:
' OUTCNT is reset at the start of each call and counts that call's lines, and the total is then
' added to JISCNT. Because the file is opened for appending, calling several of these on one path
' stacks their record groups in call order.
Imports System.IO
Partial Public Class FPDCLASSjH30
	''' <summary>
	''' Writes the "05" record group: nine values, J0041 through J0049, per matching row.
	''' </summary>
	Public Function J07011公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
		Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
		Dim sSQL As String = ""
		Dim S As String = ""
		Dim Fﾌｧｲﾙ出力Open As Boolean = False
		Dim F出力OK As Boolean = False
		sSQL = "select "
		sSQL &= " tb1.NENDO As tb1_NENDO"
		sSQL &= ",tb1.TCD As tb1_TCD"
		sSQL &= ",tb1.J0041 As tb1_J0041"
		sSQL &= ",tb1.J0042 As tb1_J0042"
		sSQL &= ",tb1.J0043 As tb1_J0043"
		sSQL &= ",tb1.J0044 As tb1_J0044"
		sSQL &= ",tb1.J0045 As tb1_J0045"
		sSQL &= ",tb1.J0046 As tb1_J0046"
		sSQL &= ",tb1.J0047 As tb1_J0047"
		sSQL &= ",tb1.J0048 As tb1_J0048"
		sSQL &= ",tb1.J0049 As tb1_J0049"
		sSQL &= " from JISY081公 As tb1 "
		' The year is quoted as a literal with single quotes doubled, while the number goes
		' through Val and so is always a bare number: "13" gives 13, "13ab" gives 13 and "abc"
		' gives 0.
		sSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
		J07011公FD05 = False
		' Code page 932 is Shift_JIS. Append is True, so existing content at pPATH is kept and a
		' missing file is created. This constructor runs outside the Try, so an error opening the
		' file propagates without the method-name prefix.
		Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
		Dim swFile As New System.IO.StreamWriter(pPATH, True, enc)
		' Both flags are set only once the writer exists. The Finally checks Fﾌｧｲﾙ出力Open to close
		' the writer when the Try exits before its own Close.
		Fﾌｧｲﾙ出力Open = True
		F出力OK = True
		Try
			' OUTCNT is a shared class field. Resetting it here makes the Finally add only this
			' call's lines to JISCNT.
			OUTCNT = 0
			RS = dbj.ExecuteSql2(sSQL)
			' With no matching rows nothing is written and OUTCNT stays 0. The file keeps its old
			' content, or is left empty if the writer just created it.
			If RS.HasRows Then
				Do Until RS.Read = False
					Dim w学校年度 As Date = RS("tb1_NENDO")
					' The year comes from parsing NENDO's text with the current culture and
					' keeping only four digits, so a NENDO of 2023-04-01 gives "2023".
					Dim w学校年度表示 As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
					' Val returns a Double, and the "00" format pads it to at least two digits:
					' TCD 5 gives "05" and 13 gives "13", but 123 stays "123" and makes the key
					' one character longer.
					Dim w統数府県番号 As String = Val(RS("tb1_TCD")).ToString("00")
					Dim wサブID As String = "9"
					Dim wID As String = "05"
					S = ""
					' Worked key: year 2023, TCD 13, sub ID "9" and ID "05" give "202313905". Each
					' column then adds "," and its Val result, for example "202313905,12,0,...".
					S &= w学校年度表示 & w統数府県番号 & wサブID & wID
					S &= "," & Val(RS("tb1_J0041"))
					S &= "," & Val(RS("tb1_J0042"))
					S &= "," & Val(RS("tb1_J0043"))
					S &= "," & Val(RS("tb1_J0044"))
					S &= "," & Val(RS("tb1_J0045"))
					S &= "," & Val(RS("tb1_J0046"))
					S &= "," & Val(RS("tb1_J0047"))
					S &= "," & Val(RS("tb1_J0048"))
					S &= "," & Val(RS("tb1_J0049"))
					swFile.WriteLine(CNM_CUT(S))
					' OUTCNT is incremented only after WriteLine returns, so if a later row fails
					' it still counts just the lines already written.
					OUTCNT = OUTCNT + 1
				Loop
			End If
			' Closing here flushes the buffered lines. Clearing the flag then stops the Finally
			' from closing the writer a second time.
			swFile.Close()
			Fﾌｧｲﾙ出力Open = False
		Catch ex As Exception
			' The method name is prefixed to the message and the original is kept as
			' InnerException, so a caller can tell which record group failed.
			Throw New Exception("J07011公FD05 " & ex.Message, ex)
		Finally
			If Fﾌｧｲﾙ出力Open = True Then
				swFile.Close()
			End If
			If F出力OK = False And OUTCNT = 0 And File.Exists(pPATH) Then
				File.Delete(pPATH)
			Else
				' JISCNT grows by this call's OUTCNT. After an exception this still includes the
				' lines written before the failure.
				JISCNT = JISCNT + OUTCNT
			End If
			' The reader is disposed last, after the file has been handled, whether or not an
			' exception occurred.
			If RS IsNot Nothing Then
				RS.Dispose()
			End If
		End Try
		' This line is reached only when no exception escaped, so a normal return is always True.
		J07011公FD05 = True
	End Function
	''' <summary>
	''' Same flow as J07011公FD05, but writes record ID "06" with nine values, J0051 through J0059.
	''' </summary>
	Public Function J07011公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
		Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
		Dim sSQL As String = ""
		Dim S As String = ""
		Dim Fﾌｧｲﾙ出力Open As Boolean = False
		Dim F出力OK As Boolean = False
		sSQL = "select "
		sSQL &= " tb1.NENDO As tb1_NENDO"
		sSQL &= ",tb1.TCD As tb1_TCD"
		sSQL &= ",tb1.J0051 As tb1_J0051"
		sSQL &= ",tb1.J0052 As tb1_J0052"
		sSQL &= ",tb1.J0053 As tb1_J0053"
		sSQL &= ",tb1.J0054 As tb1_J0054"
		sSQL &= ",tb1.J0055 As tb1_J0055"
		sSQL &= ",tb1.J0056 As tb1_J0056"
		sSQL &= ",tb1.J0057 As tb1_J0057"
		sSQL &= ",tb1.J0058 As tb1_J0058"
		sSQL &= ",tb1.J0059 As tb1_J0059"
		sSQL &= " from JISY081公 As tb1 "
		sSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
		J07011公FD06 = False
		Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
		Dim swFile As New System.IO.StreamWriter(pPATH, True, enc)
		Fﾌｧｲﾙ出力Open = True
		F出力OK = True
		Try
			OUTCNT = 0
			RS = dbj.ExecuteSql2(sSQL)
			If RS.HasRows Then
				Do Until RS.Read = False
					Dim w学校年度 As Date = RS("tb1_NENDO")
					Dim w学校年度表示 As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
					Dim w統数府県番号 As String = Val(RS("tb1_TCD")).ToString("00")
					Dim wサブID As String = "9"
					Dim wID As String = "06"
					S = ""
					S &= w学校年度表示 & w統数府県番号 & wサブID & wID
					S &= "," & Val(RS("tb1_J0051"))
					S &= "," & Val(RS("tb1_J0052"))
					S &= "," & Val(RS("tb1_J0053"))
					S &= "," & Val(RS("tb1_J0054"))
					S &= "," & Val(RS("tb1_J0055"))
					S &= "," & Val(RS("tb1_J0056"))
					S &= "," & Val(RS("tb1_J0057"))
					S &= "," & Val(RS("tb1_J0058"))
					S &= "," & Val(RS("tb1_J0059"))
					' Each line carries the key plus nine values, so it has ten comma-separated
					' fields.
					swFile.WriteLine(CNM_CUT(S))
					OUTCNT = OUTCNT + 1
				Loop
			End If
			swFile.Close()
			Fﾌｧｲﾙ出力Open = False
		Catch ex As Exception
			Throw New Exception("J07011公FD06 " & ex.Message, ex)
		Finally
			If Fﾌｧｲﾙ出力Open = True Then
				swFile.Close()
			End If
			If F出力OK = False And OUTCNT = 0 And File.Exists(pPATH) Then
				File.Delete(pPATH)
			Else
				JISCNT = JISCNT + OUTCNT
			End If
			If RS IsNot Nothing Then
				RS.Dispose()
			End If
		End Try
		J07011公FD06 = True
	End Function
	''' <summary>
	''' Same flow, but writes record ID "07" with only three values, J0061 to J0063, so each line
	''' has four fields.
	''' </summary>
	Public Function J07011公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
		Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
		Dim sSQL As String = ""
		Dim S As String = ""
		Dim Fﾌｧｲﾙ出力Open As Boolean = False
		Dim F出力OK As Boolean = False
		sSQL = "select "
		sSQL &= " tb1.NENDO As tb1_NENDO"
		sSQL &= ",tb1.TCD As tb1_TCD"
		sSQL &= ",tb1.J0061 As tb1_J0061"
		sSQL &= ",tb1.J0062 As tb1_J0062"
		sSQL &= ",tb1.J0063 As tb1_J0063"
		sSQL &= " from JISY081公 As tb1 "
		sSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
		J07011公FD07 = False
		Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
		Dim swFile As New System.IO.StreamWriter(pPATH, True, enc)
		Fﾌｧｲﾙ出力Open = True
		F出力OK = True
		Try
			OUTCNT = 0
			RS = dbj.ExecuteSql2(sSQL)
			If RS.HasRows Then
				Do Until RS.Read = False
					Dim w学校年度 As Date = RS("tb1_NENDO")
					Dim w学校年度表示 As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
					Dim w統数府県番号 As String = Val(RS("tb1_TCD")).ToString("00")
					Dim wサブID As String = "9"
					Dim wID As String = "07"
					S = ""
					S &= w学校年度表示 & w統数府県番号 & wサブID & wID
					S &= "," & Val(RS("tb1_J0061"))
					S &= "," & Val(RS("tb1_J0062"))
					S &= "," & Val(RS("tb1_J0063"))
					swFile.WriteLine(CNM_CUT(S))
					OUTCNT = OUTCNT + 1
				Loop
			End If
			swFile.Close()
			Fﾌｧｲﾙ出力Open = False
		Catch ex As Exception
			Throw New Exception("J07011公FD07 " & ex.Message, ex)
		Finally
			If Fﾌｧｲﾙ出力Open = True Then
				swFile.Close()
			End If
			If F出力OK = False And OUTCNT = 0 And File.Exists(pPATH) Then
				File.Delete(pPATH)
			Else
				JISCNT = JISCNT + OUTCNT
			End If
			If RS IsNot Nothing Then
				RS.Dispose()
			End If
		End Try
		J07011公FD07 = True
	End Function
	''' <summary>
	''' Same flow, but writes record ID "08" with seven values in the order J0071, J0072, J0073,
	''' J0075, J0076, J0078, J0079. J0074 and J0077 are not selected.
	''' </summary>
	Public Function J07011公FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
		Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
		Dim sSQL As String = ""
		Dim S As String = ""
		Dim Fﾌｧｲﾙ出力Open As Boolean = False
		Dim F出力OK As Boolean = False
		sSQL = "select "
		sSQL &= " tb1.NENDO As tb1_NENDO"
		sSQL &= ",tb1.TCD As tb1_TCD"
		sSQL &= ",tb1.J0071 As tb1_J0071"
		sSQL &= ",tb1.J0072 As tb1_J0072"
		sSQL &= ",tb1.J0073 As tb1_J0073"
		sSQL &= ",tb1.J0075 As tb1_J0075"
		sSQL &= ",tb1.J0076 As tb1_J0076"
		sSQL &= ",tb1.J0078 As tb1_J0078"
		sSQL &= ",tb1.J0079 As tb1_J0079"
		sSQL &= " from JISY081公 As tb1 "
		sSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
		J07011公FD08 = False
		Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
		Dim swFile As New System.IO.StreamWriter(pPATH, True, enc)
		Fﾌｧｲﾙ出力Open = True
		F出力OK = True
		Try
			OUTCNT = 0
			RS = dbj.ExecuteSql2(sSQL)
			If RS.HasRows Then
				Do Until RS.Read = False
					Dim w学校年度 As Date = RS("tb1_NENDO")
					Dim w学校年度表示 As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
					Dim w統数府県番号 As String = Val(RS("tb1_TCD")).ToString("00")
					Dim wサブID As String = "9"
					Dim wID As String = "08"
					S = ""
					S &= w学校年度表示 & w統数府県番号 & wサブID & wID
					S &= "," & Val(RS("tb1_J0071"))
					S &= "," & Val(RS("tb1_J0072"))
					S &= "," & Val(RS("tb1_J0073"))
					S &= "," & Val(RS("tb1_J0075"))
					S &= "," & Val(RS("tb1_J0076"))
					S &= "," & Val(RS("tb1_J0078"))
					S &= "," & Val(RS("tb1_J0079"))
					' The value positions in the line follow the select order above, so changing
					' the column list shifts every later field.
					swFile.WriteLine(CNM_CUT(S))
					OUTCNT = OUTCNT + 1
				Loop
			End If
			swFile.Close()
			Fﾌｧｲﾙ出力Open = False
		Catch ex As Exception
			Throw New Exception("J07011公FD08 " & ex.Message, ex)
		Finally
			If Fﾌｧｲﾙ出力Open = True Then
				swFile.Close()
			End If
			If F出力OK = False And OUTCNT = 0 And File.Exists(pPATH) Then
				File.Delete(pPATH)
			Else
				JISCNT = JISCNT + OUTCNT
			End If
			If RS IsNot Nothing Then
				RS.Dispose()
			End If
		End Try
		J07011公FD08 = True
	End Function
	''' <summary>
	''' Same flow, but writes record ID "09" with seven values: J0081 to J0083, J0085, J0086, J0088
	''' and J0089.
	''' </summary>
	Public Function J07011公FD09(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
		Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
		Dim sSQL As String = ""
		Dim S As String = ""
		Dim Fﾌｧｲﾙ出力Open As Boolean = False
		Dim F出力OK As Boolean = False
		sSQL = "select "
		sSQL &= " tb1.NENDO As tb1_NENDO"
		sSQL &= ",tb1.TCD As tb1_TCD"
		sSQL &= ",tb1.J0081 As tb1_J0081"
		sSQL &= ",tb1.J0082 As tb1_J0082"
		sSQL &= ",tb1.J0083 As tb1_J0083"
		sSQL &= ",tb1.J0085 As tb1_J0085"
		sSQL &= ",tb1.J0086 As tb1_J0086"
		sSQL &= ",tb1.J0088 As tb1_J0088"
		sSQL &= ",tb1.J0089 As tb1_J0089"
		sSQL &= " from JISY081公 As tb1 "
		sSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
		J07011公FD09 = False
		Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
		Dim swFile As New System.IO.StreamWriter(pPATH, True, enc)
		Fﾌｧｲﾙ出力Open = True
		F出力OK = True
		Try
			OUTCNT = 0
			RS = dbj.ExecuteSql2(sSQL)
			If RS.HasRows Then
				Do Until RS.Read = False
					Dim w学校年度 As Date = RS("tb1_NENDO")
					Dim w学校年度表示 As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
					Dim w統数府県番号 As String = Val(RS("tb1_TCD")).ToString("00")
					Dim wサブID As String = "9"
					Dim wID As String = "09"
					S = ""
					S &= w学校年度表示 & w統数府県番号 & wサブID & wID
					S &= "," & Val(RS("tb1_J0081"))
					S &= "," & Val(RS("tb1_J0082"))
					S &= "," & Val(RS("tb1_J0083"))
					S &= "," & Val(RS("tb1_J0085"))
					S &= "," & Val(RS("tb1_J0086"))
					S &= "," & Val(RS("tb1_J0088"))
					S &= "," & Val(RS("tb1_J0089"))
					swFile.WriteLine(CNM_CUT(S))
					OUTCNT = OUTCNT + 1
				Loop
			End If
			swFile.Close()
			Fﾌｧｲﾙ出力Open = False
		Catch ex As Exception
			' The prefix names this method, so a failure here reads "J07011公FD09 " followed by the
			' original message.
			Throw New Exception("J07011公FD09 " & ex.Message, ex)
		Finally
			If Fﾌｧｲﾙ出力Open = True Then
				swFile.Close()
			End If
			If F出力OK = False And OUTCNT = 0 And File.Exists(pPATH) Then
				File.Delete(pPATH)
			Else
				JISCNT = JISCNT + OUTCNT
			End If
			If RS IsNot Nothing Then
				RS.Dispose()
			End If
		End Try
		J07011公FD09 = True
	End Function
	''' <summary>
	''' Same flow, but writes record ID "10" with seven values: J0091 to J0093, J0095, J0096, J0098
	''' and J0099.
	''' </summary>
	Public Function J07011公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
		Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
		Dim sSQL As String = ""
		Dim S As String = ""
		Dim Fﾌｧｲﾙ出力Open As Boolean = False
		Dim F出力OK As Boolean = False
		sSQL = "select "
		sSQL &= " tb1.NENDO As tb1_NENDO"
		sSQL &= ",tb1.TCD As tb1_TCD"
		sSQL &= ",tb1.J0091 As tb1_J0091"
		sSQL &= ",tb1.J0092 As tb1_J0092"
		sSQL &= ",tb1.J0093 As tb1_J0093"
		sSQL &= ",tb1.J0095 As tb1_J0095"
		sSQL &= ",tb1.J0096 As tb1_J0096"
		sSQL &= ",tb1.J0098 As tb1_J0098"
		sSQL &= ",tb1.J0099 As tb1_J0099"
		sSQL &= " from JISY081公 As tb1 "
		sSQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
		J07011公FD10 = False
		Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
		Dim swFile As New System.IO.StreamWriter(pPATH, True, enc)
		Fﾌｧｲﾙ出力Open = True
		F出力OK = True
		Try
			OUTCNT = 0
			RS = dbj.ExecuteSql2(sSQL)
			If RS.HasRows Then
				Do Until RS.Read = False
					Dim w学校年度 As Date = RS("tb1_NENDO")
					Dim w学校年度表示 As String = Date.Parse(RS("tb1_NENDO")).ToString("yyyy")
					Dim w統数府県番号 As String = Val(RS("tb1_TCD")).ToString("00")
					Dim wサブID As String = "9"
					Dim wID As String = "10"
					S = ""
					' With year 2023 and TCD 13 the key here is "202313910".
					S &= w学校年度表示 & w統数府県番号 & wサブID & wID
					S &= "," & Val(RS("tb1_J0091"))
					S &= "," & Val(RS("tb1_J0092"))
					S &= "," & Val(RS("tb1_J0093"))
					S &= "," & Val(RS("tb1_J0095"))
					S &= "," & Val(RS("tb1_J0096"))
					S &= "," & Val(RS("tb1_J0098"))
					S &= "," & Val(RS("tb1_J0099"))
					swFile.WriteLine(CNM_CUT(S))
					OUTCNT = OUTCNT + 1
				Loop
			End If
			swFile.Close()
			Fﾌｧｲﾙ出力Open = False
		Catch ex As Exception
			Throw New Exception("J07011公FD10 " & ex.Message, ex)
		Finally
			If Fﾌｧｲﾙ出力Open = True Then
				swFile.Close()
			End If
			If F出力OK = False And OUTCNT = 0 And File.Exists(pPATH) Then
				File.Delete(pPATH)
			Else
				' JISCNT is never reset in these methods, so it keeps a running total of the lines
				' written by every call of all six.
				JISCNT = JISCNT + OUTCNT
			End If
			If RS IsNot Nothing Then
				RS.Dispose()
			End If
		End Try
		J07011公FD10 = True
	End Function
End Class
