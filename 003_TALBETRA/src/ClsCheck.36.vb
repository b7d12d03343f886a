' Builds the error-check rows for the annex report named in column 5. It queries JISY08F11B for
' the year in gﾈﾝﾄﾞ and the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then appends one entry per row to the
' shared HJERRW array while advancing the shared OUTCNT counter. The globals used in the query
' must be set before the call, and new entries go after whatever HJERRW already holds.
Imports System.Data.Odbc

Partial Public Class ClsCheck

    Public Function J07016FCHK(g選択 As Integer) As Boolean

        Dim myReader As OdbcDataReader = Nothing
        Dim SqlTxt As String = ""

        SqlTxt = "SELECT "
        SqlTxt &= " tb1.NENDO As tb1_NENDO"
        SqlTxt &= ", tb1.CHKKEY As tb1_CHKKEY"
        SqlTxt &= ", tb1.TCD As tb1_TCD"
        SqlTxt &= ", tb1.HCD As tb1_HCD"
        SqlTxt &= ", tb1.J0010 As tb1_J0010"
        SqlTxt &= ", tb1.J0011 As tb1_J0011"
        SqlTxt &= ", tb1.DIV As tb1_DIV"
        SqlTxt &= ", tb1.J0016 As tb1_J0016"
        SqlTxt &= ", tb1.J0017 As tb1_J0017"
        SqlTxt &= ", tb1.J0019 As tb1_J0019"
        SqlTxt &= ", tb1.入力フラグ As tb1_入力フラグ"
        SqlTxt &= " FROM JISY08F11B As tb1 "
        SqlTxt &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "'"
        SqlTxt &= " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' With g選択 = 0 only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches; with g選択 = 1 every insurer whose
        ' SEL is 1 in 保険者マスタ for the same TCD and HCD matches; any other value matches no rows.
        SqlTxt &= " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where "
        SqlTxt &= "TCD=tb1.TCD"
        SqlTxt &= " AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))"
        SqlTxt &= " AND tb1.HCD between 001 AND 299 "

        J07016FCHK = False

        Try
            myReader = dbj.ExecuteSql2(SqlTxt)

            If myReader.HasRows Then
                Do While myReader.Read
                    Dim w社会保険診療報酬支払基金等 As Date = myReader("tb1_NENDO")
                    Dim v手入力なし社会保険診療報酬支払基金等 As Decimal = If(myReader("tb1_J0010") = "" And myReader("tb1_J0011") <> 0, 1, 0)
                    Dim v手入力あり社会保険診療報酬支払基金等 As Decimal = If(myReader("tb1_J0010") <> "" And myReader("tb1_J0011") = 0, 1, 0)
                    Dim v既存手入力無し As Decimal = If(myReader("tb1_入力フラグ") = 1, 1, 0)
                    ' Computed amount is J0016 times J0017 truncated toward zero by Fix, e.g. 12.5
                    ' × 3 = 37.5 gives 37; the third item's mark compares J0019 with it.
                    Dim v既存計算医療費の額 As Decimal = Fix(Val(myReader("tb1_J0016") * myReader("tb1_J0017")))

                    '出力対象リストに追加

                    OUTCNT += 1
                    ' ReDim Preserve can only resize the last dimension, so entries are indexed by
                    ' the second subscript and the 0 to 400 item slots stay fixed.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = myReader("tb1_NENDO")                                     '-- 0:年度
                    ' Passes the year as yyyyMMdd, the two characters at zero-based position 15 of
                    ' CHKKEY as a number, and "D" to HIdukeWA.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(myReader("tb1_CHKKEY").SubString(15, 2)), "D")  '-- 1:表番号
                    HJERRW(2, OUTCNT) = myReader("tb1_TCD")                                       '-- 2:都道府県番号
                    HJERRW(3, OUTCNT) = myReader("tb1_HCD")                                       '-- 3:保険者番号
                    HJERRW(4, OUTCNT) = "105"                                                     '-- 4:様式類
                    HJERRW(5, OUTCNT) = "様式第７－１（その６）附表"                              '-- 5:帳票名
                    ' Item slots step by 80: error code at 6+i, values at 86+i and 166+i, mark at
                    ' 246+i, for i = 0 to 2. No error code when the input flag is 1 or when J0010
                    ' is empty and J0011 is zero.
                    HJERRW(6, OUTCNT) = If(v既存手入力無し = 1 Or myReader("tb1_J0010") = "" And myReader("tb1_J0011") = 0, "", "EJ71F01")
                    '                                                                             '-- 7:エラー項目
                    HJERRW(86, OUTCNT) = myReader("tb1_J0010")                                    '-- 8:社会保険診療報酬支払基金等名称
                    HJERRW(166, OUTCNT) = Val(myReader("tb1_J0011")).ToString("#,0")             '-- 2:手入力あり社会保険診療報酬算定額
                    ' ○ when name and amount are both given or both absent, × when only the amount
                    ' is given, △ when only the name is given.
                    HJERRW(246, OUTCNT) = If(v手入力なし社会保険診療報酬支払基金等 + v手入力あり社会保険診療報酬支払基金等 = 0, "○", If(v手入力なし社会保険診療報酬支払基金等 = 1, "×", If(v手入力あり社会保険診療報酬支払基金等 = 1, "△", "")))
                    HJERRW(7, OUTCNT) = If(v既存手入力無し = 1, "EJ71F98", "")
                    '                                                                             '-- 7:エラー項目
                    HJERRW(87, OUTCNT) = Val(myReader("tb1_J0011")).ToString("#,0")              '-- 2:国保組合等診療報酬算定額
                    HJERRW(167, OUTCNT) = "0"                                                   '-- 2:国保組合等診療報酬査定減
                    HJERRW(247, OUTCNT) = If(myReader("tb1_J0011") = 0, "○", "△")
                    ' EJ71F99 is set only when the input flag is 1 and DIV is at most 30.
                    HJERRW(8, OUTCNT) = If(v既存手入力無し = 1 And myReader("tb1_DIV") <= 30, "EJ71F99", "")
                    '                                                                             '-- 7:エラー項目
                    HJERRW(88, OUTCNT) = Val(myReader("tb1_J0019")).ToString("#,0")              '-- 2:医療費の額
                    HJERRW(168, OUTCNT) = v既存計算医療費の額.ToString("#,0")                   '-- 2:算定額
                    HJERRW(248, OUTCNT) = If(myReader("tb1_J0019") = v既存計算医療費の額, "○", "△")

                Loop
            End If
            ' Cleared so Finally disposes the reader only when an exception left it open, not a
            ' second time.
            myReader.Dispose()
            myReader = Nothing
        Catch ex As Exception
            ' Keeps the original exception as inner exception, so callers get an exception rather
            ' than False on failure.
            Throw New Exception("J07016FCHK " & ex.Message, ex)
        Finally
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try
        ' True is returned only after every row has been appended.
        J07016FCHK = True
    End Function
End Class
