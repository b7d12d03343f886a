' Exports rows for one NENDO and TCD from two database tables into comma-separated Shift_JIS text,
' with one method per record number. Each method builds a query filtered on NENDO, TCD and
' HCD=999, runs it through dbj.ExecuteSql2 and writes one line for each row read. Every line
' starts with a key made of the four-digit year, the two-digit TCD, the fixed digit 9 and the
' record number (20, or 01 to 05), followed by the selected columns. Each method counts its lines
' in the shared OUTCNT field and adds that count to JISCNT. J07024公FD01 is the only method that
' opens pPATH for overwriting, and the only one that deletes the file when it wrote nothing. FD02
' to FD05 append, so when they share a path, FD01 must run before them or their lines are lost.
Option Explicit On
Partial Public Class FPDCLASSjH30


#Region "公営"

#Region "人員経過（有）"
	' 給水人口計算表
	Public Function J07023公FD20(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
		' Writes record 20 from JISY0922公. It opens the file in append mode and sets JigyoOPEN, so
		' it never deletes pPATH and always adds OUTCNT to JISCNT.
		Dim JISCLS As System.Data.Odbc.OdbcDataReader = Nothing
		Dim SQLTEXT As String = ""
		Dim OUTTEXT As String = ""
		Dim WriterOPEN As Boolean = False
		Dim JigyoOPEN As Boolean = False
		SQLTEXT = "select "
		SQLTEXT &= " tb1.NENDO As tb1_NENDO"
		SQLTEXT &= ",tb1.TCD As tb1_TCD"
		SQLTEXT &= ",tb1.J0191 As tb1_J0191"
		SQLTEXT &= ",tb1.J0192 As tb1_J0192"
		SQLTEXT &= ",tb1.J0193 As tb1_J0193"
		SQLTEXT &= " from JISY0922公 As tb1 "
		' Single quotes in the year are doubled so the value stays inside its SQL literal. TCD
		' goes through Val, so "13" gives 13, and a non-numeric code such as "abc" gives 0 instead
		' of breaking the statement.
		SQLTEXT &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
		SQLTEXT &= "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
		SQLTEXT &= "  and   tb1.HCD=999 "

		' Any failure is rethrown from the Catch, so callers see either True from the last line or
		' an exception, never False.
		J07023公FD20 = False

		Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
		' The file is opened before the Try, so a failure to open it propagates without the
		' method-name prefix and skips the Finally cleanup.
		Dim writer As New System.IO.StreamWriter(pPATH, True, sjis)
		WriterOPEN = True
		' JigyoOPEN is set so the Finally block keeps the file even when no row is found, since it
		' is opened for appending and may already hold lines.
		JigyoOPEN = True

		Try
			'実行
			OUTCNT = 0
			' OUTCNT is a shared field reset just above, so when Finally adds it to JISCNT it
			' holds only this method's count.
			JISCLS = dbj.ExecuteSql2(SQLTEXT)

			If JISCLS.HasRows Then
				'取得レコード(1レコード)の反映
				Do While JISCLS.Read
					Dim wDate = CDate(JISCLS("tb1_NENDO"))
					' NENDO must parse as a date, and only its year is kept; for example,
					' 2020/04/01 gives "2020".
					Dim tb1_NENDO As String = Date.Parse(JISCLS("tb1_NENDO")).ToString("yyyy")

					' Val followed by the "00" format pads single-digit codes: TCD 5 gives "05".
					' With year 2020 and record 20, the key becomes "202005920".
					Dim tb1_TCD As String = Val(JISCLS("tb1_TCD")).ToString("00")
					Dim tb1_FILE As String = "9"
					Dim tb1_FLNO As String = "20"
					OUTTEXT = ""
					OUTTEXT &= tb1_NENDO & tb1_TCD & tb1_FILE & tb1_FLNO
					OUTTEXT &= "," & Val(JISCLS("tb1_J0191"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0192"))
					' J0193 is appended as read, not through Val, so it is not forced to a number.
					OUTTEXT &= "," & JISCLS("tb1_J0193")
					' The line passes through CNM_CUT before it is written, and each row read adds
					' one to OUTCNT.
					writer.WriteLine(CNM_CUT(OUTTEXT))
					OUTCNT += 1
				Loop
			End If

			' Closing inside the Try flushes the buffered lines. Clearing WriterOPEN stops Finally
			' from closing the writer a second time.
			writer.Close()
			WriterOPEN = False
		Catch ex As Exception
			' The method name is prefixed so the caller can tell which export failed, and the
			' original exception is kept as InnerException.
			Throw New Exception("J07023公FD20 " & ex.Message, ex)
		Finally
			If WriterOPEN = True Then
				'クローズ
				writer.Close()
			End If
			' JigyoOPEN is True in this method, so this branch only ever adds OUTCNT to JISCNT.
			If JigyoOPEN = False And OUTCNT = 0 Then
				'ファイルを削除する
				If System.IO.File.Exists(pPATH) Then
					System.IO.File.Delete(pPATH)
				End If
			Else
				JISCNT += OUTCNT
			End If
			' The reader is disposed after the file is handled, on success and failure alike. It
			' is still Nothing if the query never returned.
			If JISCLS IsNot Nothing Then
				JISCLS.Dispose()
			End If
		End Try

		J07023公FD20 = True
	End Function
#End Region

#Region "恒久減免"
	' 一般用水
	Public Function J07024公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
		' Writes record 01 from JISY0923公. It is the only method here that creates or truncates
		' pPATH.
		Dim JISCLS As System.Data.Odbc.OdbcDataReader = Nothing
		Dim SQLTEXT As String = ""
		Dim OUTTEXT As String = ""
		Dim WriterOPEN As Boolean = False
		Dim JigyoOPEN As Boolean = False
		SQLTEXT = "select "
		SQLTEXT &= " tb1.NENDO As tb1_NENDO"
		SQLTEXT &= ",tb1.TCD As tb1_TCD"
		SQLTEXT &= ",tb1.J0001 As tb1_J0001"
		SQLTEXT &= " from JISY0923公 As tb1 "
		SQLTEXT &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
		SQLTEXT &= "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
		SQLTEXT &= "  and   tb1.HCD=999 "

		J07024公FD01 = False

		Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
		' Passing False overwrites any existing file, so this must be the first writer to pPATH
		' among the JISY0923公 exports.
		Dim writer As New System.IO.StreamWriter(pPATH, False, sjis)
		WriterOPEN = True

		Try
			'実行
			OUTCNT = 0
			JISCLS = dbj.ExecuteSql2(SQLTEXT)

			If JISCLS.HasRows Then
				'取得レコード(1レコード)の反映
				Do While JISCLS.Read
					Dim wDate = CDate(JISCLS("tb1_NENDO"))
					Dim tb1_NENDO As String = Date.Parse(JISCLS("tb1_NENDO")).ToString("yyyy")

					Dim tb1_TCD As String = Val(JISCLS("tb1_TCD")).ToString("00")
					Dim tb1_FILE As String = "9"
					Dim tb1_FLNO As String = "01"
					OUTTEXT = ""
					OUTTEXT &= tb1_NENDO & tb1_TCD & tb1_FILE & tb1_FLNO
					' J0001 is written with exactly eight decimals, so 1.5 becomes "1.50000000".
					' Decimal.Parse throws on a non-numeric value, which ends the export through
					' the Catch.
					OUTTEXT &= "," & Decimal.Parse(JISCLS("tb1_J0001")).ToString("0.00000000")
					writer.WriteLine(CNM_CUT(OUTTEXT))
					OUTCNT += 1
				Loop
			End If

			writer.Close()
			WriterOPEN = False
		Catch ex As Exception
			Throw New Exception("J07024公FD01 " & ex.Message, ex)
		Finally
			If WriterOPEN = True Then
				'クローズ
				writer.Close()
			End If
			' JigyoOPEN stays False in this method, so a run that wrote no lines deletes the file
			' it just created. This also happens when an exception occurs before the first line is
			' written, before the rethrow reaches the caller. In that case JISCNT is left
			' unchanged.
			If JigyoOPEN = False And OUTCNT = 0 Then
				'ファイルを削除する
				If System.IO.File.Exists(pPATH) Then
					System.IO.File.Delete(pPATH)
				End If
			Else
				JISCNT += OUTCNT
			End If
			If JISCLS IsNot Nothing Then
				JISCLS.Dispose()
			End If
		End Try

		J07024公FD01 = True
	End Function

	' 業務用水
	Public Function J07024公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
		' Writes record 02 from JISY0923公 using columns J0011 to J0019 except J0014. FD03 to FD05
		' repeat this pattern with tens digits 2, 3 and 4.
		Dim JISCLS As System.Data.Odbc.OdbcDataReader = Nothing
		Dim SQLTEXT As String = ""
		Dim OUTTEXT As String = ""
		Dim WriterOPEN As Boolean = False
		Dim JigyoOPEN As Boolean = False
		SQLTEXT = "select "
		SQLTEXT &= " tb1.NENDO As tb1_NENDO"
		SQLTEXT &= ",tb1.TCD As tb1_TCD"
		SQLTEXT &= ",tb1.J0011 As tb1_J0011"
		SQLTEXT &= ",tb1.J0012 As tb1_J0012"
		SQLTEXT &= ",tb1.J0013 As tb1_J0013"
		SQLTEXT &= ",tb1.J0015 As tb1_J0015"
		SQLTEXT &= ",tb1.J0016 As tb1_J0016"
		SQLTEXT &= ",tb1.J0017 As tb1_J0017"
		SQLTEXT &= ",tb1.J0018 As tb1_J0018"
		SQLTEXT &= ",tb1.J0019 As tb1_J0019"
		SQLTEXT &= " from JISY0923公 As tb1 "
		SQLTEXT &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
		SQLTEXT &= "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
		SQLTEXT &= "  and   tb1.HCD=999 "

		J07024公FD02 = False

		Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
		' Appends after the lines from FD01. Because JigyoOPEN is set below, a run with no rows
		' leaves the existing file untouched.
		Dim writer As New System.IO.StreamWriter(pPATH, True, sjis)
		WriterOPEN = True
		JigyoOPEN = True

		Try
			'実行
			OUTCNT = 0
			JISCLS = dbj.ExecuteSql2(SQLTEXT)

			If JISCLS.HasRows Then
				'取得レコード(1レコード)の反映
				Do While JISCLS.Read
					Dim wDate = CDate(JISCLS("tb1_NENDO"))
					Dim tb1_NENDO As String = Date.Parse(JISCLS("tb1_NENDO")).ToString("yyyy")

					Dim tb1_TCD As String = Val(JISCLS("tb1_TCD")).ToString("00")
					Dim tb1_FILE As String = "9"
					Dim tb1_FLNO As String = "02"
					OUTTEXT = ""
					OUTTEXT &= tb1_NENDO & tb1_TCD & tb1_FILE & tb1_FLNO
					' Val turns each value into a number before concatenation, so a stored "12.0"
					' is written as 12.
					OUTTEXT &= "," & Val(JISCLS("tb1_J0011"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0012"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0013"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0015"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0016"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0017"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0018"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0019"))
					writer.WriteLine(CNM_CUT(OUTTEXT))
					OUTCNT += 1
				Loop
			End If

			writer.Close()
			WriterOPEN = False
		Catch ex As Exception
			Throw New Exception("J07024公FD02 " & ex.Message, ex)
		Finally
			If WriterOPEN = True Then
				'クローズ
				writer.Close()
			End If
			' JigyoOPEN is always True here, so the file is never deleted and OUTCNT, even when it
			' is zero, is added to JISCNT.
			If JigyoOPEN = False And OUTCNT = 0 Then
				'ファイルを削除する
				If System.IO.File.Exists(pPATH) Then
					System.IO.File.Delete(pPATH)
				End If
			Else
				JISCNT += OUTCNT
			End If
			If JISCLS IsNot Nothing Then
				JISCLS.Dispose()
			End If
		End Try

		J07024公FD02 = True
	End Function

	' 浴場用水
	Public Function J07024公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
		' Writes record 03 using the same layout as FD02, over columns J0021 to J0029 except
		' J0024.
		Dim JISCLS As System.Data.Odbc.OdbcDataReader = Nothing
		Dim SQLTEXT As String = ""
		Dim OUTTEXT As String = ""
		Dim WriterOPEN As Boolean = False
		Dim JigyoOPEN As Boolean = False
		SQLTEXT = "select "
		SQLTEXT &= " tb1.NENDO As tb1_NENDO"
		SQLTEXT &= ",tb1.TCD As tb1_TCD"
		SQLTEXT &= ",tb1.J0021 As tb1_J0021"
		SQLTEXT &= ",tb1.J0022 As tb1_J0022"
		SQLTEXT &= ",tb1.J0023 As tb1_J0023"
		SQLTEXT &= ",tb1.J0025 As tb1_J0025"
		SQLTEXT &= ",tb1.J0026 As tb1_J0026"
		SQLTEXT &= ",tb1.J0027 As tb1_J0027"
		SQLTEXT &= ",tb1.J0028 As tb1_J0028"
		SQLTEXT &= ",tb1.J0029 As tb1_J0029"
		SQLTEXT &= " from JISY0923公 As tb1 "
		SQLTEXT &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
		SQLTEXT &= "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
		SQLTEXT &= "  and   tb1.HCD=999 "

		J07024公FD03 = False

		Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
		' This writer appends, so lines from the earlier exports that share pPATH are kept, and
		' these lines follow them.
		Dim writer As New System.IO.StreamWriter(pPATH, True, sjis)
		WriterOPEN = True
		JigyoOPEN = True

		Try
			'実行
			OUTCNT = 0
			JISCLS = dbj.ExecuteSql2(SQLTEXT)

			If JISCLS.HasRows Then
				'取得レコード(1レコード)の反映
				Do While JISCLS.Read
					Dim wDate = CDate(JISCLS("tb1_NENDO"))
					Dim tb1_NENDO As String = Date.Parse(JISCLS("tb1_NENDO")).ToString("yyyy")

					Dim tb1_TCD As String = Val(JISCLS("tb1_TCD")).ToString("00")
					Dim tb1_FILE As String = "9"
					' The record number is the only part of the key that differs from FD02. Year
					' 2020 with TCD 13 gives "202013903".
					Dim tb1_FLNO As String = "03"
					OUTTEXT = ""
					OUTTEXT &= tb1_NENDO & tb1_TCD & tb1_FILE & tb1_FLNO
					OUTTEXT &= "," & Val(JISCLS("tb1_J0021"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0022"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0023"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0025"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0026"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0027"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0028"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0029"))
					writer.WriteLine(CNM_CUT(OUTTEXT))
					OUTCNT += 1
				Loop
			End If

			writer.Close()
			WriterOPEN = False
		Catch ex As Exception
			Throw New Exception("J07024公FD03 " & ex.Message, ex)
		Finally
			If WriterOPEN = True Then
				'クローズ
				writer.Close()
			End If
			' Never deletes the file, because JigyoOPEN was set to True before the Try.
			If JigyoOPEN = False And OUTCNT = 0 Then
				'ファイルを削除する
				If System.IO.File.Exists(pPATH) Then
					System.IO.File.Delete(pPATH)
				End If
			Else
				JISCNT += OUTCNT
			End If
			If JISCLS IsNot Nothing Then
				JISCLS.Dispose()
			End If
		End Try

		J07024公FD03 = True
	End Function

	' 私設消火栓用水
	Public Function J07024公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
		' Writes record 04 with the FD02 layout, over columns J0031 to J0039 except J0034.
		Dim JISCLS As System.Data.Odbc.OdbcDataReader = Nothing
		Dim SQLTEXT As String = ""
		Dim OUTTEXT As String = ""
		Dim WriterOPEN As Boolean = False
		Dim JigyoOPEN As Boolean = False
		SQLTEXT = "select "
		SQLTEXT &= " tb1.NENDO As tb1_NENDO"
		SQLTEXT &= ",tb1.TCD As tb1_TCD"
		SQLTEXT &= ",tb1.J0031 As tb1_J0031"
		SQLTEXT &= ",tb1.J0032 As tb1_J0032"
		SQLTEXT &= ",tb1.J0033 As tb1_J0033"
		SQLTEXT &= ",tb1.J0035 As tb1_J0035"
		SQLTEXT &= ",tb1.J0036 As tb1_J0036"
		SQLTEXT &= ",tb1.J0037 As tb1_J0037"
		SQLTEXT &= ",tb1.J0038 As tb1_J0038"
		SQLTEXT &= ",tb1.J0039 As tb1_J0039"
		SQLTEXT &= " from JISY0923公 As tb1 "
		SQLTEXT &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
		SQLTEXT &= "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
		SQLTEXT &= "  and   tb1.HCD=999 "

		J07024公FD04 = False

		Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
		Dim writer As New System.IO.StreamWriter(pPATH, True, sjis)
		WriterOPEN = True
		JigyoOPEN = True

		Try
			'実行
			OUTCNT = 0
			JISCLS = dbj.ExecuteSql2(SQLTEXT)

			If JISCLS.HasRows Then
				'取得レコード(1レコード)の反映
				Do While JISCLS.Read
					Dim wDate = CDate(JISCLS("tb1_NENDO"))
					Dim tb1_NENDO As String = Date.Parse(JISCLS("tb1_NENDO")).ToString("yyyy")

					Dim tb1_TCD As String = Val(JISCLS("tb1_TCD")).ToString("00")
					Dim tb1_FILE As String = "9"
					' With year 2020 and TCD 5, this record's key is "202005904".
					Dim tb1_FLNO As String = "04"
					OUTTEXT = ""
					OUTTEXT &= tb1_NENDO & tb1_TCD & tb1_FILE & tb1_FLNO
					OUTTEXT &= "," & Val(JISCLS("tb1_J0031"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0032"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0033"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0035"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0036"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0037"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0038"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0039"))
					writer.WriteLine(CNM_CUT(OUTTEXT))
					OUTCNT += 1
				Loop
			End If

			writer.Close()
			WriterOPEN = False
		Catch ex As Exception
			Throw New Exception("J07024公FD04 " & ex.Message, ex)
		Finally
			If WriterOPEN = True Then
				'クローズ
				writer.Close()
			End If
			' As in FD02 and FD03, the row count is always added to JISCNT, and pPATH is kept even
			' when empty of this record.
			If JigyoOPEN = False And OUTCNT = 0 Then
				'ファイルを削除する
				If System.IO.File.Exists(pPATH) Then
					System.IO.File.Delete(pPATH)
				End If
			Else
				JISCNT += OUTCNT
			End If
			If JISCLS IsNot Nothing Then
				JISCLS.Dispose()
			End If
		End Try

		J07024公FD04 = True
	End Function

	''' <summary>
	''' Writes record 05 with the FD02 layout, over columns J0041 to J0049 except J0044. Like FD02
	''' to FD04, it appends and never deletes the file.
	''' </summary>
	Public Function J07024公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
		Dim JISCLS As System.Data.Odbc.OdbcDataReader = Nothing
		Dim SQLTEXT As String = ""
		Dim OUTTEXT As String = ""
		Dim WriterOPEN As Boolean = False
		Dim JigyoOPEN As Boolean = False
		SQLTEXT = "select "
		SQLTEXT &= " tb1.NENDO As tb1_NENDO"
		SQLTEXT &= ",tb1.TCD As tb1_TCD"
		SQLTEXT &= ",tb1.J0041 As tb1_J0041"
		SQLTEXT &= ",tb1.J0042 As tb1_J0042"
		SQLTEXT &= ",tb1.J0043 As tb1_J0043"
		SQLTEXT &= ",tb1.J0045 As tb1_J0045"
		SQLTEXT &= ",tb1.J0046 As tb1_J0046"
		SQLTEXT &= ",tb1.J0047 As tb1_J0047"
		SQLTEXT &= ",tb1.J0048 As tb1_J0048"
		SQLTEXT &= ",tb1.J0049 As tb1_J0049"
		SQLTEXT &= " from JISY0923公 As tb1 "
		SQLTEXT &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
		SQLTEXT &= "  and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
		SQLTEXT &= "  and   tb1.HCD=999 "

		J07024公FD05 = False

		Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
		Dim writer As New System.IO.StreamWriter(pPATH, True, sjis)
		WriterOPEN = True
		JigyoOPEN = True

		Try
			'実行
			OUTCNT = 0
			' OUTCNT was reset just above, so a failure in this query leaves it at zero and JISCNT
			' is left as before.
			JISCLS = dbj.ExecuteSql2(SQLTEXT)

			If JISCLS.HasRows Then
				'取得レコード(1レコード)の反映
				Do While JISCLS.Read
					Dim wDate = CDate(JISCLS("tb1_NENDO"))
					Dim tb1_NENDO As String = Date.Parse(JISCLS("tb1_NENDO")).ToString("yyyy")

					Dim tb1_TCD As String = Val(JISCLS("tb1_TCD")).ToString("00")
					Dim tb1_FILE As String = "9"
					' With year 2020 and TCD 13, this record's key is "202013905".
					Dim tb1_FLNO As String = "05"
					OUTTEXT = ""
					OUTTEXT &= tb1_NENDO & tb1_TCD & tb1_FILE & tb1_FLNO
					OUTTEXT &= "," & Val(JISCLS("tb1_J0041"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0042"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0043"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0045"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0046"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0047"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0048"))
					OUTTEXT &= "," & Val(JISCLS("tb1_J0049"))
					writer.WriteLine(CNM_CUT(OUTTEXT))
					OUTCNT += 1
				Loop
			End If

			writer.Close()
			WriterOPEN = False
		Catch ex As Exception
			Throw New Exception("J07024公FD05 " & ex.Message, ex)
		Finally
			If WriterOPEN = True Then
				'クローズ
				writer.Close()
			End If
			If JigyoOPEN = False And OUTCNT = 0 Then
				'ファイルを削除する
				If System.IO.File.Exists(pPATH) Then
					System.IO.File.Delete(pPATH)
				End If
			Else
				JISCNT += OUTCNT
			End If
			If JISCLS IsNot Nothing Then
				JISCLS.Dispose()
			End If
		End Try

		' This line is reached only when the Try completes, so True means every returned row was
		' written and the file was closed.
		J07024公FD05 = True
	End Function
#End Region

#End Region

End Class
