' Checks the summary-table rows in JISY09F11 for the current year and prefecture, limited to HCD
' 300–887, and appends one result record per row to the shared HJERRW array. Each record holds the
' row keys, a form number, three error-code slots and, per check, an entered value, a compared
' value and a ○/×/△ verdict. OUTCNT is the shared write position that each row advances.
Imports System.Data.Odbc
Partial Public Class ClsCheck
    Public Function J0801FCHK(ByVal g選択 As Integer) As Boolean

        Dim odr As OdbcDataReader = Nothing

        Dim sql As String = ""

        '総括表ファイル読込み
        sql = "SELECT "
        sql &= " tb1.NENDO As tb1_NENDO"
        sql &= ", tb1.CHKKEY As tb1_CHKKEY"
        sql &= ", tb1.TCD As tb1_TCD"
        sql &= ", tb1.HCD As tb1_HCD"
        sql &= ", tb1.J0010 As tb1_J0010"
        sql &= ", tb1.J0011 As tb1_J0011"
        sql &= ", tb1.DIV As tb1_DIV"
        sql &= ", tb1.J0016 As tb1_J0016"
        sql &= ", tb1.J0017 As tb1_J0017"
        sql &= ", tb1.J0019 As tb1_J0019"
        sql &= ", tb1.入力フラグ As tb1_入力フラグ"
        sql &= " FROM JISY09F11 As tb1 "
        ' When g選択 is 0, only the current HCD is read; when it is 1, every HCD whose SEL in 保険者マスタ
        ' is 1 is read.
        sql &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 300 AND 887 "

        J0801FCHK = False
        Try
            odr = dbj.ExecuteSql2(sql)

            If odr.HasRows = True Then

                Do While odr.Read = True
                    Dim wk_NENDO As Date = odr.Item("tb1_NENDO")

                    ' 入所丸 marks J0010 empty while J0011 is nonzero; 入所バツ marks J0010 filled while
                    ' J0011 is zero.
                    Dim 入所丸 As Decimal = If(odr.Item("tb1_J0010") = "" And odr.Item("tb1_J0011") <> 0, 1, 0)
                    Dim 入所バツ As Decimal = If(odr.Item("tb1_J0010") <> "" And odr.Item("tb1_J0011") = 0, 1, 0)
                    Dim 入所入力 As Decimal = If(odr.Item("tb1_入力フラグ") = 1, 1, 0)
                    ' The product is truncated, so 2.5 × 3 = 7.5 becomes 7.
                    Dim 短期入所療養介護費 As Decimal = Math.Truncate(Val(odr.Item("tb1_J0016") * odr.Item("tb1_J0017")))


                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so each row adds one column
                    ' and keeps earlier records.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    'INSERTテーブル更新用配列にセット
                    HJERRW(0, OUTCNT) = odr.Item("tb1_NENDO")
                    ' Characters 16–17 of CHKKEY become the numeric argument to HIdukeWA.
                    HJERRW(1, OUTCNT) = HIdukeWA(Date.Parse(gﾈﾝﾄﾞ).ToString("yyyyMMdd"), Val(odr.Item("tb1_CHKKEY").SubString(15, 2)), "D")
                    HJERRW(2, OUTCNT) = odr.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = odr.Item("tb1_HCD")
                    HJERRW(4, OUTCNT) = 651
                    HJERRW(5, OUTCNT) = "様式第８－１附表"
                    HJERRW(6, OUTCNT) = If(入所入力 = 1 Or (odr.Item("tb1_J0010") = "" And odr.Item("tb1_J0011") = 0), "", "EJ81F01")

                    ' Check column c keeps its entered value at 80+c, its compared value at 160+c
                    ' and its verdict at 240+c.
                    HJERRW(4 * 20 + 6, OUTCNT) = odr.Item("tb1_J0010")
                    HJERRW(8 * 20 + 6, OUTCNT) = Val(odr.Item("tb1_J0011")).ToString("#,0")
                    ' The row is ○ when neither flag is set, × when J0010 is empty with a nonzero
                    ' J0011, and △ otherwise.
                    HJERRW(12 * 20 + 6, OUTCNT) = If(入所丸 + 入所バツ = 0, "○", If(入所丸 = 1, "×", If(入所バツ = 1, "△", "")))

                    HJERRW(7, OUTCNT) = If(入所入力 = 1, "EJ81F98", "")

                    HJERRW(4 * 20 + 7, OUTCNT) = Val(odr.Item("tb1_J0011")).ToString("#,0")
                    HJERRW(8 * 20 + 7, OUTCNT) = "0"
                    HJERRW(12 * 20 + 7, OUTCNT) = If(odr.Item("tb1_J0011") = 0, "○", "△")

                    ' EJ81F99 is set only for entered rows whose DIV is 30 or less.
                    HJERRW(8, OUTCNT) = If(入所入力 = 1 And odr.Item("tb1_DIV") <= 30, "EJ81F99", "")

                    HJERRW(4 * 20 + 8, OUTCNT) = Val(odr.Item("tb1_J0019")).ToString("#,0")
                    HJERRW(8 * 20 + 8, OUTCNT) = 短期入所療養介護費.ToString("#,0")
                    HJERRW(12 * 20 + 8, OUTCNT) = If(odr.Item("tb1_J0019") = 短期入所療養介護費, "○", "△")

                Loop

            End If

            odr.Dispose()
            odr = Nothing

        Catch ex As Exception
            ' The method name is prefixed to the message so the caller can tell which check
            ' failed.
            Throw New Exception("J0801FCHK " & ex.Message, ex)
        Finally
            If odr IsNot Nothing Then
                odr.Dispose()
            End If
        End Try
        ' The result is True whenever no exception was thrown.
        Return True
    End Function
End Class
