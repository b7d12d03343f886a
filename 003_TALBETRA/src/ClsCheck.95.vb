' Cross-checks the figures stored in JISY10A against the matching figures in six related tables,
' for the NENDO, TCD and insurer scope set outside the function. The values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ come from outside the function and must be set before the call. J09005CHK
' builds one LEFT JOIN query on the NENDO/TCD/HCD keys and reads it row by row, substituting 0 for
' any missing counterpart. For 18 items per row it writes the displayed values and a ○/× match
' mark into the HJERRW grid. OUTCNT and HJERRW are not reset here, so rows from earlier checks
' stay and new rows follow them.
Imports System
Imports System.Web
Imports System.Web.HttpContext
Imports System.Data.Odbc
Imports System.Security.Cryptography
Imports System.Data.SqlClient

Partial Public Class ClsCheck

    ''' <summary>
    ''' g選択 chooses the insurer scope: 0 checks only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 checks every
    ''' insurer whose 保険者マスタ row has SEL = 1. Any other value matches no rows and adds nothing to
    ''' HJERRW.
    ''' </summary>
    Function J09005CHK(ByVal g選択 As Integer) As Boolean
        Dim DR As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        ' Each output column is aliased with its table prefix, such as tb3_J1191, so the reader
        ' can tell apart same-named columns like J0193 that appear in tb4 to tb7.
        SQLSTR = "SELECT "
        SQLSTR += " tb1.NENDO As tb1_NENDO"
        SQLSTR += ", tb1.TUKI As tb1_TUKI"
        SQLSTR += ", tb1.TCD As tb1_TCD"
        SQLSTR += ", tb1.HCD As tb1_HCD"
        SQLSTR += ", tb1.J0111 As tb1_J0111"
        SQLSTR += ", tb1.J0121 As tb1_J0121"
        SQLSTR += ", tb1.J0132 As tb1_J0132"
        SQLSTR += ", tb1.J0133 As tb1_J0133"
        SQLSTR += ", tb1.J0211 As tb1_J0211"
        SQLSTR += ", tb1.J0221 As tb1_J0221"
        SQLSTR += ", tb1.J0232 As tb1_J0232"
        SQLSTR += ", tb1.J0233 As tb1_J0233"
        SQLSTR += ", tb1.J0311 As tb1_J0311"
        SQLSTR += ", tb1.J0321 As tb1_J0321"
        SQLSTR += ", tb1.J0332 As tb1_J0332"
        SQLSTR += ", tb1.J0333 As tb1_J0333"
        SQLSTR += ", tb1.J0411 As tb1_J0411"
        SQLSTR += ", tb1.J0421 As tb1_J0421"
        SQLSTR += ", tb1.J0432 As tb1_J0432"
        SQLSTR += ", tb1.J0433 As tb1_J0433"
        SQLSTR += ", tb1.J0511 As tb1_J0511"
        SQLSTR += ", tb1.J0521 As tb1_J0521"
        SQLSTR += ", tb2.J1215 As tb2_J1215"
        SQLSTR += ", tb2.J2215 As tb2_J2215"
        SQLSTR += ", tb3.J1191 As tb3_J1191"
        SQLSTR += ", tb3.J2191 As tb3_J2191"
        SQLSTR += ", tb3.J3215 As tb3_J3215"
        SQLSTR += ", tb3.J3191 As tb3_J3191"
        SQLSTR += ", tb3.J4215 As tb3_J4215"
        SQLSTR += ", tb3.J4191 As tb3_J4191"
        SQLSTR += ", tb3.J5215 As tb3_J5215"
        SQLSTR += ", tb3.J5191 As tb3_J5191"
        SQLSTR += ", tb4.J0193 As tb4_J0193"
        SQLSTR += ", tb4.J0192 As tb4_J0192"
        SQLSTR += ", tb5.J0193 As tb5_J0193"
        SQLSTR += ", tb5.J0192 As tb5_J0192"
        SQLSTR += ", tb6.J0193 As tb6_J0193"
        SQLSTR += ", tb6.J0192 As tb6_J0192"
        SQLSTR += ", tb7.J0193 As tb7_J0193"
        SQLSTR += ", tb7.J0192 As tb7_J0192"
        SQLSTR += " FROM JISY10A As tb1 "
        ' LEFT JOINs keep every tb1 row even when a related table has no row for the same NENDO,
        ' TCD and HCD. In that case the joined columns come back as NULL.
        SQLSTR += " LEFT JOIN JISY07001A As tb2"
        SQLSTR += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        SQLSTR += " LEFT JOIN JISY07002A As tb3"
        SQLSTR += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        SQLSTR += " LEFT JOIN JISY082 As tb4"
        SQLSTR += " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        SQLSTR += " LEFT JOIN JISY0822 As tb5"
        SQLSTR += " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"
        SQLSTR += " LEFT JOIN JISY0823 As tb6"
        SQLSTR += " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
        SQLSTR += " LEFT JOIN JISY0824 As tb7"
        SQLSTR += " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD)"
        ' In SQL, AND binds tighter than OR, so the inner condition reads (HCD = insurer AND
        ' choice = 0) OR (SEL = 1 AND choice = 1). Because g選択 is spliced in as a literal, at most
        ' one branch can be true. NENDO is compared as quoted text while TCD and HCD are unquoted
        ' numbers, and in both modes the last clause keeps only HCD 1 to 299.
        SQLSTR += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "
        J09005CHK = False
        Try
            ' Each row read from this reader yields exactly one new HJERRW row.
            DR = dbj.ExecuteSql2(SQLSTR)
            If DR.HasRows Then
                Do While DR.Read
                    Dim 事項番号 As Date = CDate(DR.Item("tb1_NENDO"))
                    ' Slots 0 to 17 receive the 18 joined values in SELECT order, and slot 18 is
                    ' never filled. Each slot starts as "0", so a NULL column or a missing joined
                    ' row compares as zero.
                    Dim Ｊ07001(18) As String
                    For i = 0 To 18
                        Ｊ07001(i) = "0"
                    Next
                    ' Inside the loop this test always holds, so the copying runs for every row.
                    ' Each column is copied only when it is not NULL.
                    If DR.HasRows Then '１０Ｆ、７－１－１ｆ
                        If IsDBNull(DR.Item("tb2_J1215")) = False Then
                            Ｊ07001(0) = DR.Item("tb2_J1215")
                        End If
                        If IsDBNull(DR.Item("tb2_J2215")) = False Then
                            Ｊ07001(1) = DR.Item("tb2_J2215")
                        End If
                        If IsDBNull(DR.Item("tb3_J1191")) = False Then
                            Ｊ07001(2) = DR.Item("tb3_J1191")
                        End If
                        If IsDBNull(DR.Item("tb3_J2191")) = False Then
                            Ｊ07001(3) = DR.Item("tb3_J2191")
                        End If
                        If IsDBNull(DR.Item("tb3_J3215")) = False Then
                            Ｊ07001(4) = DR.Item("tb3_J3215")
                        End If
                        If IsDBNull(DR.Item("tb3_J3191")) = False Then
                            Ｊ07001(5) = DR.Item("tb3_J3191")
                        End If
                        If IsDBNull(DR.Item("tb3_J4215")) = False Then
                            Ｊ07001(6) = DR.Item("tb3_J4215")
                        End If
                        If IsDBNull(DR.Item("tb3_J4191")) = False Then
                            Ｊ07001(7) = DR.Item("tb3_J4191")
                        End If
                        If IsDBNull(DR.Item("tb3_J5215")) = False Then
                            Ｊ07001(8) = DR.Item("tb3_J5215")
                        End If
                        If IsDBNull(DR.Item("tb3_J5191")) = False Then
                            Ｊ07001(9) = DR.Item("tb3_J5191")
                        End If
                        If IsDBNull(DR.Item("tb4_J0193")) = False Then
                            Ｊ07001(10) = DR.Item("tb4_J0193")
                        End If
                        If IsDBNull(DR.Item("tb4_J0192")) = False Then
                            Ｊ07001(11) = DR.Item("tb4_J0192")
                        End If
                        If IsDBNull(DR.Item("tb5_J0193")) = False Then
                            Ｊ07001(12) = DR.Item("tb5_J0193")
                        End If
                        If IsDBNull(DR.Item("tb5_J0192")) = False Then
                            Ｊ07001(13) = DR.Item("tb5_J0192")
                        End If
                        If IsDBNull(DR.Item("tb6_J0193")) = False Then
                            Ｊ07001(14) = DR.Item("tb6_J0193")
                        End If
                        If IsDBNull(DR.Item("tb6_J0192")) = False Then
                            Ｊ07001(15) = DR.Item("tb6_J0192")
                        End If
                        If IsDBNull(DR.Item("tb7_J0193")) = False Then
                            Ｊ07001(16) = DR.Item("tb7_J0193")
                        End If
                        If IsDBNull(DR.Item("tb7_J0192")) = False Then
                            Ｊ07001(17) = DR.Item("tb7_J0192")
                        End If
                    End If
                    ' Each Decimal pairs one slot with one tb1 column, but the slot order differs
                    ' from the output order. For example, item 1 (J0121) uses slot 2 (tb3.J1191),
                    ' while item 4 (J0211) uses slot 1 (tb2.J2215).
                    Dim J07001_100 As Decimal
                    Dim J07001_112 As Decimal
                    Dim J07001_124 As Decimal
                    Dim J07001_126 As Decimal
                    Dim J07001_101 As Decimal
                    Dim J07001_113 As Decimal
                    Dim J07001_125 As Decimal
                    Dim J07001_127 As Decimal
                    Dim J07001_102 As Decimal
                    Dim J07001_114 As Decimal
                    Dim J07001_1138 As Decimal
                    Dim J07001_1148 As Decimal
                    Dim J07001_103 As Decimal
                    Dim J07001_115 As Decimal
                    Dim J07001_1139 As Decimal
                    Dim J07001_1149 As Decimal
                    Dim J07001_104 As Decimal
                    Dim J07001_116 As Decimal
                    ' Val reads the leading number of the text and yields 0 when the text has
                    ' none, so the defaulted "0" slots become 0.
                    J07001_100 = Val(Ｊ07001(0))
                    J07001_112 = Val(Ｊ07001(2))
                    J07001_124 = Val(Ｊ07001(10))
                    J07001_126 = Val(Ｊ07001(11))
                    J07001_101 = Val(Ｊ07001(1))
                    J07001_113 = Val(Ｊ07001(3))
                    J07001_125 = Val(Ｊ07001(12))
                    J07001_127 = Val(Ｊ07001(13))
                    J07001_102 = Val(Ｊ07001(4))
                    J07001_114 = Val(Ｊ07001(5))
                    J07001_1138 = Val(Ｊ07001(14))
                    J07001_1148 = Val(Ｊ07001(15))
                    J07001_103 = Val(Ｊ07001(6))
                    J07001_115 = Val(Ｊ07001(7))
                    J07001_1139 = Val(Ｊ07001(16))
                    J07001_1149 = Val(Ｊ07001(17))
                    J07001_104 = Val(Ｊ07001(8))
                    J07001_116 = Val(Ｊ07001(9))

                    ' OUTCNT is incremented before use, so if it starts at 0 the first row lands
                    ' at index 1 and index 0 is not written here.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, which is why rows are
                    ' indexed by the second subscript. The first bound must stay 400 to match the
                    ' array's existing size.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Header cells are fixed per row: 0 holds NENDO, 1 holds TUKI ("" when NULL),
                    ' 2 holds TCD, 3 holds HCD, 4 holds 755 and 5 holds the form title.
                    HJERRW(0, OUTCNT) = DR.Item("tb1_NENDO")
                    If IsDBNull(DR.Item("tb1_TUKI")) = False Then
                        HJERRW(1, OUTCNT) = DR.Item("tb1_TUKI")
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = DR.Item("tb1_TCD")
                    HJERRW(3, OUTCNT) = DR.Item("tb1_HCD")
                    HJERRW(4, OUTCNT) = 755
                    HJERRW(5, OUTCNT) = "様式第９（その５）"
                    HJERRW(6, OUTCNT) = "EJ09505"
                    ' Each item k from 0 to 17 fills four cells spaced 80 apart: the code at 6+k,
                    ' the tb1 value at 86+k, the counterpart at 166+k and the mark at 246+k. For k
                    ' = 0 these are cells 6, 86, 166 and 246. "#,0" rounds to a whole number with
                    ' thousands grouping, so 1234567 shows as 1,234,567.
                    HJERRW(86, OUTCNT) = Val(DR.Item("tb1_J0111") + 0).ToString("#,0")
                    HJERRW(166, OUTCNT) = Val(J07001_100).ToString("#,0")
                    ' Adding 0 makes the late-bound comparison with the Decimal counterpart
                    ' numeric: equal gives ○, otherwise ×. A tb1 value of 0 with no counterpart
                    ' row also gives ○.
                    HJERRW(246, OUTCNT) = If(DR.Item("tb1_J0111") + 0 = J07001_100, "○", "×")
                    HJERRW(7, OUTCNT) = "EJ09506"
                    HJERRW(87, OUTCNT) = Val(DR.Item("tb1_J0121") + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(J07001_112).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(DR.Item("tb1_J0121") + 0 = J07001_112, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ09507"
                    ' The items at cells 88, 92, 96 and 100 show eight decimals, so 0.125 prints
                    ' as 0.12500000. The ○/× test still compares full values, so two numbers that
                    ' differ past the eighth place print alike yet get ×.
                    HJERRW(88, OUTCNT) = Val(DR.Item("tb1_J0132") + 0).ToString("0.00000000")
                    HJERRW(168, OUTCNT) = Val(J07001_124).ToString("0.00000000")
                    HJERRW(248, OUTCNT) = If(DR.Item("tb1_J0132") + 0 = J07001_124, "○", "×")
                    HJERRW(9, OUTCNT) = "EJ09508"
                    ' Each J0n33 amount is checked against J0192 from the same table whose J0193
                    ' was used for the preceding J0n32 ratio: tb4 for group 1, then tb5, tb6 and
                    ' tb7.
                    HJERRW(89, OUTCNT) = Val(DR.Item("tb1_J0133") + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(J07001_126).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(DR.Item("tb1_J0133") + 0 = J07001_126, "○", "×")
                    HJERRW(10, OUTCNT) = "EJ09509"
                    ' Group 2 repeats the group 1 pattern with tb2.J2215, tb3.J2191 and the tb5
                    ' pair.
                    HJERRW(90, OUTCNT) = Val(DR.Item("tb1_J0211") + 0).ToString("#,0")
                    HJERRW(170, OUTCNT) = Val(J07001_101).ToString("#,0")
                    HJERRW(250, OUTCNT) = If(DR.Item("tb1_J0211") + 0 = J07001_101, "○", "×")
                    HJERRW(11, OUTCNT) = "EJ09510"
                    HJERRW(91, OUTCNT) = Val(DR.Item("tb1_J0221") + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(J07001_113).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(DR.Item("tb1_J0221") + 0 = J07001_113, "○", "×")
                    HJERRW(12, OUTCNT) = "EJ09511"
                    HJERRW(92, OUTCNT) = Val(DR.Item("tb1_J0232") + 0).ToString("0.00000000")
                    HJERRW(172, OUTCNT) = Val(J07001_125).ToString("0.00000000")
                    HJERRW(252, OUTCNT) = If(DR.Item("tb1_J0232") + 0 = J07001_125, "○", "×")
                    HJERRW(13, OUTCNT) = "EJ09512"
                    HJERRW(93, OUTCNT) = Val(DR.Item("tb1_J0233") + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(J07001_127).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(DR.Item("tb1_J0233") + 0 = J07001_127, "○", "×")
                    HJERRW(14, OUTCNT) = "EJ09513"
                    ' From group 3 onward, both plain counterparts come from tb3 (J3215 and J3191
                    ' here).
                    HJERRW(94, OUTCNT) = Val(DR.Item("tb1_J0311") + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(J07001_102).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(DR.Item("tb1_J0311") + 0 = J07001_102, "○", "×")
                    HJERRW(15, OUTCNT) = "EJ09514"
                    HJERRW(95, OUTCNT) = Val(DR.Item("tb1_J0321") + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(J07001_114).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(DR.Item("tb1_J0321") + 0 = J07001_114, "○", "×")
                    HJERRW(16, OUTCNT) = "EJ09515"
                    HJERRW(96, OUTCNT) = Val(DR.Item("tb1_J0332") + 0).ToString("0.00000000")
                    HJERRW(176, OUTCNT) = Val(J07001_1138).ToString("0.00000000")
                    HJERRW(256, OUTCNT) = If(DR.Item("tb1_J0332") + 0 = J07001_1138, "○", "×")
                    HJERRW(17, OUTCNT) = "EJ09516"
                    HJERRW(97, OUTCNT) = Val(DR.Item("tb1_J0333") + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(J07001_1148).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(DR.Item("tb1_J0333") + 0 = J07001_1148, "○", "×")
                    HJERRW(18, OUTCNT) = "EJ09517"
                    HJERRW(98, OUTCNT) = Val(DR.Item("tb1_J0411") + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(J07001_103).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(DR.Item("tb1_J0411") + 0 = J07001_103, "○", "×")
                    HJERRW(19, OUTCNT) = "EJ09518"
                    HJERRW(99, OUTCNT) = Val(DR.Item("tb1_J0421") + 0).ToString("#,0")
                    HJERRW(179, OUTCNT) = Val(J07001_115).ToString("#,0")
                    HJERRW(259, OUTCNT) = If(DR.Item("tb1_J0421") + 0 = J07001_115, "○", "×")
                    HJERRW(20, OUTCNT) = "EJ09519"
                    HJERRW(100, OUTCNT) = Val(DR.Item("tb1_J0432") + 0).ToString("0.00000000")
                    HJERRW(180, OUTCNT) = Val(J07001_1139).ToString("0.00000000")
                    HJERRW(260, OUTCNT) = If(DR.Item("tb1_J0432") + 0 = J07001_1139, "○", "×")
                    HJERRW(21, OUTCNT) = "EJ09520"
                    HJERRW(101, OUTCNT) = Val(DR.Item("tb1_J0433") + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(J07001_1149).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(DR.Item("tb1_J0433") + 0 = J07001_1149, "○", "×")
                    HJERRW(22, OUTCNT) = "EJ09521"
                    ' Group 5 has only the two plain items and no ratio/amount pair, so cell 263
                    ' is the last one written. Cells 24 to 85, 104 to 165, 184 to 245 and 264 to
                    ' 400 of a new row keep the default value ReDim gave them.
                    HJERRW(102, OUTCNT) = Val(DR.Item("tb1_J0511") + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(J07001_104).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(DR.Item("tb1_J0511") + 0 = J07001_104, "○", "×")
                    HJERRW(23, OUTCNT) = "EJ09522"
                    HJERRW(103, OUTCNT) = Val(DR.Item("tb1_J0521") + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(J07001_116).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(DR.Item("tb1_J0521") + 0 = J07001_116, "○", "×")
                Loop
            End If
            ' Setting DR to Nothing right after disposing it stops the Finally block from
            ' disposing it a second time.
            DR.Dispose()
            DR = Nothing
        Catch ex As Exception
            ' Any failure, including one that occurs while filling a row, is rethrown with the
            ' method name prefixed and the original kept as InnerException. Rows already appended,
            ' and their OUTCNT increments, remain in place.
            Throw New Exception("J09005CHK " & ex.Message, ex)
        Finally
            ' This disposes the reader only when an exception left it open.
            If DR Is Nothing = False Then
                DR.Dispose()
            End If
        End Try
        ' This line is reached only when no exception occurred. Because the Catch rethrows, a
        ' caller never receives the earlier False.
        J09005CHK = True
    End Function

End Class
