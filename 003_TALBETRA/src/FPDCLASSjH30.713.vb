' Fills the class-level string array JISYFDW with fixed-width records, one per key row (NENDO,
' TCD, HCD) of JISY08F41B that passes the filters. The function first reads the DIV 28 rows for
' the requested NENDO range and TCD. For each of those rows it runs a second query that joins the
' same table to itself six times to fetch divisions 29 to 34 for the same key. The key row's own
' values fill fields 47 and 77 to 84. The six divisions' 54 values pass through the S1 buffer and
' the J_01_xx locals into fields 48 to 53 and 85 to 132. JISYFDW and the counter OUTCNT are shared
' with the rest of the class: each key row advances OUTCNT and grows the array to that column, so
' records already there are kept.
Imports Microsoft.VisualBasic
Imports System
Imports System.Linq
Imports System.Web

Imports System.Data.Odbc
Imports VB = Microsoft.VisualBasic

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Reads the DIV 28 rows whose NENDO lies between the first two arguments and whose TCD equals
    ''' the third; a non-empty fourth argument also fixes HCD. Returns True once every matching row
    ''' has been written, including when none match; any failure is rethrown, so False never reaches
    ''' a caller.
    ''' </summary>
    Public Function DJOY07046F07(ByVal g開始年度 As String,
                                ByVal g終了年度 As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader over the DIV 28 key rows; it stays open for the whole loop and is disposed in
        ' Finally.
        Dim rs As OdbcDataReader = Nothing  'OdbcDataReader
        ' Reader for the six-division lookup of the current key row; it is replaced on each pass,
        ' so only the last one is left for Finally to dispose.
        Dim rs0 As OdbcDataReader = Nothing  'OdbcDataReader
        Dim wSql As String = ""
        Dim viewSql As String = ""

        ' Each key row supplies NENDO, TCD and HCD for the lookup, and its J0001 and amount
        ' columns feed fields 47 and 77 to 84.
        wSql = "Select "
        wSql += " tb1.NENDO As tb1_NENDO"
        wSql += ", tb1.TCD As tb1_TCD"
        wSql += ", tb1.HCD As tb1_HCD"
        wSql += ", tb1.J0001 As tb1_J0001"
        wSql += ", tb1.J0011 As tb1_J0011"
        wSql += ", tb1.J0012 As tb1_J0012"
        wSql += ", tb1.J0013 As tb1_J0013"
        wSql += ", tb1.J0014 As tb1_J0014"
        wSql += ", tb1.J0015 As tb1_J0015"
        wSql += ", tb1.J0017 As tb1_J0017"
        wSql += ", tb1.J0018 As tb1_J0018"
        wSql += ", tb1.J0019 As tb1_J0019"

        wSql += ", tb1.NENDO  As tb1_NENDO "
        wSql += ", tb1.TCD  As tb1_TCD "
        wSql += ", tb1.HCD  As tb1_HCD "
        wSql += " from JISY08F41B As tb1 "

        ' An empty fourth argument selects every HCD for the TCD; otherwise the same filter also
        ' requires an HCD match.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the NENDO bounds are doubled so they stay inside the literals, and
            ' BETWEEN includes both bounds. TCD goes through Val, so "13" gives 13, and text with
            ' no leading digits gives 0. A row must also have DIV 28, an entry in 保険者マスタ for its
            ' HCD and TCD, a J_FPD of 1 in 報告マスタ, and an HCD outside the text values 901 to 914.
            wSql = wSql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
                  " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " & _
                  " and   tb1.DIV=" & 28 & _
                  " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                  " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                  " and   HCD=tb1.HCD)=" & 1 & _
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' HCD is matched as a number through Val, so an argument of "012" matches HCD 12; the
            ' rest of the filter is the same as in the branch above.
            wSql = wSql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
                  " and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " & _
                  " and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "  " & _
                  " and   tb1.DIV=" & 28 & _
                  " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                  " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                  " and   HCD=tb1.HCD)=" & 1 & _
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        DJOY07046F07 = False
        Try

            ' The result is cast to OdbcDataReader, so any other return type raises an exception,
            ' which the Catch wraps.
            rs = CType(dbj.ExecuteSql2(wSql, True), OdbcDataReader)

            ' With no matching rows the loop is skipped, nothing is added to JISYFDW, and the
            ' function still returns True.
            If rs.HasRows = True Then

                ' One pass per key row; every pass adds exactly one column to JISYFDW, whatever
                ' the lookup finds.
                Do Until rs.Read = False

                    ' NENDO is converted to Date so the inner query can state it as yyyy/MM/dd
                    ' text; a value that cannot convert raises an exception and ends the whole
                    ' call.
                    Dim J51 As Date = rs("tb1_NENDO")

                    viewSql = ""
                    ' Aliases t1 to t6 each contribute the nine columns J0001, J0011 to J0015 and
                    ' J0017 to J0019, named with the alias as prefix. That gives 54 columns in a
                    ' fixed order, which the S1 indexes below rely on.
                    viewSql = viewSql & "SELECT " & _
                                "t1.J0001 As t1_J0001," & _
                                "t1.J0011 As t1_J0011," & _
                                "t1.J0012 As t1_J0012," & _
                                "t1.J0013 As t1_J0013," & _
                                "t1.J0014 As t1_J0014," & _
                                "t1.J0015 As t1_J0015," & _
                                "t1.J0017 As t1_J0017," & _
                                "t1.J0018 As t1_J0018," & _
                                "t1.J0019 As t1_J0019," & _
                                "t2.J0001 As t2_J0001," & _
                                "t2.J0011 As t2_J0011," & _
                                "t2.J0012 As t2_J0012," & _
                                "t2.J0013 As t2_J0013," & _
                                "t2.J0014 As t2_J0014," & _
                                "t2.J0015 As t2_J0015," & _
                                "t2.J0017 As t2_J0017," & _
                                "t2.J0018 As t2_J0018," & _
                                "t2.J0019 As t2_J0019," & _
                                "t3.J0001 As t3_J0001," & _
                                "t3.J0011 As t3_J0011," & _
                                "t3.J0012 As t3_J0012," & _
                                "t3.J0013 As t3_J0013," & _
                                "t3.J0014 As t3_J0014," & _
                                "t3.J0015 As t3_J0015," & _
                                "t3.J0017 As t3_J0017," & _
                                "t3.J0018 As t3_J0018," & _
                                "t3.J0019 As t3_J0019," & _
                                "t4.J0001 As t4_J0001," & _
                                "t4.J0011 As t4_J0011," & _
                                "t4.J0012 As t4_J0012," & _
                                "t4.J0013 As t4_J0013," & _
                                "t4.J0014 As t4_J0014," & _
                                "t4.J0015 As t4_J0015," & _
                                "t4.J0017 As t4_J0017," & _
                                "t4.J0018 As t4_J0018," & _
                                "t4.J0019 As t4_J0019," & _
                                "t5.J0001 As t5_J0001," & _
                                "t5.J0011 As t5_J0011," & _
                                "t5.J0012 As t5_J0012," & _
                                "t5.J0013 As t5_J0013," & _
                                "t5.J0014 As t5_J0014," & _
                                "t5.J0015 As t5_J0015," & _
                                "t5.J0017 As t5_J0017," & _
                                "t5.J0018 As t5_J0018," & _
                                "t5.J0019 As t5_J0019," & _
                                "t6.J0001 As t6_J0001," & _
                                "t6.J0011 As t6_J0011," & _
                                "t6.J0012 As t6_J0012," & _
                                "t6.J0013 As t6_J0013," & _
                                "t6.J0014 As t6_J0014," & _
                                "t6.J0015 As t6_J0015," & _
                                "t6.J0017 As t6_J0017," & _
                                "t6.J0018 As t6_J0018," & _
                                "t6.J0019 As t6_J0019"
                    ' The same table is joined to itself six times, one alias per division, so one
                    ' result row carries all six divisions side by side.
                    viewSql = viewSql & " FROM " & _
                                "JISY08F41B As t1," & _
                                "JISY08F41B As t2," & _
                                "JISY08F41B As t3," & _
                                "JISY08F41B As t4," & _
                                "JISY08F41B As t5," & _
                                "JISY08F41B As t6"

                    ' All six aliases are tied to t1's NENDO, TCD and HCD, and t1 is pinned to the
                    ' current key row. TCD and HCD are inserted as unquoted text taken from the
                    ' outer reader.
                    viewSql = viewSql & " WHERE " & _
                                "t1.NENDO = t2.NENDO AND " & _
                                "t1.TCD   = t2.TCD AND " & _
                                "t1.HCD   = t2.HCD AND " & _
                                "t1.NENDO = t3.NENDO AND " & _
                                "t1.TCD   = t3.TCD AND " & _
                                "t1.HCD   = t3.HCD AND " & _
                                "t1.NENDO = t4.NENDO AND " & _
                                "t1.TCD   = t4.TCD AND " & _
                                "t1.HCD   = t4.HCD AND " & _
                                "t1.NENDO = t5.NENDO AND " & _
                                "t1.TCD   = t5.TCD AND " & _
                                "t1.HCD   = t5.HCD AND " & _
                                "t1.NENDO = t6.NENDO AND " & _
                                "t1.TCD   = t6.TCD AND " & _
                                "t1.HCD   = t6.HCD AND " & _
                                " t1.NENDO='" & J51.ToString("yyyy/MM/dd") & "' AND " & _
                                "t1.TCD=" & rs("tb1_TCD") & " AND " & _
                                "t1.HCD=" & rs("tb1_HCD")
                    ' The database evaluates the DIV sums, giving 29 for t1 up to 34 for t6 (06+28
                    ' = 34).
                    viewSql = viewSql & " AND t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"

                    ' Disposing the previous pass's reader before replacing it keeps at most one
                    ' lookup reader open.
                    If rs0 IsNot Nothing Then rs0.Dispose()
                    rs0 = CType(dbj.ExecuteSql2(viewSql, True), OdbcDataReader)

                    ' S1 has 55 slots, 0 to 54. Alias tN fills the nine-slot block starting at
                    ' 9*(N-1), in the query's column order: offset 0 is J0001, 1 to 5 are J0011 to
                    ' J0015, 6 is J0017, and 7 and 8 are J0018 and J0019. For example, t3's J0014
                    ' lands in slot 18+4 = 22. Slot 54 is never written or read.
                    Dim S1(54) As String
                    ' These are exactly offsets 1 to 5, 7 and 8 of each nine-slot block. Offsets 0
                    ' (J0001) and 6 (J0017) are left out, so those slots start as Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        S1(k) = "0"
                    Next

                    ' When this query returns no row, because any one of divisions 29 to 34 is
                    ' missing for the key, every S1 slot keeps its start value, so the amounts are
                    ' written as zero.
                    If rs0.HasRows = True Then
                        ' Only the first lookup row is read; if duplicate division rows for the
                        ' key multiply the join, the other rows are ignored.
                        rs0.Read()
                        ' A NULL column leaves its slot at its start value, just as a missing row
                        ' does: "0" for the J0011 to J0015, J0018 and J0019 slots. The J0017 slots
                        ' stay Nothing and become 0 when multiplied by 100000.
                        If IsDBNull(rs0.Item("t1_J0001")) = False Then S1(0) = rs0.Item("t1_J0001") '療養給付費等
                        If IsDBNull(rs0.Item("t1_J0011")) = False Then S1(1) = rs0.Item("t1_J0011")
                        If IsDBNull(rs0.Item("t1_J0012")) = False Then S1(2) = rs0.Item("t1_J0012")
                        If IsDBNull(rs0.Item("t1_J0013")) = False Then S1(3) = rs0.Item("t1_J0013")
                        If IsDBNull(rs0.Item("t1_J0014")) = False Then S1(4) = rs0.Item("t1_J0014")
                        If IsDBNull(rs0.Item("t1_J0015")) = False Then S1(5) = rs0.Item("t1_J0015")
                        If IsDBNull(rs0.Item("t1_J0017")) = False Then S1(6) = rs0.Item("t1_J0017")
                        If IsDBNull(rs0.Item("t1_J0018")) = False Then S1(7) = rs0.Item("t1_J0018")
                        If IsDBNull(rs0.Item("t1_J0019")) = False Then S1(8) = rs0.Item("t1_J0019")
                        ' The t2 block begins at slot 9; each following alias starts nine slots
                        ' further on.
                        If IsDBNull(rs0.Item("t2_J0001")) = False Then S1(9) = rs0.Item("t2_J0001")
                        If IsDBNull(rs0.Item("t2_J0011")) = False Then S1(10) = rs0.Item("t2_J0011")
                        If IsDBNull(rs0.Item("t2_J0012")) = False Then S1(11) = rs0.Item("t2_J0012")
                        If IsDBNull(rs0.Item("t2_J0013")) = False Then S1(12) = rs0.Item("t2_J0013")
                        If IsDBNull(rs0.Item("t2_J0014")) = False Then S1(13) = rs0.Item("t2_J0014")
                        If IsDBNull(rs0.Item("t2_J0015")) = False Then S1(14) = rs0.Item("t2_J0015")
                        If IsDBNull(rs0.Item("t2_J0017")) = False Then S1(15) = rs0.Item("t2_J0017")
                        If IsDBNull(rs0.Item("t2_J0018")) = False Then S1(16) = rs0.Item("t2_J0018")
                        If IsDBNull(rs0.Item("t2_J0019")) = False Then S1(17) = rs0.Item("t2_J0019")
                        If IsDBNull(rs0.Item("t3_J0001")) = False Then S1(18) = rs0.Item("t3_J0001")
                        If IsDBNull(rs0.Item("t3_J0011")) = False Then S1(19) = rs0.Item("t3_J0011")
                        If IsDBNull(rs0.Item("t3_J0012")) = False Then S1(20) = rs0.Item("t3_J0012")
                        If IsDBNull(rs0.Item("t3_J0013")) = False Then S1(21) = rs0.Item("t3_J0013")
                        If IsDBNull(rs0.Item("t3_J0014")) = False Then S1(22) = rs0.Item("t3_J0014")
                        If IsDBNull(rs0.Item("t3_J0015")) = False Then S1(23) = rs0.Item("t3_J0015")
                        If IsDBNull(rs0.Item("t3_J0017")) = False Then S1(24) = rs0.Item("t3_J0017")
                        If IsDBNull(rs0.Item("t3_J0018")) = False Then S1(25) = rs0.Item("t3_J0018")
                        If IsDBNull(rs0.Item("t3_J0019")) = False Then S1(26) = rs0.Item("t3_J0019")
                        If IsDBNull(rs0.Item("t4_J0001")) = False Then S1(27) = rs0.Item("t4_J0001")
                        If IsDBNull(rs0.Item("t4_J0011")) = False Then S1(28) = rs0.Item("t4_J0011")
                        If IsDBNull(rs0.Item("t4_J0012")) = False Then S1(29) = rs0.Item("t4_J0012")
                        If IsDBNull(rs0.Item("t4_J0013")) = False Then S1(30) = rs0.Item("t4_J0013")
                        If IsDBNull(rs0.Item("t4_J0014")) = False Then S1(31) = rs0.Item("t4_J0014")
                        If IsDBNull(rs0.Item("t4_J0015")) = False Then S1(32) = rs0.Item("t4_J0015")
                        If IsDBNull(rs0.Item("t4_J0017")) = False Then S1(33) = rs0.Item("t4_J0017")
                        If IsDBNull(rs0.Item("t4_J0018")) = False Then S1(34) = rs0.Item("t4_J0018")
                        If IsDBNull(rs0.Item("t4_J0019")) = False Then S1(35) = rs0.Item("t4_J0019")
                        If IsDBNull(rs0.Item("t5_J0001")) = False Then S1(36) = rs0.Item("t5_J0001")
                        If IsDBNull(rs0.Item("t5_J0011")) = False Then S1(37) = rs0.Item("t5_J0011")
                        If IsDBNull(rs0.Item("t5_J0012")) = False Then S1(38) = rs0.Item("t5_J0012")
                        If IsDBNull(rs0.Item("t5_J0013")) = False Then S1(39) = rs0.Item("t5_J0013")
                        If IsDBNull(rs0.Item("t5_J0014")) = False Then S1(40) = rs0.Item("t5_J0014")
                        If IsDBNull(rs0.Item("t5_J0015")) = False Then S1(41) = rs0.Item("t5_J0015")
                        If IsDBNull(rs0.Item("t5_J0017")) = False Then S1(42) = rs0.Item("t5_J0017")
                        If IsDBNull(rs0.Item("t5_J0018")) = False Then S1(43) = rs0.Item("t5_J0018")
                        If IsDBNull(rs0.Item("t5_J0019")) = False Then S1(44) = rs0.Item("t5_J0019")
                        If IsDBNull(rs0.Item("t6_J0001")) = False Then S1(45) = rs0.Item("t6_J0001")
                        If IsDBNull(rs0.Item("t6_J0011")) = False Then S1(46) = rs0.Item("t6_J0011")
                        If IsDBNull(rs0.Item("t6_J0012")) = False Then S1(47) = rs0.Item("t6_J0012")
                        If IsDBNull(rs0.Item("t6_J0013")) = False Then S1(48) = rs0.Item("t6_J0013")
                        If IsDBNull(rs0.Item("t6_J0014")) = False Then S1(49) = rs0.Item("t6_J0014")
                        If IsDBNull(rs0.Item("t6_J0015")) = False Then S1(50) = rs0.Item("t6_J0015")
                        If IsDBNull(rs0.Item("t6_J0017")) = False Then S1(51) = rs0.Item("t6_J0017")
                        If IsDBNull(rs0.Item("t6_J0018")) = False Then S1(52) = rs0.Item("t6_J0018")
                        If IsDBNull(rs0.Item("t6_J0019")) = False Then S1(53) = rs0.Item("t6_J0019")
                    End If

                    '1レコード目
                    Dim J_01_01 As String = S1(0)
                    ' J_01_01 to J_01_06 take J0001 from t1 to t6. From here on, values are
                    ' grouped by column rather than by division. Each run of six locals holds one
                    ' column across divisions 29 to 34, in the order J0001, J0011, J0012, J0013,
                    ' J0014, J0015, J0017, J0018, J0019.
                    Dim J_01_02 As String = S1(9)
                    Dim J_01_03 As String = S1(18)
                    Dim J_01_04 As String = S1(27)
                    Dim J_01_05 As String = S1(36)
                    Dim J_01_06 As String = S1(45)

                    ' J_01_07 to J_01_12 hold J0011 for t1 to t6, so J_01_(7+n) comes from slot
                    ' 1+9n; for example, n = 2 gives J_01_09 from S1(19). Later groups repeat
                    ' this, moving six locals and one slot offset at a time.
                    Dim J_01_07 As String = S1(1)
                    Dim J_01_08 As String = S1(10)
                    Dim J_01_09 As String = S1(19)
                    Dim J_01_10 As String = S1(28)
                    Dim J_01_11 As String = S1(37)
                    Dim J_01_12 As String = S1(46)

                    Dim J_01_13 As String = S1(2)
                    Dim J_01_14 As String = S1(11)
                    Dim J_01_15 As String = S1(20)
                    Dim J_01_16 As String = S1(29)
                    Dim J_01_17 As String = S1(38)
                    Dim J_01_18 As String = S1(47)

                    Dim J_01_19 As String = S1(3)
                    Dim J_01_20 As String = S1(12)
                    Dim J_01_21 As String = S1(21)
                    Dim J_01_22 As String = S1(30)
                    Dim J_01_23 As String = S1(39)
                    Dim J_01_24 As String = S1(48)

                    Dim J_01_25 As String = S1(4)
                    Dim J_01_26 As String = S1(13)
                    Dim J_01_27 As String = S1(22)
                    Dim J_01_28 As String = S1(31)
                    Dim J_01_29 As String = S1(40)
                    Dim J_01_30 As String = S1(49)

                    Dim J_01_31 As String = S1(5)
                    Dim J_01_32 As String = S1(14)
                    Dim J_01_33 As String = S1(23)
                    Dim J_01_34 As String = S1(32)
                    Dim J_01_35 As String = S1(41)
                    Dim J_01_36 As String = S1(50)

                    ' J_01_37 to J_01_42 hold J0017 and may be Nothing, since those slots never
                    ' get a start value; the same holds for J_01_01 to J_01_06 (J0001).
                    Dim J_01_37 As String = S1(6)
                    Dim J_01_38 As String = S1(15)
                    Dim J_01_39 As String = S1(24)
                    Dim J_01_40 As String = S1(33)
                    Dim J_01_41 As String = S1(42)
                    Dim J_01_42 As String = S1(51)

                    Dim J_01_43 As String = S1(7)
                    Dim J_01_44 As String = S1(16)
                    Dim J_01_45 As String = S1(25)
                    Dim J_01_46 As String = S1(34)
                    Dim J_01_47 As String = S1(43)
                    Dim J_01_48 As String = S1(52)

                    Dim J_01_49 As String = S1(8)
                    Dim J_01_50 As String = S1(17)
                    Dim J_01_51 As String = S1(26)
                    Dim J_01_52 As String = S1(35)
                    Dim J_01_53 As String = S1(44)
                    Dim J_01_54 As String = S1(53)

                    ' OUTCNT is not reset here, so records are appended after whatever column it
                    ' already names; the first record of this call goes to OUTCNT + 1.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can change only the last dimension, so the field range 0 to
                    ' 200 stays fixed while the record count grows by one and earlier columns are
                    ' kept. The header fields below are: the last two digits of NENDO's year; TCD
                    ' as two digits (7 gives "07"); HCD as three digits (5 gives "005"); the
                    ' constant "07"; today's date as yyMMdd, so output depends on the run date;
                    ' the value Refer2 returns for DIV under the HCD and TCD condition, passed
                    ' through Val with no decimals; and 84 spaces.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '1 全角空白(作成回数) 9(2)
                    ' 作成回数の指定
                    JISYFDW(0, OUTCNT) = DateTime.Parse(rs("tb1_NENDO")).ToString("yy")
                    '	検索用		9(2)
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    '	検索用		9(3)
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")
                    '	"07"		9(2)
                    JISYFDW(3, OUTCNT) = "07"
                    '	西暦年月日	9(6)
                    '	県コード	9(2)
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '	インデックス	X(2)
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV",
                                                    "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    '	（空白）	X(84)
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Field 47 holds the key row's J0001, padded with spaces up to a LenB of 10,
                    ' so a LenB of 6 gets 4 spaces. A value whose LenB is 10 or more is stored as
                    ' is, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & Space(10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001")) '請求県コード                                     9(2)
                    '未収金  11
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"))    '11 調定金額'金額単位が千円のため11ケタ     S(12)
                    '未収金  12
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"))    '12 収入金額'金額単位が千円のため11ケタ    9（11)
                    '未収金  13
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"))    '13 収入金額'金額単位が千円のため11ケタ    9（11)
                    '未収金  14
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"))    '14 収入金額'金額単位が千円のため11ケタ    9（11)

                    ' Fields 77 to 84 share one format: a sign character ("0" for zero or
                    ' positive, "-" for negative), then the absolute value in at least 12 digits.
                    ' So -1234 gives "-000000001234" and 56 gives "0000000000056". These values
                    ' come straight from the outer reader, without the DBNull checks used for the
                    ' lookup.
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"))    '15 不能欠損額                                    S(12)
                    '未収金  16
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"))    '16 一部納入金額         S(12)
                    ' Field 82, just above, scales J0017 by 100000 before formatting, so 0.25
                    ' becomes 25000 and is written as "0000000025000". Only the J0017 values, here
                    ' and in each division block, are scaled.
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"))    '17 不納欠損額           S(11)
                    ' The custom digit format rounds any fraction to a whole number and never cuts
                    ' digits, so an absolute value above 999999999999 makes the field longer than
                    ' 13 characters. Fields 77 to 84 follow the column order J0011 to J0015,
                    ' J0017, J0018, J0019; each division block below uses the same order.
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"))    '18 収入未済額           S(11)

                    ' Division 29 (t1) starts here: its J0001 goes into field 48 with the same
                    ' padding as field 47. A slot left Nothing is concatenated as an empty string,
                    ' so the field then holds the padding alone.
                    JISYFDW(48, OUTCNT) = If(LenB(J_01_01) < 10, J_01_01 & Space(10 - LenB(J_01_01)), J_01_01)    '空白(10)                                      X(10)

                    '請求金額(一件当り金額)
                    JISYFDW(85, OUTCNT) = If(CDbl(J_01_07) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_07)).ToString("000000000000"))
                    '請求件数
                    JISYFDW(86, OUTCNT) = If(CDbl(J_01_13) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_13)).ToString("000000000000"))
                    '決定金額(一件当り金額)
                    JISYFDW(87, OUTCNT) = If(CDbl(J_01_19) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_19)).ToString("000000000000"))
                    '決定件数
                    JISYFDW(88, OUTCNT) = If(CDbl(J_01_25) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_25)).ToString("000000000000"))
                    '納入件数
                    JISYFDW(89, OUTCNT) = If(CDbl(J_01_31) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_31)).ToString("000000000000"))
                    '不能欠損件数
                    JISYFDW(90, OUTCNT) = If(CDbl(J_01_37) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_37 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_37 * 100000)).ToString("000000000000"))
                    '収入未済件数
                    JISYFDW(91, OUTCNT) = If(CDbl(J_01_43) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_43)).ToString("000000000000"))
                    ' Fields 85 to 92 are division 29's J0011 to J0015, J0017, J0018 and J0019.
                    ' They follow the sign rule of fields 77 to 84, but the sign is tested with
                    ' CDbl on the text. A slot left at its start value "0" gives "0000000000000".
                    JISYFDW(92, OUTCNT) = If(CDbl(J_01_49) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_49)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_49)).ToString("000000000000"))

                    ' Division 30 (t2) fills text field 49 and numeric fields 93 to 100. For
                    ' division d, the text field is 48 + (d - 29) and the numeric run starts at 85
                    ' + 8 * (d - 29), so d = 30 gives 49 and 93.
                    JISYFDW(49, OUTCNT) = If(LenB(J_01_02) < 10, J_01_02 & Space(10 - LenB(J_01_02)), J_01_02)    '空白(10)                                      X(10)

                    '請求金額(一件当り金額)
                    JISYFDW(93, OUTCNT) = If(CDbl(J_01_08) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_08)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_08)).ToString("000000000000"))
                    '請求件数
                    JISYFDW(94, OUTCNT) = If(CDbl(J_01_14) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_14)).ToString("000000000000"))
                    '決定金額(一件当り金額)
                    JISYFDW(95, OUTCNT) = If(CDbl(J_01_20) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_20)).ToString("000000000000"))
                    '決定件数
                    JISYFDW(96, OUTCNT) = If(CDbl(J_01_26) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_26)).ToString("000000000000"))
                    '納入件数
                    JISYFDW(97, OUTCNT) = If(CDbl(J_01_32) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_32)).ToString("000000000000"))
                    '不能欠損件数
                    JISYFDW(98, OUTCNT) = If(CDbl(J_01_38) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_38 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_38 * 100000)).ToString("000000000000"))
                    '収入未済件数
                    JISYFDW(99, OUTCNT) = If(CDbl(J_01_44) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_44)).ToString("000000000000"))
                    ' Field 100 ends division 30's eight numeric fields, taking t2's J0019 from
                    ' slot 17.
                    JISYFDW(100, OUTCNT) = If(CDbl(J_01_50) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_50)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_50)).ToString("000000000000"))

                    ' Division 31 (t3) fills field 50 and fields 101 to 108, reading J_01_03,
                    ' J_01_09, J_01_15 and so on, one local from each column group.
                    JISYFDW(50, OUTCNT) = If(LenB(J_01_03) < 10, J_01_03 & Space(10 - LenB(J_01_03)), J_01_03)    '空白(10)                                      X(10)

                    '請求金額(一件当り金額)
                    JISYFDW(101, OUTCNT) = If(CDbl(J_01_09) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_09)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_09)).ToString("000000000000"))
                    '請求件数
                    JISYFDW(102, OUTCNT) = If(CDbl(J_01_15) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_15)).ToString("000000000000"))
                    '決定金額(一件当り金額)
                    JISYFDW(103, OUTCNT) = If(CDbl(J_01_21) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_21)).ToString("000000000000"))
                    '決定件数
                    JISYFDW(104, OUTCNT) = If(CDbl(J_01_27) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_27)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_27)).ToString("000000000000"))
                    '納入件数
                    JISYFDW(105, OUTCNT) = If(CDbl(J_01_33) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_33)).ToString("000000000000"))
                    '不能欠損件数
                    JISYFDW(106, OUTCNT) = If(CDbl(J_01_39) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_39 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_39 * 100000)).ToString("000000000000"))
                    '収入未済件数
                    JISYFDW(107, OUTCNT) = If(CDbl(J_01_45) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_45)).ToString("000000000000"))
                    ' Field 108 ends division 31, taking t3's J0019 from slot 26.
                    JISYFDW(108, OUTCNT) = If(CDbl(J_01_51) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_51)).ToString("000000000000"))

                    ' Division 32 (t4) fills field 51 and fields 109 to 116; d = 32 gives 48 + 3 =
                    ' 51 and 85 + 24 = 109.
                    JISYFDW(51, OUTCNT) = If(LenB(J_01_04) < 10, J_01_04 & Space(10 - LenB(J_01_04)), J_01_04)     '空白(10)                                      X(10)

                    '請求金額(一件当り金額)
                    JISYFDW(109, OUTCNT) = If(CDbl(J_01_10) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_10)).ToString("000000000000"))
                    '請求件数
                    JISYFDW(110, OUTCNT) = If(CDbl(J_01_16) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_16)).ToString("000000000000"))
                    '決定金額(一件当り金額)
                    JISYFDW(111, OUTCNT) = If(CDbl(J_01_22) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_22)).ToString("000000000000"))
                    '決定件数
                    JISYFDW(112, OUTCNT) = If(CDbl(J_01_28) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_28)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_28)).ToString("000000000000"))
                    '納入件数
                    JISYFDW(113, OUTCNT) = If(CDbl(J_01_34) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_34)).ToString("000000000000"))
                    '不能欠損件数
                    JISYFDW(114, OUTCNT) = If(CDbl(J_01_40) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_40 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_40 * 100000)).ToString("000000000000"))
                    '収入未済件数
                    JISYFDW(115, OUTCNT) = If(CDbl(J_01_46) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_46)).ToString("000000000000"))
                    ' Field 116 ends division 32, taking t4's J0019 from slot 35.
                    JISYFDW(116, OUTCNT) = If(CDbl(J_01_52) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_52)).ToString("000000000000"))


                    ' Division 33 (t5) fills field 52 and fields 117 to 124, from slots 36 to 44.
                    JISYFDW(52, OUTCNT) = If(LenB(J_01_05) < 10, J_01_05 & Space(10 - LenB(J_01_05)), J_01_05)    '空白(10)                                      X(10)

                    '請求金額(一件当り金額)
                    JISYFDW(117, OUTCNT) = If(CDbl(J_01_11) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_11)).ToString("000000000000"))
                    '請求件数
                    JISYFDW(118, OUTCNT) = If(CDbl(J_01_17) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_17)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_17)).ToString("000000000000"))
                    '決定金額(一件当り金額)
                    JISYFDW(119, OUTCNT) = If(CDbl(J_01_23) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_23)).ToString("000000000000"))
                    '決定件数
                    JISYFDW(120, OUTCNT) = If(CDbl(J_01_29) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_29)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_29)).ToString("000000000000"))
                    '納入件数
                    JISYFDW(121, OUTCNT) = If(CDbl(J_01_35) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_35)).ToString("000000000000"))
                    '不能欠損件数
                    JISYFDW(122, OUTCNT) = If(CDbl(J_01_41) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_41 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_41 * 100000)).ToString("000000000000"))
                    '収入未済件数
                    JISYFDW(123, OUTCNT) = If(CDbl(J_01_47) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_47)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_47)).ToString("000000000000"))
                    ' Field 124 ends division 33, taking t5's J0019 from slot 44.
                    JISYFDW(124, OUTCNT) = If(CDbl(J_01_53) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_53)).ToString("000000000000"))

                    ' Division 34 (t6) fills field 53 and fields 125 to 132, from slots 45 to 53,
                    ' the last block of S1.
                    JISYFDW(53, OUTCNT) = If(LenB(J_01_06) < 10, J_01_06 & Space(10 - LenB(J_01_06)), J_01_06)    '空白(10)                                      X(10)

                    '請求金額(一件当り金額)
                    JISYFDW(125, OUTCNT) = If(CDbl(J_01_12) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_12)).ToString("000000000000"))
                    '請求件数
                    JISYFDW(126, OUTCNT) = If(CDbl(J_01_18) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_18)).ToString("000000000000"))
                    '決定金額(一件当り金額)
                    JISYFDW(127, OUTCNT) = If(CDbl(J_01_24) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_24)).ToString("000000000000"))
                    '決定件数
                    JISYFDW(128, OUTCNT) = If(CDbl(J_01_30) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_30)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_30)).ToString("000000000000"))
                    '納入件数
                    JISYFDW(129, OUTCNT) = If(CDbl(J_01_36) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_36)).ToString("000000000000"))
                    '不能欠損件数
                    JISYFDW(130, OUTCNT) = If(CDbl(J_01_42) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_42 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_42 * 100000)).ToString("000000000000"))
                    '収入未済件数
                    JISYFDW(131, OUTCNT) = If(CDbl(J_01_48) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_48)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_48)).ToString("000000000000"))
                    ' Field 132 closes the record. Fields 7 to 46 and 133 to 200 of the new column
                    ' are not assigned in this function.
                    JISYFDW(132, OUTCNT) = If(CDbl(J_01_54) >= 0, "0" & Math.Abs(Decimal.Parse(J_01_54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J_01_54)).ToString("000000000000"))

                Loop
            End If

            ' Reached only after every key row has been written without an exception.
            DJOY07046F07 = True
        Catch ex As Exception
            ' The message gets the function name as a prefix, and the original exception is kept
            ' as the inner exception. Records written before the failure remain in JISYFDW, and
            ' OUTCNT stays advanced.
            Throw New Exception("DJOY07046F07 " & ex.Message, ex)
        Finally
            ' Disposes the lookup reader from the last pass; earlier ones were disposed inside the
            ' loop.
            If rs0 IsNot Nothing Then rs0.Dispose()
            ' rs is still Nothing if the first query failed before its result was assigned.
            If Not rs Is Nothing Then
                rs.Dispose()
            End If

        End Try

    End Function

End Class
