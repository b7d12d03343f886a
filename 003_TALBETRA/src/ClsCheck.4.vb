' Cross-checks the figures in each selected JISY01 row against values from JISY10, JISY07001C and
' JISY11 and against its own other columns, then appends one result row per JISY01 row to the
' shared two-dimensional array HJERRW. J01CHK1 picks rows by the shared values gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, plus either gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or the SEL flag in 保険者マスタ. It runs the query through
' dbj.ExecuteSql2 and reads the reader forward once. Each result row advances the shared counter
' OUTCNT, and the rows already in HJERRW up to OUTCNT are kept. Within a row, each check takes a
' code slot plus three parallel slots 80 apart: the reported value, the expected value and a mark.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Partial Public Class ClsCheck

    Public Function J01CHK1(ByVal g選択 As Integer) As Boolean
        Dim r As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        ' Every column is aliased with its table prefix so that same-named columns can be read
        ' apart by name: J0533 and J0071 from the two JISY10 joins, and J0062 and J0172 from tb1
        ' and tb5.
        SQLSTR = "SELECT "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ", tb1.TUKI As tb1_TUKI"
        SQLSTR &= ", tb1.TCD As tb1_TCD"
        SQLSTR &= ", tb1.HCD As tb1_HCD"
        SQLSTR &= ", tb1.J0061 As tb1_J0061"
        SQLSTR &= ", tb1.J0062 As tb1_J0062"
        SQLSTR &= ", tb1.J0063 As tb1_J0063"
        SQLSTR &= ", tb1.J0064 As tb1_J0064"
        SQLSTR &= ", tb1.J0065 As tb1_J0065"
        SQLSTR &= ", tb1.J0066 As tb1_J0066"
        SQLSTR &= ", tb1.J0071 As tb1_J0071"
        SQLSTR &= ", tb1.J0072 As tb1_J0072"
        SQLSTR &= ", tb1.J0073 As tb1_J0073"
        SQLSTR &= ", tb1.J0074 As tb1_J0074"
        SQLSTR &= ", tb1.J0081 As tb1_J0081"
        SQLSTR &= ", tb1.J0082 As tb1_J0082"
        SQLSTR &= ", tb1.J0083 As tb1_J0083"
        SQLSTR &= ", tb1.J0084 As tb1_J0084"
        SQLSTR &= ", tb1.J0091 As tb1_J0091"
        SQLSTR &= ", tb1.J0092 As tb1_J0092"
        SQLSTR &= ", tb1.J0093 As tb1_J0093"
        SQLSTR &= ", tb1.J0094 As tb1_J0094"
        SQLSTR &= ", tb1.J0121 As tb1_J0121"
        SQLSTR &= ", tb1.J0122 As tb1_J0122"
        SQLSTR &= ", tb1.J0123 As tb1_J0123"
        SQLSTR &= ", tb1.J0124 As tb1_J0124"
        SQLSTR &= ", tb1.J0141 As tb1_J0141"
        SQLSTR &= ", tb1.J0142 As tb1_J0142"
        SQLSTR &= ", tb1.J0143 As tb1_J0143"
        SQLSTR &= ", tb1.J0144 As tb1_J0144"
        SQLSTR &= ", tb1.J0171 As tb1_J0171"
        SQLSTR &= ", tb1.J0172 As tb1_J0172"
        SQLSTR &= ", tb1.J0173 As tb1_J0173"
        SQLSTR &= ", tb1.J0174 As tb1_J0174"
        SQLSTR &= ", tb2.J0533 As tb2_J0533"
        SQLSTR &= ", tb2.J0071 As tb2_J0071"
        SQLSTR &= ", tb3.J0533 As tb3_J0533"
        SQLSTR &= ", tb3.J0071 As tb3_J0071"
        SQLSTR &= ", tb4.J5225 As tb4_J5225"
        SQLSTR &= ", tb4.J5264 As tb4_J5264"
        SQLSTR &= ", tb4.J5214 As tb4_J5214"
        SQLSTR &= ", tb5.J0062 As tb5_J0062"
        SQLSTR &= ", tb5.J0112 As tb5_J0112"
        SQLSTR &= ", tb5.J0132 As tb5_J0132"
        SQLSTR &= ", tb5.J0172 As tb5_J0172"
        ' The LEFT JOINs keep the JISY01 row even when a related table has no match; that table's
        ' columns then come back as DBNull and count as 0 below.
        SQLSTR &= " FROM JISY01 As tb1 "
        SQLSTR &= " LEFT JOIN JISY10 As tb2"
        ' JISY10 is joined twice, once for DIV 00 and once for DIV 01, so that the J0533 and J0071
        ' values of both rows can be added together for checks EJ01001 and EJ01005.
        SQLSTR &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.DIV=00)"
        SQLSTR &= " LEFT JOIN JISY10 As tb3"
        SQLSTR &= " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=01)"
        SQLSTR &= " LEFT JOIN JISY07001C As tb4"
        SQLSTR &= " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        SQLSTR &= " LEFT JOIN JISY11 As tb5"
        SQLSTR &= " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"
        ' SQL AND binds tighter than OR, so the filter reads (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ AND g選択=0) OR
        ' (SEL=1 AND g選択=1), with g選択 pasted in as a literal; any other g選択 value matches no row.
        ' The HCD range of 1 to 299 applies in both modes.
        SQLSTR &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where " & "TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "
        ' The result starts False, but the function either throws or reaches the final True, so
        ' callers see a failure only as an exception.
        J01CHK1 = False

        Try

            'OdbcDataReaderオブジェクトの作成
            r = dbj.ExecuteSql2(SQLSTR)

            ' With no rows the loop is skipped, HJERRW and OUTCNT stay unchanged, and the function
            ' still returns True.
            If r.HasRows = True Then
                While r.Read

                    Dim チェックデータ1 As Date
                    チェックデータ1 = r("tb1_NENDO")

                    'チェック用数値取得************************************************************************************************
                    Dim HSEK(11) As String
                    Dim J0533_00, J0071_00, J0533_01, J0071_01, J5225, J5264, J5214, J0062, J0112, J0132, J0172 As Decimal
                    ' Each HSEK slot starts as the string "0", so a DBNull column from an
                    ' unmatched LEFT JOIN turns into 0 through Val. Slot 11 is never filled.
                    For J = 0 To 11
                        HSEK(J) = "0"
                    Next

                    If r.HasRows = True Then
                        ' Under Option Strict Off the column value is converted to String when it
                        ' is assigned, and Val parses it back into a number below.
                        If Not IsDBNull(r("tb2_J0533")) Then HSEK(0) = r("tb2_J0533")
                        If Not IsDBNull(r("tb2_J0071")) Then HSEK(1) = r("tb2_J0071")
                        If Not IsDBNull(r("tb3_J0533")) Then HSEK(2) = r("tb3_J0533")
                        If Not IsDBNull(r("tb3_J0071")) Then HSEK(3) = r("tb3_J0071")
                        If Not IsDBNull(r("tb4_J5225")) Then HSEK(4) = r("tb4_J5225")
                        If Not IsDBNull(r("tb4_J5264")) Then HSEK(5) = r("tb4_J5264")
                        If Not IsDBNull(r("tb4_J5214")) Then HSEK(6) = r("tb4_J5214")
                        If Not IsDBNull(r("tb5_J0062")) Then HSEK(7) = r("tb5_J0062")
                        If Not IsDBNull(r("tb5_J0112")) Then HSEK(8) = r("tb5_J0112")
                        If Not IsDBNull(r("tb5_J0132")) Then HSEK(9) = r("tb5_J0132")
                        If Not IsDBNull(r("tb5_J0172")) Then HSEK(10) = r("tb5_J0172")
                    End If
                    ' Val reads the leading numeric part of each string; for example, "1500" gives
                    ' 1500 and "0" gives 0. These values feed the expected-value slots.
                    J0533_00 = Val(HSEK(0))
                    J0533_01 = Val(HSEK(2))
                    J5225 = Val(HSEK(4))
                    J5264 = Val(HSEK(5))
                    J5214 = Val(HSEK(6))
                    J0071_00 = Val(HSEK(1))
                    J0071_01 = Val(HSEK(3))
                    J0062 = Val(HSEK(7))
                    J0112 = Val(HSEK(8))
                    J0132 = Val(HSEK(9))
                    J0172 = Val(HSEK(10))

                    ' OUTCNT is incremented before use, so the new row goes to the next index, and
                    ' after the call OUTCNT points at the last row written.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, which is why rows are the
                    ' second index. The 401 slots per row stay fixed, the row count grows by one
                    ' per record, and earlier rows keep their contents.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = r("tb1_NENDO")
                    If Not IsDBNull(r("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = r("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = r("tb1_TCD")
                    HJERRW(3, OUTCNT) = r("tb1_HCD")
                    ' Slots 0 to 3 hold the key columns, with TUKI set to "" when it is null.
                    ' Slots 4 and 5 hold fixed tags for this check set, and the check codes start
                    ' at slot 6.
                    HJERRW(4, OUTCNT) = 804
                    HJERRW(5, OUTCNT) = "様式第１"
                    HJERRW(6, OUTCNT) = "EJ01001"
                    ' Check k uses slot 6+k for its code, 86+k for the JISY01 value, 166+k for the
                    ' expected value and 246+k for the mark; for example, EJ01001 uses 6, 86, 166
                    ' and 246. The "#,0" format shows 1234567 as 1,234,567.
                    HJERRW(86, OUTCNT) = Val(r("tb1_J0061") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(J0533_00 + J0533_01).ToString("#,0")
                    ' ○ marks equality and × a difference. For example, J0061 = 500 with J0533 of
                    ' 300 for DIV 00 and 200 for DIV 01 gives 500 = 500 and ○, while a missing DIV
                    ' 01 row gives 300 and ×.
                    HJERRW(246, OUTCNT) = If(r("tb1_J0061") + 0 = (J0533_00 + J0533_01), "○", "×")
                    HJERRW(7, OUTCNT) = "EJ01002"
                    HJERRW(87, OUTCNT) = Val(r("tb1_J0062") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(J5225).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(r("tb1_J0062") + 0 = J5225, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ01003"
                    HJERRW(88, OUTCNT) = Val(r("tb1_J0063") + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(J5264).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(r("tb1_J0063") + 0 = J5264, "○", "×")
                    HJERRW(9, OUTCNT) = "EJ01004"
                    HJERRW(89, OUTCNT) = Val(r("tb1_J0064") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(J5214).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(r("tb1_J0064") + 0 = J5214, "○", "×")
                    HJERRW(10, OUTCNT) = "EJ01005"
                    HJERRW(90, OUTCNT) = Val(r("tb1_J0065") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(J0071_00 + J0071_01).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(r("tb1_J0065") + 0 = (J0071_00 + J0071_01), "○", "×")
                    HJERRW(11, OUTCNT) = "EJ01006"
                    HJERRW(91, OUTCNT) = Val(r("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(J0062).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(r("tb1_J0081") + 0 = J0062, "○", "×")
                    HJERRW(12, OUTCNT) = "EJ01007"
                    HJERRW(92, OUTCNT) = Val(r("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(J0112).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(r("tb1_J0091") + 0 = J0112, "○", "×")
                    ' The slot group 13/93/173/253 is left blank, so the later checks keep fixed
                    ' positions with an empty column in between.
                    HJERRW(13, OUTCNT) = ""
                    HJERRW(93, OUTCNT) = ""
                    HJERRW(173, OUTCNT) = ""
                    HJERRW(253, OUTCNT) = ""
                    HJERRW(14, OUTCNT) = "EJ01012"
                    HJERRW(94, OUTCNT) = Val(r("tb1_J0121") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(J0132).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(r("tb1_J0121") + 0 = J0132, "○", "×")
                    HJERRW(15, OUTCNT) = "EJ01015"
                    HJERRW(95, OUTCNT) = Val(r("tb1_J0071") + 0).ToString("#,0")
                    ' J0071 must equal J0072 + J0073 - J0074 from the same row; for example, 100 +
                    ' 30 - 10 = 120. The same pattern repeats below for the 008x, 009x, 012x, 014x
                    ' and 017x column groups.
                    HJERRW(175, OUTCNT) = Val(r("tb1_J0072") + r("tb1_J0073") - r("tb1_J0074") + 0).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(r("tb1_J0071") + 0 = (r("tb1_J0072") + r("tb1_J0073") - r("tb1_J0074") + 0), "○", "×")
                    HJERRW(16, OUTCNT) = "EJ01016"
                    HJERRW(96, OUTCNT) = Val(r("tb1_J0071") + 0).ToString("#,0")
                    ' EJ01016 and EJ01017 compare J0071 and J0072 with the sum of the first and
                    ' second columns of the 008x, 009x, 014x, 012x and 017x groups.
                    HJERRW(176, OUTCNT) = Val(r("tb1_J0081") + r("tb1_J0091") + r("tb1_J0141") + r("tb1_J0121") + r("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(r("tb1_J0071") + 0 = (r("tb1_J0081") + r("tb1_J0091") + r("tb1_J0141") + r("tb1_J0121") + r("tb1_J0171") + 0), "○", "×")
                    HJERRW(17, OUTCNT) = "EJ01017"
                    HJERRW(97, OUTCNT) = Val(r("tb1_J0072") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(r("tb1_J0082") + r("tb1_J0092") + r("tb1_J0142") + r("tb1_J0122") + r("tb1_J0172") + 0).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(r("tb1_J0072") + 0 = (r("tb1_J0082") + r("tb1_J0092") + r("tb1_J0142") + r("tb1_J0122") + r("tb1_J0172") + 0), "○", "×")
                    HJERRW(18, OUTCNT) = "EJ01018"
                    HJERRW(98, OUTCNT) = Val(r("tb1_J0081") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(r("tb1_J0082") + r("tb1_J0083") - r("tb1_J0084") + 0).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(r("tb1_J0081") + 0 = (r("tb1_J0082") + r("tb1_J0083") - r("tb1_J0084") + 0), "○", "×")
                    HJERRW(19, OUTCNT) = "EJ01019"
                    HJERRW(99, OUTCNT) = Val(r("tb1_J0091") + 0).ToString("#,0")
                    HJERRW(179, OUTCNT) = Val(r("tb1_J0092") + r("tb1_J0093") - r("tb1_J0094") + 0).ToString("#,0")
                    HJERRW(259, OUTCNT) = If(r("tb1_J0091") + 0 = (r("tb1_J0092") + r("tb1_J0093") - r("tb1_J0094") + 0), "○", "×")
                    HJERRW(20, OUTCNT) = "EJ01022"
                    HJERRW(100, OUTCNT) = Val(r("tb1_J0121") + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(r("tb1_J0122") + r("tb1_J0123") - r("tb1_J0124") + 0).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(r("tb1_J0121") + 0 = (r("tb1_J0122") + r("tb1_J0123") - r("tb1_J0124") + 0), "○", "×")
                    HJERRW(21, OUTCNT) = "EJ01023"
                    HJERRW(101, OUTCNT) = Val(r("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(r("tb1_J0142") + r("tb1_J0143") - r("tb1_J0144") + 0).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(r("tb1_J0141") + 0 = (r("tb1_J0142") + r("tb1_J0143") - r("tb1_J0144") + 0), "○", "×")
                    HJERRW(22, OUTCNT) = "EJ01025"
                    ' EJ01025 compares J0141 with tb5_J0172 from JISY11, which is a different
                    ' column from the tb1_J0172 used in EJ01029.
                    HJERRW(102, OUTCNT) = Val(r("tb1_J0141") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(J0172).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(r("tb1_J0141") + 0 = J0172, "○", "×")
                    HJERRW(23, OUTCNT) = "EJ01026"
                    HJERRW(103, OUTCNT) = Val(r("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(r("tb1_J0172") + r("tb1_J0173") - r("tb1_J0174") + 0).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(r("tb1_J0171") + 0 = (r("tb1_J0172") + r("tb1_J0173") - r("tb1_J0174") + 0), "○", "×")
                    HJERRW(24, OUTCNT) = "EJ01027"
                    HJERRW(104, OUTCNT) = Val(r("tb1_J0066") + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(0).ToString("#,0")
                    ' The last three checks expect zero and show △ rather than × for a nonzero
                    ' value; for example, J0066 = 5 shows 5 against 0 with △.
                    HJERRW(264, OUTCNT) = If(r("tb1_J0066") + 0 = 0, "○", "△")
                    HJERRW(25, OUTCNT) = "EJ01028"
                    HJERRW(105, OUTCNT) = Val(r("tb1_J0171") + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(265, OUTCNT) = If(r("tb1_J0171") + 0 = 0, "○", "△")
                    HJERRW(26, OUTCNT) = "EJ01029"
                    HJERRW(106, OUTCNT) = Val(r("tb1_J0172") + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(r("tb1_J0172") + 0 = 0, "○", "△")

                End While
            End If


            ' Disposing here and then clearing r stops the Finally block from disposing the reader
            ' a second time on the normal path.
            r.Dispose()
            r = Nothing

        Catch ex As Exception
            ' Any failure, including a column value that cannot be converted, is rethrown with the
            ' function name as a prefix and the original exception kept as the inner exception.
            ' Rows already added to HJERRW before the failure stay there.
            Throw New Exception("J01CHK1 " & ex.Message, ex)
        Finally
            ' On the error path r still holds the reader, so it is disposed here before the
            ' exception leaves the function.
            If Not (r Is Nothing) Then
                r.Dispose()
            End If
        End Try

        J01CHK1 = True
    End Function

End Class
