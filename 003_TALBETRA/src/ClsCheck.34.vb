' Checks JISY08F11A rows for the year in gﾈﾝﾄﾞ and the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, appending one
' result column per row to the shared HJERRW array and advancing the shared counter OUTCNT. Each
' column holds three checks, each with an error code, two values and a mark (○, × or △).
Imports System.Data.Odbc

Partial Public Class ClsCheck

    Public Function J07015FCHK(ByVal g選択 As Integer) As Boolean
        Dim RS As OdbcDataReader = Nothing
        Dim W_SQL As String = ""
        W_SQL = "SELECT "
        W_SQL &= " tb1.NENDO As tb1_NENDO"
        W_SQL &= ", tb1.CHKKEY As tb1_CHKKEY"
        W_SQL &= ", tb1.TCD As tb1_TCD"
        W_SQL &= ", tb1.HCD As tb1_HCD"
        W_SQL &= ", tb1.J0010 As tb1_J0010"
        W_SQL &= ", tb1.J0011 As tb1_J0011"
        W_SQL &= ", tb1.DIV As tb1_DIV"
        W_SQL &= ", tb1.J0016 As tb1_J0016"
        W_SQL &= ", tb1.J0017 As tb1_J0017"
        W_SQL &= ", tb1.J0019 As tb1_J0019"
        W_SQL &= ", tb1.入力フラグ As tb1_入力フラグ"
        W_SQL &= " FROM JISY08F11A As tb1 "
        ' AND binds tighter than OR, so g選択 0 keeps only HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every
        ' HCD whose 保険者マスタ SEL is 1, and other values match nothing.
        W_SQL &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "
        J07015FCHK = False

        Try
            RS = dbj.ExecuteSql2(W_SQL)
            If RS.HasRows Then
                While RS.Read
                    Dim wNENDO As Date = RS("tb1_NENDO")
                    ' At most one of these flags is 1; e.g. J0010 "" with J0011 5 gives w対象市町数 1,
                    ' hence mark ×.
                    Dim w対象市町数 As Decimal = If(RS("tb1_J0010") = "" And RS("tb1_J0011") <> 0, 1, 0)
                    Dim w交付対象額 As Decimal = If(RS("tb1_J0010") <> "" And RS("tb1_J0011") = 0, 1, 0)
                    Dim W_KEIKANA As Decimal = If(RS("tb1_入力フラグ") = 1, 1, 0)
                    ' e.g. J0016 2.5 and J0017 3 give 7.5, truncated to 7, which J0019 must equal
                    ' for ○.
                    Dim w歳出額合計 As Decimal = Math.Truncate(Val(RS("tb1_J0016") * RS("tb1_J0017")))

                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so rows go in the second
                    ' index.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = RS("tb1_NENDO")
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(RS("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = RS("tb1_TCD")
                    HJERRW(3, OUTCNT) = RS("tb1_HCD")

                    HJERRW(4, OUTCNT) = 103
                    HJERRW(5, OUTCNT) = "様式第７－１（その５）附表"
                    'エラーパターン
                    HJERRW(6, OUTCNT) = If(W_KEIKANA = 1 Or (RS("tb1_J0010") = "" And RS("tb1_J0011") = 0), "", "EJ71F01")
                    ' Slots 6–8 hold each check's error code, 86–88 and 166–168 its values,
                    ' 246–248 its mark; input flag 1 suppresses check 1's code.
                    HJERRW(86, OUTCNT) = RS("tb1_J0010")
                    HJERRW(166, OUTCNT) = Val(RS("tb1_J0011")).ToString("#,0")
                    HJERRW(246, OUTCNT) = If(w対象市町数 + w交付対象額 = 0, "○", If(w対象市町数 = 1, "×", If(w交付対象額 = 1, "△", "")))
                    HJERRW(7, OUTCNT) = If(W_KEIKANA = 1, "EJ71F98", "")
                    HJERRW(87, OUTCNT) = Val(RS("tb1_J0011")).ToString("#,0")
                    HJERRW(167, OUTCNT) = "0"
                    HJERRW(247, OUTCNT) = If(RS("tb1_J0011") = 0, "○", "△")
                    HJERRW(8, OUTCNT) = If(W_KEIKANA = 1 And RS("tb1_DIV") <= 30, "EJ71F99", "")
                    HJERRW(88, OUTCNT) = Val(RS("tb1_J0019")).ToString("#,0")
                    HJERRW(168, OUTCNT) = w歳出額合計.ToString("#,0")
                    HJERRW(248, OUTCNT) = If(RS("tb1_J0019") = w歳出額合計, "○", "△")
                End While
            End If
            ' Clearing RS stops Finally from disposing it a second time.
            RS.Dispose()
            RS = Nothing

        Catch ex As Exception
            Throw New Exception("J07015FCHK " & ex.Message, ex)
        Finally
            If IsNothing(RS) = False Then
                RS.Dispose()
            End If
        End Try

        ' Reached only without an exception; failures are rethrown prefixed with the function
        ' name.
        J07015FCHK = True
    End Function

End Class
