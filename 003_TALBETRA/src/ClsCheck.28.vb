' Reads the JISY08KF711 rows for the current year and prefecture, filtered by the selection mode
' and category arguments, and adds one column per row to the shared two-dimensional array HJERRW,
' advancing the shared counter OUTCNT. Each column holds identifying fields, a form name and row
' number chosen by category, and three checks: J0010 against J0011, the input flag with DIV, and
' J0019 against the truncated product of J0016 and J0017. Option Strict Off lets the mixed-type
' comparisons on reader values compile through late binding.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsCheck


    '需要費計算チェック
    Public Function J070111FCHK(g選択 As Integer, g区分 As String) As Boolean

        Dim dr As OdbcDataReader = Nothing

        Dim SQLStr As String = ""

        SQLStr = "SELECT "
        SQLStr = SQLStr & " tb1.NENDO As tb1_NENDO"
        SQLStr = SQLStr & ", tb1.CHKKEY As tb1_CHKKEY"
        SQLStr = SQLStr & ", tb1.TCD As tb1_TCD"
        SQLStr = SQLStr & ", tb1.HCD As tb1_HCD"
        SQLStr = SQLStr & ", tb1.J0010 As tb1_J0010"
        SQLStr = SQLStr & ", tb1.J0011 As tb1_J0011"
        SQLStr = SQLStr & ", tb1.DIV As tb1_DIV"
        SQLStr = SQLStr & ", tb1.J0016 As tb1_J0016"
        SQLStr = SQLStr & ", tb1.J0017 As tb1_J0017"
        SQLStr = SQLStr & ", tb1.J0019 As tb1_J0019"
        SQLStr = SQLStr & ", tb1.入力フラグ As tb1_入力フラグ"

        SQLStr = SQLStr & " FROM JISY08KF711 As tb1 "
        ' When g選択 is 0 only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is read; when it is 1 every insurer whose
        ' 保険者マスタ SEL is 1 is read. HCD is always limited to 300–887, and quotes in g区分 are doubled
        ' before it is embedded.
        SQLStr = SQLStr & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 AND tb1.KBN = '" & Replace(g区分, "'", "''") & "'"

        ' Any failure is rethrown below, so a normal return is always True.
        J070111FCHK = False
        Try
            dr = dbj.ExecuteSql2(SQLStr)
            If dr.HasRows = True Then
                Do Until dr.Read() = False

                    Dim wﾈﾝﾄﾞ As Date         '年度
                    wﾈﾝﾄﾞ = dr("tb1_NENDO")

                    ' wTEXT1 marks an error (J0010 blank but J0011 nonzero) and wTEXT2 a warning
                    ' (J0010 filled but J0011 zero).
                    Dim wTEXT1 As Decimal = If(dr("tb1_J0010") = "" And dr("tb1_J0011") <> 0, 1, 0)   'エラー
                    Dim wTEXT2 As Decimal = If(dr("tb1_J0010") <> "" And dr("tb1_J0011") = 0, 1, 0)   '空白警告
                    Dim wTEXT3 As Decimal = If(dr("tb1_入力フラグ") = 1, 1, 0)

                    ' The product is truncated toward zero, e.g. J0016 3 and J0017 2.5 give 7.5,
                    ' stored as 7.
                    Dim wCOU As Decimal = System.Math.Truncate(Val(dr("tb1_J0016") * dr("tb1_J0017")))
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so each fetched row becomes
                    ' column OUTCNT, and the first dimension stays fixed at 0–400.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    HJERRW(0, OUTCNT) = dr("tb1_NENDO")  '年度
                    ' Takes two characters from position 15 of CHKKEY, so a key shorter than 17
                    ' characters throws and is reported through the Catch.
                    HJERRW(1, OUTCNT) = HIdukeWA(DateTime.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(dr("tb1_CHKKEY").SubString(15, 2)), "D")  '編集執行年度
                    HJERRW(2, OUTCNT) = dr("tb1_TCD")     '都道府県コード
                    HJERRW(3, OUTCNT) = dr("tb1_HCD")     '保険者コード
                    ' Each known category maps to row numbers 54 to 72 in steps of 2 with the
                    ' matching form name; any other value leaves both blank.
                    Select Case g区分
                        Case "7111"
                            HJERRW(4, OUTCNT) = 54    '行番号
                            HJERRW(5, OUTCNT) = "様式第７－１（その１－１）附表"    '帳票
                        Case "7112"
                            HJERRW(4, OUTCNT) = 56    '行番号
                            HJERRW(5, OUTCNT) = "様式第７－１（その１－２）附表"    '帳票
                        Case "7113"
                            HJERRW(4, OUTCNT) = 58    '行番号
                            HJERRW(5, OUTCNT) = "様式第７－１（その１－３）附表"    '帳票
                        Case "7114"
                            HJERRW(4, OUTCNT) = 60    '行番号
                            HJERRW(5, OUTCNT) = "様式第７－１（その１－４）附表"    '帳票
                        Case "7115"
                            HJERRW(4, OUTCNT) = 62    '行番号
                            HJERRW(5, OUTCNT) = "様式第７－１（その１－５）附表"    '帳票
                        Case "7116"
                            HJERRW(4, OUTCNT) = 64    '行番号
                            HJERRW(5, OUTCNT) = "様式第７－１（その１－６）附表"    '帳票
                        Case "7117"
                            HJERRW(4, OUTCNT) = 66    '行番号
                            HJERRW(5, OUTCNT) = "様式第７－１（その１－７）附表"    '帳票
                        Case "7118"
                            HJERRW(4, OUTCNT) = 68    '行番号
                            HJERRW(5, OUTCNT) = "様式第７－１（その１－８）附表"    '帳票
                        Case "7119"
                            HJERRW(4, OUTCNT) = 70    '行番号
                            HJERRW(5, OUTCNT) = "様式第７－１（その１－９）附表"    '帳票
                        Case "711A"
                            HJERRW(4, OUTCNT) = 72    '行番号
                            HJERRW(5, OUTCNT) = "様式第７－１（その１－10）附表"    '帳票
                        Case Else
                            HJERRW(4, OUTCNT) = ""    '行番号
                            HJERRW(5, OUTCNT) = ""    '帳票
                    End Select
                    ' Slots 6–8 hold error codes, and each code's values and mark sit 80, 160 and
                    ' 240 slots further on. EJ71F01 is suppressed when the input flag is set or
                    ' both fields are empty.
                    HJERRW(6, OUTCNT) = If(wTEXT3 = 1 Or (dr("tb1_J0010") = "" And dr("tb1_J0011") = 0), "", "EJ71F01")    'エラー内容
                    HJERRW(86, OUTCNT) = dr("tb1_J0010")    'J0010
                    HJERRW(166, OUTCNT) = Val(dr("tb1_J0011")).ToString("#,0")    'J0011
                    ' ○ when neither condition holds, × for the error, △ for the blank warning.
                    HJERRW(246, OUTCNT) = If(wTEXT1 + wTEXT2 = 0, "○", If(wTEXT1 = 1, "×", If(wTEXT2 = 1, "△", "")))   '備考
                    HJERRW(7, OUTCNT) = If(wTEXT3 = 1, "EJ71F98", "")   '入力データなし
                    HJERRW(87, OUTCNT) = Val(dr("tb1_J0011")).ToString("#,0")    'J0011
                    HJERRW(167, OUTCNT) = "0"
                    HJERRW(247, OUTCNT) = If(dr("tb1_J0011") = 0, "○", "△")    '備考
                    ' EJ71F99 applies only when the input flag is set and DIV is 30 or less.
                    HJERRW(8, OUTCNT) = If(wTEXT3 = 1 And dr("tb1_DIV") <= 30, "EJ71F99", "")    '入力単位チェック
                    HJERRW(88, OUTCNT) = Val(dr("tb1_J0019")).ToString("#,0")    'J0019
                    HJERRW(168, OUTCNT) = wCOU.ToString("#,0")
                    ' E.g. J0019 of 7 against the computed 7 gives ○; any difference gives △.
                    HJERRW(248, OUTCNT) = If(dr("tb1_J0019") = wCOU, "○", "△")    '備考

                Loop
            End If
            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            ' The message is prefixed with the function name and category, and the original
            ' exception is kept as the inner exception.
            Throw New Exception("J070111FCHK(" & g区分 & ") " & ex.Message, ex)
        Finally
            ' dr is Nothing after a normal Dispose above, so it is disposed here only when an
            ' exception skipped that step.
            If Not dr Is Nothing Then
                dr.Dispose()
            End If
        End Try

        J070111FCHK = True
    End Function

End Class
