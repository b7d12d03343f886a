' Checks form 6-2 (part 2) figures for one fiscal year and prefecture against matching JISY062
' values and an internal total. One SQL query selects the rows, and each row read appends one
' entry to the shared HJERRW table, incrementing OUTCNT. Each entry holds three checks with shown
' values and a result mark. Callers read HJERRW up to OUTCNT after the call.
Imports System.Data.Odbc
Partial Public Class ClsCheck
    Public Function J06022CHK(g選択 As Integer) As Boolean
        Dim dr2 As System.Data.Odbc.OdbcDataReader = Nothing
		Dim SqlAdp1 As Object
		Dim sSQL As String = ""

		'　地方負担対象なし
		sSQL = "SELECT "
		sSQL += " tb1.NENDO As tb1_NENDO"
		sSQL += ", tb1.TUKI As tb1_TUKI"
		sSQL += ", tb1.TCD As tb1_TCD"
		sSQL += ", tb1.HCD As tb1_HCD"
		sSQL += ", tb1.J5211 As tb1_J5211"
		sSQL += ", tb1.J5191 As tb1_J5191"
		sSQL += ", tb1.J2191 As tb1_J2191"
		sSQL += ", tb1.J3191 As tb1_J3191"
		sSQL += ", tb2.J0051 As tb2_J0051"
		sSQL += ", tb2.J0061 As tb2_J0061"
		sSQL += " FROM JISY07022 As tb1 "
		sSQL += " LEFT JOIN JISY062 As tb2"
		sSQL += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=01)"
		sSQL &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'"
		' g選択 is pasted into the SQL as a literal, so the database picks the branch: with 0, "0=0"
		' limits rows to the single current insurer; with 1, it takes every insurer whose master
		' SEL is 1.
		sSQL &= " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0"
        sSQL &= " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))"
		sSQL += " AND tb1.HCD between 300 AND 887 AND tb1.DIV=01 "

		' Stays False only if an exception escapes; a query returning no rows still ends True.
		J06022CHK = False
		Try
			SqlAdp1 = dbj.ExecuteSql2(sSQL)
			dr2 = SqlAdp1

			If dr2.HasRows Then
				While (dr2.Read)

					Dim wyear As Date = dr2("tb1_NENDO")    '年度

					Dim strVal(2) As String
					Dim wlen As Integer
                    Dim JYWK(2) As Decimal
                    For wlen = 0 To 2
                        strVal(wlen) = "0"
                    Next


                    If dr2.HasRows Then
                        ' With no matching JISY062 row the left join gives NULLs, so the strings
                        ' stay "0" and the comparison values become 0.
                        If Not IsDBNull(dr2("tb2_J0051")) Then strVal(0) = dr2("tb2_J0051")
                        If Not IsDBNull(dr2("tb2_J0061")) Then strVal(1) = dr2("tb2_J0061")
                    End If

                    JYWK(0) = Val(strVal(0))
                    JYWK(1) = Val(strVal(1))

                    OUTCNT += 1
                    ' ReDim Preserve may grow only the last dimension, so each entry is a column
                    ' OUTCNT with 401 fixed slots.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = dr2("tb1_NENDO")

                    'チェック処理
                    If Not IsDBNull(dr2("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = dr2("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If

                    HJERRW(2, OUTCNT) = dr2("tb1_TCD")

                    HJERRW(3, OUTCNT) = dr2("tb1_HCD")

                    'エラーコード
                    HJERRW(4, OUTCNT) = 726

                    '作成帳票タイトル／交換情報識別番号
                    HJERRW(5, OUTCNT) = "様式第６－２（その２）"
                    ' For the check ID in slot c, the form value goes in c+80, the compared value
                    ' in c+160 and the mark in c+240.
                    HJERRW(6, OUTCNT) = "EJ62201"
                    'チェック内容 
                    HJERRW(86, OUTCNT) = Val(dr2("tb1_J5211") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(JYWK(0)).ToString("#,0")
                    HJERRW(246, OUTCNT) = If((dr2("tb1_J5211") + 0) = JYWK(0), "○", "△")
                    HJERRW(7, OUTCNT) = "EJ62202"
                    'チェック内容 
                    HJERRW(87, OUTCNT) = Val(dr2("tb1_J5191") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(JYWK(1)).ToString("#,0")
                    HJERRW(247, OUTCNT) = If((dr2("tb1_J5191") + 0) = JYWK(1), "○", "△")
                    HJERRW(8, OUTCNT) = "EJ62203"
                    'チェック内容 
                    HJERRW(88, OUTCNT) = Val(dr2("tb1_J5191") + 0).ToString("#,0")
                    ' Example: J2191 = 100 and J3191 = 50 give 150, so J5191 = 150 is marked ○ and
                    ' any other value ×.
                    HJERRW(168, OUTCNT) = Val(dr2("tb1_J2191") + dr2("tb1_J3191") + 0).ToString("#,0")
                    HJERRW(248, OUTCNT) = If((dr2("tb1_J5191") + 0) = (dr2("tb1_J2191") + dr2("tb1_J3191") + 0), "○", "×")

                End While
            End If

            dr2.Dispose()
            dr2 = Nothing
        Catch ex As Exception
            ' Wraps the error with the function name and keeps the original as inner exception.
            Throw New Exception("J06022CHK " + ex.Message, ex)
        Finally
            If dr2 IsNot Nothing Then dr2.Dispose()
        End Try

        J06022CHK = True


	End Function


End Class
