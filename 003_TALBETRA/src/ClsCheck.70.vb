' Checks rows of JISY08KF741 for one year, prefecture and group code, and adds one result column
' per row to the shared HJERRW array, advancing the shared OUTCNT counter. The query selects
' either the current insurer (g選択=0) or every insurer with SEL=1 in 保険者マスタ (g選択=1), limited to HCD
' 300 to 887. Each row's J0010 text and J0011 amount are compared to give an error code and a
' ○/×/△ mark.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Data.SqlClient
Partial Public Class ClsCheck

    Public Function J070411FCHK(ByVal g選択 As Integer, ByVal g区分 As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim sql_Renamed As String = ""

        sql_Renamed = "SELECT "
        sql_Renamed = sql_Renamed & " tb1.NENDO As tb1_NENDO" ' 年度、
        sql_Renamed = sql_Renamed & ", tb1.CHKKEY As tb1_CHKKEY" ' チェックキー
        sql_Renamed = sql_Renamed & ", tb1.TCD As tb1_TCD" ' 都道府県コード
        sql_Renamed = sql_Renamed & ", tb1.HCD As tb1_HCD" ' 保険者コード
        sql_Renamed = sql_Renamed & ", tb1.J0010 As tb1_J0010" ' 平成24年4月～24年9月
        sql_Renamed = sql_Renamed & ", tb1.J0011 As tb1_J0011" ' 平成24年10月～25年3月
        sql_Renamed = sql_Renamed & " FROM JISY08KF741 As tb1 "
        ' Quotes in g区分 are doubled before it goes into the SQL. g選択 is written in as a literal,
        ' so the SQL itself tests 0=0 or 1=1 to choose which insurer condition applies.
        sql_Renamed = sql_Renamed & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                                    " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR " & _
                                                  "(select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND " & _
                                          "tb1.HCD between 300 AND 887 AND tb1.KBN = '" & Replace(g区分, "'", "''") & "'"
        ' The result stays False only until the loop ends. An error is rethrown instead of
        ' returned, so callers get either True or an exception.
        J070411FCHK = False

        Try

            dr = dbj.ExecuteSql2(sql_Renamed)


            If dr.HasRows = True Then
                While dr.Read = True

                    Dim w_NENDO As Date = dr.Item("tb1_NENDO")
                    Dim w_J0010 As Decimal = 0
                    Dim w_J0011 As Decimal = 0

                    ' These flags mark a half-filled pair. An empty J0010 with J0011=5 sets
                    ' w_J0010, and a filled J0010 with J0011=0 sets w_J0011. Both empty or both
                    ' filled leaves both flags at 0.
                    If dr.Item("tb1_J0010") = "" And dr.Item("tb1_J0011") <> 0 Then
                        w_J0010 = 1
                    End If

                    If dr.Item("tb1_J0010") <> "" And dr.Item("tb1_J0011") = 0 Then
                        w_J0011 = 1
                    End If

                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so each row becomes a new
                    ' column at OUTCNT while the 401 slots stay fixed.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = dr.Item("tb1_NENDO")
                    ' Characters 15-16 of CHKKEY, for example "04", become "4" through Val and
                    ' CStr, and are passed to HIdukeWA with the year date.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), CStr(Val(dr.Item("tb1_CHKKEY").SubString(15, 2))), "D")
                    HJERRW(2, OUTCNT) = dr.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = dr.Item("tb1_HCD")

                    ' Each group code gets its form number (553 to 571, rising by 2) and its form
                    ' title. An unknown code leaves both blank.
                    Select Case g区分
                        Case "7411"
                            HJERRW(4, OUTCNT) = 553
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－１）附表"
                        Case "7412"
                            HJERRW(4, OUTCNT) = 555
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－２）附表"
                        Case "7413"
                            HJERRW(4, OUTCNT) = 557
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－３）附表"
                        Case "7414"
                            HJERRW(4, OUTCNT) = 559
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－４）附表"
                        Case "7415"
                            HJERRW(4, OUTCNT) = 561
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－５）附表"
                        Case "7416"
                            HJERRW(4, OUTCNT) = 563
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－６）附表"
                        Case "7417"
                            HJERRW(4, OUTCNT) = 565
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－７）附表"
                        Case "7418"
                            HJERRW(4, OUTCNT) = 567
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－８）附表"
                        Case "7419"
                            HJERRW(4, OUTCNT) = 569
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－９）附表"
                        Case "741A"
                            HJERRW(4, OUTCNT) = 571
                            HJERRW(5, OUTCNT) = "様式第７－４（その１－10）附表"
                        Case Else
                            HJERRW(4, OUTCNT) = ""
                            HJERRW(5, OUTCNT) = ""
                    End Select


                    ' EJ74F01 is set whenever either value is present, even when the pair is
                    ' consistent.
                    HJERRW(6, OUTCNT) = If(dr.Item("tb1_J0010") = "" And dr.Item("tb1_J0011") = 0, "", "EJ74F01")

                    HJERRW(86, OUTCNT) = dr.Item("tb1_J0010")
                    ' The amount gets thousands separators, so 1234567 becomes 1,234,567.
                    HJERRW(166, OUTCNT) = Val(dr.Item("tb1_J0011")).ToString("#,0")

                    ' Both filled or both empty gives ○, an empty J0010 with an amount gives ×,
                    ' and a J0010 with a zero amount gives △.
                    HJERRW(246, OUTCNT) = If((w_J0010 + w_J0011) = 0, "○", If(w_J0010 = 1, "×", If(w_J0011 = 1, "△", "")))


                End While
            End If

            dr.Dispose()
            ' Clearing dr keeps the Finally block from disposing it a second time.
            dr = Nothing

        Catch ex As Exception
            ' The group code is added to the message, and the original error is kept as the inner
            ' exception.
            Throw New Exception("J070411FCHK(" & g区分 & ") " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        J070411FCHK = True
    End Function
End Class
