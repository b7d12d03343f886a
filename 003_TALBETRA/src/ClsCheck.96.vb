' Cross-checks stored figures for one fiscal year and prefecture and writes one result row per
' record into the shared HJERRW grid. J09006CHK builds a single query: the JISY10B row drives it,
' and six tables are left-joined on NENDO, TCD and HCD. For each row it reads eighteen comparison
' values, defaulting absent ones to zero, and writes eighteen entries of code, stored value,
' comparison value and a ○ or × match mark. It reads the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and dbj, and it advances OUTCNT, so its rows land after any rows already in HJERRW.
' Option Strict Off is needed because the code does late-bound arithmetic and comparisons directly
' on reader values.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System

Partial Public Class ClsCheck

    ''' <summary>
    ''' 様式第９（その６）	⑤　人件費明細書 100単位当たり人件費	10節	11人
    ''' </summary>
    Public Function J09006CHK(ByVal g選択 As Integer) As Boolean

        ' It becomes True only after the whole reader has been processed; a failure leaves through
        ' the rethrow in Catch instead of returning a value.
        Dim RtnCode As Boolean = False 'True:正常終了 False:異常終了

        Dim rs As OdbcDataReader = Nothing
        Dim SelSql As String
        Dim cnt As Integer

        SelSql = ""
        SelSql = "SELECT "
        SelSql = SelSql & " tb1.NENDO As tb1_NENDO"
        SelSql = SelSql & ", tb1.TUKI As tb1_TUKI"
        SelSql = SelSql & ", tb1.TCD As tb1_TCD"
        SelSql = SelSql & ", tb1.HCD As tb1_HCD"
        SelSql = SelSql & ", tb1.J0111 As tb1_J0111"
        SelSql = SelSql & ", tb1.J0121 As tb1_J0121"
        SelSql = SelSql & ", tb1.J0132 As tb1_J0132"
        SelSql = SelSql & ", tb1.J0133 As tb1_J0133"
        SelSql = SelSql & ", tb1.J0211 As tb1_J0211"
        SelSql = SelSql & ", tb1.J0221 As tb1_J0221"
        SelSql = SelSql & ", tb1.J0232 As tb1_J0232"
        SelSql = SelSql & ", tb1.J0233 As tb1_J0233"
        SelSql = SelSql & ", tb1.J0311 As tb1_J0311"
        SelSql = SelSql & ", tb1.J0321 As tb1_J0321"
        SelSql = SelSql & ", tb1.J0332 As tb1_J0332"
        SelSql = SelSql & ", tb1.J0333 As tb1_J0333"
        SelSql = SelSql & ", tb1.J0411 As tb1_J0411"
        SelSql = SelSql & ", tb1.J0421 As tb1_J0421"
        SelSql = SelSql & ", tb1.J0432 As tb1_J0432"
        SelSql = SelSql & ", tb1.J0433 As tb1_J0433"
        SelSql = SelSql & ", tb1.J0511 As tb1_J0511"
        SelSql = SelSql & ", tb1.J0521 As tb1_J0521"
        SelSql = SelSql & ", tb2.J1215 As tb2_J1215"
        SelSql = SelSql & ", tb2.J2215 As tb2_J2215"
        SelSql = SelSql & ", tb3.J1191 As tb3_J1191"
        SelSql = SelSql & ", tb3.J2191 As tb3_J2191"
        SelSql = SelSql & ", tb3.J3215 As tb3_J3215"
        SelSql = SelSql & ", tb3.J3191 As tb3_J3191"
        SelSql = SelSql & ", tb3.J4215 As tb3_J4215"
        SelSql = SelSql & ", tb3.J4191 As tb3_J4191"
        SelSql = SelSql & ", tb3.J5215 As tb3_J5215"
        SelSql = SelSql & ", tb3.J5191 As tb3_J5191"
        SelSql = SelSql & ", tb4.J0193 As tb4_J0193"
        SelSql = SelSql & ", tb4.J0192 As tb4_J0192"
        SelSql = SelSql & ", tb5.J0193 As tb5_J0193"
        SelSql = SelSql & ", tb5.J0192 As tb5_J0192"
        SelSql = SelSql & ", tb6.J0193 As tb6_J0193"
        SelSql = SelSql & ", tb6.J0192 As tb6_J0192"
        SelSql = SelSql & ", tb7.J0193 As tb7_J0193"
        SelSql = SelSql & ", tb7.J0192 As tb7_J0192"
        ' Because every join is a LEFT JOIN, a JISY10B row is kept even when a joined table has no
        ' matching record; those columns then come back as DBNull and are handled by the IsDBNull
        ' checks below.
        SelSql = SelSql & " FROM JISY10B As tb1 "
        SelSql = SelSql & " LEFT JOIN JISY07001B As tb2"
        SelSql = SelSql & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        SelSql = SelSql & " LEFT JOIN JISY07002B As tb3"
        SelSql = SelSql & " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        SelSql = SelSql & " LEFT JOIN JISY083 As tb4"
        SelSql = SelSql & " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        SelSql = SelSql & " LEFT JOIN JISY0832 As tb5"
        SelSql = SelSql & " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"
        SelSql = SelSql & " LEFT JOIN JISY0833 As tb6"
        SelSql = SelSql & " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
        SelSql = SelSql & " LEFT JOIN JISY0834 As tb7"
        SelSql = SelSql & " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD)"

        'WHERE
        SelSql = SelSql & " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' g選択 is spliced in as a literal, so one of the two OR branches becomes a constant false
        ' test; AND binds before OR inside the outer parentheses. With 0 the text reads "... AND
        ' 0=0 OR (...)=1 AND 0=1", so only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With 1 the first branch
        ' fails, and every insurer whose SEL in 保険者マスタ is 1 is taken instead.
        SelSql = SelSql & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0"
        SelSql = SelSql & " OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1))"
        '是正等は表示しないため追加
        SelSql = SelSql & " AND tb1.HCD between 001 AND 299 "

        RtnCode = False
        Try

            ' The returned reader is read forward once; it is released after the loop, and again
            ' in Finally if an exception cut the loop short.
            rs = dbj.ExecuteSql2(SelSql)

            If rs.HasRows = True Then

                While rs.Read = True

                    Dim HitDate As Date = rs("tb1_NENDO")

                    ' Every slot starts as the text "0", so a missing joined record or a DBNull
                    ' field becomes 0 after Val. For example, with no JISY083 row, ValData(10)
                    ' stays "0", KOM02219 is 0, and a stored J0132 of 0 is marked ○.
                    Dim ValData(18) As String
                    For cnt = 0 To 18
                        ValData(cnt) = "0"
                    Next cnt

                    If rs.HasRows = True Then

                        ' Slots are filled in table order, which differs from the pairing order
                        ' used below: slots 0, 2, 10 and 11 feed the first block of four checks,
                        ' and slots 1, 3, 12 and 13 feed the second.
                        If Not IsDBNull(rs("tb2_J1215")) Then
                            ValData(0) = rs("tb2_J1215")
                        End If
                        If Not IsDBNull(rs("tb2_J2215")) Then
                            ValData(1) = rs("tb2_J2215")
                        End If
                        If Not IsDBNull(rs("tb3_J1191")) Then
                            ValData(2) = rs("tb3_J1191")
                        End If
                        If Not IsDBNull(rs("tb3_J2191")) Then
                            ValData(3) = rs("tb3_J2191")
                        End If
                        If Not IsDBNull(rs("tb3_J3215")) Then
                            ValData(4) = rs("tb3_J3215")
                        End If
                        If Not IsDBNull(rs("tb3_J3191")) Then
                            ValData(5) = rs("tb3_J3191")
                        End If
                        If Not IsDBNull(rs("tb3_J4215")) Then
                            ValData(6) = rs("tb3_J4215")
                        End If
                        If Not IsDBNull(rs("tb3_J4191")) Then
                            ValData(7) = rs("tb3_J4191")
                        End If
                        If Not IsDBNull(rs("tb3_J5215")) Then
                            ValData(8) = rs("tb3_J5215")
                        End If
                        If Not IsDBNull(rs("tb3_J5191")) Then
                            ValData(9) = rs("tb3_J5191")
                        End If
                        If Not IsDBNull(rs("tb4_J0193")) Then
                            ValData(10) = rs("tb4_J0193")
                        End If
                        If Not IsDBNull(rs("tb4_J0192")) Then
                            ValData(11) = rs("tb4_J0192")
                        End If
                        If Not IsDBNull(rs("tb5_J0193")) Then
                            ValData(12) = rs("tb5_J0193")
                        End If
                        If Not IsDBNull(rs("tb5_J0192")) Then
                            ValData(13) = rs("tb5_J0192")
                        End If
                        If Not IsDBNull(rs("tb6_J0193")) Then
                            ValData(14) = rs("tb6_J0193")
                        End If
                        If Not IsDBNull(rs("tb6_J0192")) Then
                            ValData(15) = rs("tb6_J0192")
                        End If
                        If Not IsDBNull(rs("tb7_J0193")) Then
                            ValData(16) = rs("tb7_J0193")
                        End If
                        If Not IsDBNull(rs("tb7_J0192")) Then
                            ValData(17) = rs("tb7_J0192")
                        End If

                    End If


                    ' Val reads only the leading numeric part of each text and returns a Double,
                    ' which is then narrowed to Decimal. The names group the values into five
                    ' blocks: four checks each for the first four and two for the last. Each block
                    ' pairs one JISY07001B or JISY07002B value and one JISY07002B value, and the
                    ' first four blocks add the two columns of JISY083, JISY0832, JISY0833 or
                    ' JISY0834 respectively.
                    Dim KOM01111 As Decimal = Val(ValData(0))
                    Dim KOM01112 As Decimal = Val(ValData(2))
                    Dim KOM02219 As Decimal = Val(ValData(10))
                    Dim KOM02221 As Decimal = Val(ValData(11))
                    Dim KOM01211 As Decimal = Val(ValData(1))
                    Dim KOM01212 As Decimal = Val(ValData(3))
                    Dim KOM03219 As Decimal = Val(ValData(12))
                    Dim KOM03221 As Decimal = Val(ValData(13))
                    Dim KOM01311 As Decimal = Val(ValData(4))
                    Dim KOM01312 As Decimal = Val(ValData(5))
                    Dim KOM04219 As Decimal = Val(ValData(14))
                    Dim KOM04221 As Decimal = Val(ValData(15))
                    Dim KOM01411 As Decimal = Val(ValData(6))
                    Dim KOM01412 As Decimal = Val(ValData(7))
                    Dim KOM05219 As Decimal = Val(ValData(16))
                    Dim KOM05221 As Decimal = Val(ValData(17))
                    Dim KOM01511 As Decimal = Val(ValData(8))
                    Dim KOM01512 As Decimal = Val(ValData(9))

                    ' OUTCNT is raised before use, so this record takes the next free row. ReDim
                    ' Preserve may only resize the last dimension, which is why the record index
                    ' is second and the first dimension is fixed at 400. Each call copies the
                    ' whole array to grow it by one row.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve HJERRW(400, OUTCNT)
                    HJERRW(0, OUTCNT) = rs("tb1_NENDO")
                    ' A DBNull month is stored as an empty string, while year, prefecture and
                    ' insurer are copied as read.
                    If Not IsDBNull(rs("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = rs("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = rs("tb1_TCD")
                    HJERRW(3, OUTCNT) = rs("tb1_HCD")
                    HJERRW(4, OUTCNT) = CStr(756)
                    HJERRW(5, OUTCNT) = "様式第９（その６）"

                    ' Item k, counted from 0 to 17, uses column 6+k for its code, 86+k for the
                    ' stored value, 166+k for the comparison value and 246+k for the mark. EJ09607
                    ' is k=2, so it fills columns 8, 88, 168 and 248.
                    HJERRW(6, OUTCNT) = "EJ09605"
                    ' The "#,0" format rounds to a whole number with group separators. Because the
                    ' mark compares the raw values, 1234.4 against 1234 displays "1,234" on both
                    ' sides yet is marked ×.
                    HJERRW(86, OUTCNT) = Val(rs("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(KOM01111).ToString("#,0")
                    ' The mark is "○" when the stored value equals the comparison value and "×"
                    ' otherwise. Since missing comparison data counts as 0, a stored 0 with no
                    ' joined record is marked ○.
                    HJERRW(246, OUTCNT) = If(rs("tb1_J0111") + 0 = KOM01111, "○", "×")

                    HJERRW(7, OUTCNT) = "EJ09606"
                    HJERRW(87, OUTCNT) = Val(rs("tb1_J0121") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(KOM01112).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(rs("tb1_J0121") + 0 = KOM01112, "○", "×")

                    HJERRW(8, OUTCNT) = "EJ09607"
                    ' The third check of each of the first four blocks is shown with eight
                    ' decimals instead of "#,0"; a value of 0.125 becomes "0.12500000".
                    HJERRW(88, OUTCNT) = Val(rs("tb1_J0132") + 0).ToString("0.00000000")
                    HJERRW(168, OUTCNT) = Val(KOM02219).ToString("0.00000000")
                    HJERRW(248, OUTCNT) = If(rs("tb1_J0132") + 0 = KOM02219, "○", "×")

                    HJERRW(9, OUTCNT) = "EJ09608"
                    ' The fourth check of each block returns to whole-number grouping.
                    HJERRW(89, OUTCNT) = Val(rs("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(KOM02221).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(rs("tb1_J0133") + 0 = KOM02221, "○", "×")

                    HJERRW(10, OUTCNT) = "EJ09609"
                    ' The second block repeats the first block's four-check pattern, with JISY0832
                    ' as the ratio and count source.
                    HJERRW(90, OUTCNT) = Val(rs("tb1_J0211") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(KOM01211).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(rs("tb1_J0211") + 0 = KOM01211, "○", "×")

                    HJERRW(11, OUTCNT) = "EJ09610"
                    HJERRW(91, OUTCNT) = Val(rs("tb1_J0221") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(KOM01212).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(rs("tb1_J0221") + 0 = KOM01212, "○", "×")

                    HJERRW(12, OUTCNT) = "EJ09611"
                    HJERRW(92, OUTCNT) = Val(rs("tb1_J0232") + 0).ToString("0.00000000")
                    HJERRW(172, OUTCNT) = Val(KOM03219).ToString("0.00000000")
                    HJERRW(252, OUTCNT) = If(rs("tb1_J0232") + 0 = KOM03219, "○", "×")

                    HJERRW(13, OUTCNT) = "EJ09612"
                    HJERRW(93, OUTCNT) = Val(rs("tb1_J0233") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(KOM03221).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(rs("tb1_J0233") + 0 = KOM03221, "○", "×")

                    HJERRW(14, OUTCNT) = "EJ09613"
                    ' The third block draws its ratio and count from JISY0833.
                    HJERRW(94, OUTCNT) = Val(rs("tb1_J0311") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(KOM01311).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(rs("tb1_J0311") + 0 = KOM01311, "○", "×")

                    HJERRW(15, OUTCNT) = "EJ09614"
                    HJERRW(95, OUTCNT) = Val(rs("tb1_J0321") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(KOM01312).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(rs("tb1_J0321") + 0 = KOM01312, "○", "×")

                    HJERRW(16, OUTCNT) = "EJ09615"
                    HJERRW(96, OUTCNT) = Val(rs("tb1_J0332") + 0).ToString("0.00000000")
                    HJERRW(176, OUTCNT) = Val(KOM04219).ToString("0.00000000")
                    HJERRW(256, OUTCNT) = If(rs("tb1_J0332") + 0 = KOM04219, "○", "×")

                    HJERRW(17, OUTCNT) = "EJ09616"
                    HJERRW(97, OUTCNT) = Val(rs("tb1_J0333") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(KOM04221).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(rs("tb1_J0333") + 0 = KOM04221, "○", "×")

                    HJERRW(18, OUTCNT) = "EJ09617"
                    ' The fourth block draws its ratio and count from JISY0834.
                    HJERRW(98, OUTCNT) = Val(rs("tb1_J0411") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(KOM01411).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(rs("tb1_J0411") + 0 = KOM01411, "○", "×")

                    HJERRW(19, OUTCNT) = "EJ09618"
                    HJERRW(99, OUTCNT) = Val(rs("tb1_J0421") + 0).ToString("#,0")
                    HJERRW(179, OUTCNT) = Val(KOM01412).ToString("#,0")
                    HJERRW(259, OUTCNT) = If(rs("tb1_J0421") + 0 = KOM01412, "○", "×")

                    HJERRW(20, OUTCNT) = "EJ09619"
                    HJERRW(100, OUTCNT) = Val(rs("tb1_J0432") + 0).ToString("0.00000000")
                    HJERRW(180, OUTCNT) = Val(KOM05219).ToString("0.00000000")
                    HJERRW(260, OUTCNT) = If(rs("tb1_J0432") + 0 = KOM05219, "○", "×")

                    HJERRW(21, OUTCNT) = "EJ09620"
                    HJERRW(101, OUTCNT) = Val(rs("tb1_J0433") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(KOM05221).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(rs("tb1_J0433") + 0 = KOM05221, "○", "×")

                    HJERRW(22, OUTCNT) = "EJ09621"
                    ' The fifth block has only two checks, both against JISY07002B, so columns 24
                    ' to 85 and the matching value and mark ranges stay unset for this form.
                    HJERRW(102, OUTCNT) = Val(rs("tb1_J0511") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(KOM01511).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(rs("tb1_J0511") + 0 = KOM01511, "○", "×")

                    HJERRW(23, OUTCNT) = "EJ09622"
                    HJERRW(103, OUTCNT) = Val(rs("tb1_J0521") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(KOM01512).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(rs("tb1_J0521") + 0 = KOM01512, "○", "×")

                End While
            End If
            ' Setting rs to Nothing after disposing keeps the Finally block from disposing it a
            ' second time on the normal path.
            rs.Dispose()
            rs = Nothing

            RtnCode = True

        Catch ex As Exception

            ' The original exception is kept as the inner exception and its message is prefixed
            ' with the method name. Rows written to HJERRW before the failure, and the raised
            ' OUTCNT, are not rolled back.
            Throw New Exception("J09006CHK " & ex.Message, ex)

        Finally

            ' This only runs with a live reader when an exception left the Try before the explicit
            ' Dispose.
            If Not rs Is Nothing Then
                rs.Dispose()
            End If

        End Try

        ' On a normal return this is True, whether or not any rows matched.
        Return RtnCode

    End Function

End Class
