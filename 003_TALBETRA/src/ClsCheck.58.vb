' Checks one form kind's rows in JISY08KF731 for the current year and prefecture, and appends each
' row to the shared HJERRW grid with a consistency mark. With g選択=0 only the current insurer is
' read; with g選択=1 every insurer whose 保険者マスタ SEL is 1 is read, within HCD 300–887. Each row
' raises the shared OUTCNT by one, so calls made in sequence accumulate in the same grid.
Option Strict Off
Option Explicit On

Imports System.Web.HttpContext

Partial Public Class ClsCheck

	Public Function J070321FCHK(ByVal g選択 As Integer, g区分 As String) As Boolean

		Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
		Dim strSQL As String = ""

		strSQL = "SELECT "
		strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
		strSQL = strSQL & ", tb1.CHKKEY As tb1_CHKKEY"
		strSQL = strSQL & ", tb1.TCD As tb1_TCD"
		strSQL = strSQL & ", tb1.HCD As tb1_HCD"
		strSQL = strSQL & ", tb1.J0010 As tb1_J0010"
		strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
		strSQL = strSQL & " FROM JISY08KF731 As tb1 "
		' The insurer choice is made inside SQL by comparing the literal g選択 with 0 or 1; only g区分
		' has its quotes doubled.
		strSQL = strSQL & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

		J070321FCHK = False

		Try

			rs = dbj.ExecuteSql2(strSQL)

			If rs.HasRows = True Then
				Do While rs.Read()
					Dim nEra As Date = rs("tb1_NENDO")
					' blnERR_1 flags J0010 empty while J0011 is nonzero; blnERR_2 flags the
					' reverse.
					Dim blnERR_1 As Decimal = IIf(rs("tb1_J0010") = "" And rs("tb1_J0011") <> 0, 1, 0)
					Dim blnERR_2 As Decimal = IIf(rs("tb1_J0010") <> "" And rs("tb1_J0011") = 0, 1, 0)
					OUTCNT += 1
					' Preserve can only widen the last dimension, so each row is a column; column
					' 0 stays unused because OUTCNT is incremented first.
					ReDim Preserve HJERRW(400, OUTCNT)
					HJERRW(0, OUTCNT) = rs("tb1_NENDO")
					' Characters 16–17 of CHKKEY go to HIdukeWA as a number.
					HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(rs("tb1_CHKKEY").SubString(15, 2)), "D")
					HJERRW(2, OUTCNT) = rs("tb1_TCD")
					HJERRW(3, OUTCNT) = rs("tb1_HCD")
					Select Case g区分
						Case "7321"
							HJERRW(4, OUTCNT) = "453"
							HJERRW(5, OUTCNT) = "様式第７－３（その２－１）附表"
						Case "7322"
							HJERRW(4, OUTCNT) = "455"
							HJERRW(5, OUTCNT) = "様式第７－３（その２－２）附表"
						Case "7323"
							HJERRW(4, OUTCNT) = "457"
							HJERRW(5, OUTCNT) = "様式第７－３（その２－３）附表"
						Case "7324"
							HJERRW(4, OUTCNT) = "459"
							HJERRW(5, OUTCNT) = "様式第７－３（その２－４）附表"
						Case "7325"
							HJERRW(4, OUTCNT) = "461"
							HJERRW(5, OUTCNT) = "様式第７－３（その２－５）附表"
						Case "7326"
							HJERRW(4, OUTCNT) = "463"
							HJERRW(5, OUTCNT) = "様式第７－３（その２－６）附表"
						Case "7327"
							HJERRW(4, OUTCNT) = "465"
							HJERRW(5, OUTCNT) = "様式第７－３（その２－７）附表"
						Case "7328"
							HJERRW(4, OUTCNT) = "467"
							HJERRW(5, OUTCNT) = "様式第７－３（その２－８）附表"
						Case "7329"
							HJERRW(4, OUTCNT) = "469"
							HJERRW(5, OUTCNT) = "様式第７－３（その２－９）附表"
						Case "732A"
							HJERRW(4, OUTCNT) = "471"
							HJERRW(5, OUTCNT) = "様式第７－３（その２－10）附表"
						Case Else
							HJERRW(4, OUTCNT) = ""
							HJERRW(5, OUTCNT) = ""
					End Select
					' EJ73F01 is set when either field holds data.
					HJERRW(6, OUTCNT) = IIf(rs("tb1_J0010") = "" And rs("tb1_J0011") = 0, "", "EJ73F01")
					HJERRW(86, OUTCNT) = rs("tb1_J0010")
					HJERRW(166, OUTCNT) = Val(rs("tb1_J0011")).ToString("#,0")
					' For example, J0010="" with J0011=5 gives ×, and text with 0 gives △.
					HJERRW(246, OUTCNT) = IIf((blnERR_1 + blnERR_2) = 0, "○", IIf(blnERR_1 = 1, "×", IIf(blnERR_2 = 1, "△", "")))

				Loop
			End If

			rs.Dispose()
			' Clearing rs stops Finally from disposing it twice.
			rs = Nothing

		Catch ex As Exception
			Throw New Exception("J070321FCHK(" & g区分 & ") " & ex.Message, ex)
		Finally
			If Not rs Is Nothing Then
				rs.Dispose()
			End If
		End Try

		' Failures are rethrown, so False is never returned.
		J070321FCHK = True

	End Function

End Class
