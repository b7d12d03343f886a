' Checks one appendix table of form 7-3 (part 1) for a given division code, reading that table's
' rows for the current year, prefecture and insurer selection through dbj.ExecuteSql2. Each
' fetched row becomes a new column of the shared HJERRW array after OUTCNT is advanced, so results
' pile up after whatever earlier checks left there. The division code picks the form number and
' title stored per row. The birth-date and care-cost fields decide an error code and a ○/×/△ mark.
Imports System.Web
Imports TALBETRA.InputClass
Imports System.Net.Mail

Partial Public Class ClsCheck

    ''' <summary>
    ''' 様式第７－３（その１）附表チェック（7311～7319, 731A）
    ''' </summary>
    ''' <param name="g選択">0:指定保険者のみ, 1:保険者マスタで選択された保険者</param>
    ''' <param name="g区分">7311～7319, 731A</param>
    ''' <returns>処理の成否</returns>
    Public Function J070311FCHK(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean
        Dim reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        SQLSTR = "SELECT "

        SQLSTR += " tb1.NENDO As tb1_NENDO"        '年度
        SQLSTR += ", tb1.CHKKEY As tb1_CHKKEY"    '点検キー
        SQLSTR += ", tb1.TCD As tb1_TCD"     '都道府県番号
        SQLSTR += ", tb1.HCD As tb1_HCD"     '保険者番号
        SQLSTR += ", tb1.J0010 As tb1_J0010"      '異動後の生年月日
        SQLSTR += ", tb1.J0011 As tb1_J0011"      '療養費

        SQLSTR += " FROM JISY08KF731 As tb1 "

        ' AND binds before OR, so a row qualifies when its HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and g選択 is 0,
        ' or when the insurer master has SEL=1 for it and g選択 is 1; only g区分 has its quotes
        ' doubled.
        SQLSTR += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        J070311FCHK = False

        Try
            reader = dbj.ExecuteSql2(SQLSTR)	'SQL文の実行

            If (reader.HasRows()) Then
                While reader.Read()
                    '年度
                    Dim W年度 As Date = reader("tb1_NENDO")
                    ' e1 and e2 are never both 1: e1 needs an empty birth date with nonzero cost,
                    ' e2 a filled date with zero cost.
                    Dim e1 As Decimal = If(reader("tb1_J0010") = "" And reader("tb1_J0011") <> 0, 1, 0) '年齢未入力、療養費入力
                    Dim e2 As Decimal = If(reader("tb1_J0010") <> "" And reader("tb1_J0011") = 0, 1, 0) '年齢入力、療養費未入力

                    OUTCNT += 1
                    '必要な作業領域のサイズを先に確保
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = reader("tb1_NENDO")					' 年度
					' Passes the year as yyyyMMdd together with the number read from the two
					' characters at offset 15 of the check key; a key shorter than 17 characters
					' makes Substring throw.
					HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(reader("tb1_CHKKEY").SubString(15, 2)), "D")					' 点検キー
                    HJERRW(2, OUTCNT) = reader("tb1_TCD")	' 都道府県番号
                    HJERRW(3, OUTCNT) = reader("tb1_HCD")	' 保険者番号
                    ' Codes 7311 to 7319 map to 353 to 369 in steps of 2, and 731A maps to 371;
                    ' any other code leaves both items empty.
                    Select Case g区分
                        Case "7311"
                            HJERRW(4, OUTCNT) = 353
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－１）附表"
                        Case "7312"
                            HJERRW(4, OUTCNT) = 355
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－２）附表"
                        Case "7313"
                            HJERRW(4, OUTCNT) = 357
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－３）附表"
                        Case "7314"
                            HJERRW(4, OUTCNT) = 359
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－４）附表"
                        Case "7315"
                            HJERRW(4, OUTCNT) = 361
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－５）附表"
                        Case "7316"
                            HJERRW(4, OUTCNT) = 363
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－６）附表"
                        Case "7317"
                            HJERRW(4, OUTCNT) = 365
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－７）附表"
                        Case "7318"
                            HJERRW(4, OUTCNT) = 367
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－８）附表"
                        Case "7319"
                            HJERRW(4, OUTCNT) = 369
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－９）附表"
                        Case "731A"
                            HJERRW(4, OUTCNT) = 371
                            HJERRW(5, OUTCNT) = "様式第７－３（その１－10）附表"
                        Case Else
                            HJERRW(4, OUTCNT) = ""
                            HJERRW(5, OUTCNT) = ""
                    End Select
                    ' EJ73F01 is set whenever either field is filled, even when both are, which
                    ' still earns ○ below.
                    HJERRW(6, OUTCNT) = If(reader("tb1_J0010") = "" And reader("tb1_J0011") = 0, "", "EJ73F01")

                    HJERRW(86, OUTCNT) = reader("tb1_J0010")
                    ' For example, 12345 becomes 12,345.
                    HJERRW(166, OUTCNT) = Val(reader("tb1_J0011")).ToString("#,0")
                    ' Example: an empty date with cost 5000 gives e1=1 and ×; a filled date with
                    ' cost 0 gives e2=1 and △; both empty or both filled give ○.
                    HJERRW(246, OUTCNT) =
                                    If(e1 + e2 = 0, "○",
                                    If(e1 = 1, "×",
                                    If(e2 = 1, "△", "")))
                End While
            End If
            reader.Dispose()
            ' Clearing the reader here lets the Finally block dispose it only when an exception
            ' skipped these lines.
            reader = Nothing

        Catch ex As Exception
            ' Callers see a failure as this exception, carrying the division code, and never as a
            ' False result.
            Throw New Exception("J070311FCHK(" & g区分 & ") " & ex.Message, ex)
        Finally
            If Not reader Is Nothing Then
                reader.Dispose()
                reader = Nothing
            End If

        End Try
        J070311FCHK = True
    End Function
End Class
