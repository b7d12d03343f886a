' Builds fixed-width output records in the class-wide JISYFDW table from JISY08F21C data. An outer
' query picks the DIV=19 rows for a NENDO range and one prefecture, optionally narrowed to one
' insurer. For each such row, a second query fetches the six rows with the same NENDO, TCD and HCD
' and DIV 20 to 25 in one self-join. The outer row and the six joined rows each become a
' space-padded text slot and eight 13-character signed, zero-padded amounts, appended as one new
' JISYFDW column counted by OUTCNT. The method depends on dbj, Refer2 and LenB from elsewhere in
' the partial class, and disposes both readers whether it finishes or throws.
Imports System
Imports System.Data.Odbc
Imports System.Math

Partial Public Class FPDCLASSjH30

    '更新抽出
    Public Function DJOY07022F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Outer reader over the DIV=19 rows; it stays open while MyReader2 runs for each of its
        ' rows and is disposed only in Finally.
        Dim MyReader As OdbcDataReader = Nothing
        ' Inner reader, reused for every outer row: the previous one is disposed before each new
        ' query, and the last one in Finally.
        Dim MyReader2 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SQL2 As String = ""

        ' Outer select: the keys NENDO, TCD and HCD plus J0001, J0011–J0015 and J0017–J0019, each
        ' aliased with a tb1_ prefix because the loop reads them by alias.
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"              '年度
        SQL += ", tb1.TCD As tb1_TCD"                 '都道府県コード
        SQL += ", tb1.HCD As tb1_HCD"                 '保険者コード
        '内容
        SQL += ", tb1.J0001 As tb1_J0001"
        SQL += ", tb1.J0011 As tb1_J0011"
        SQL += ", tb1.J0012 As tb1_J0012"
        SQL += ", tb1.J0013 As tb1_J0013"
        SQL += ", tb1.J0014 As tb1_J0014"
        SQL += ", tb1.J0015 As tb1_J0015"
        SQL += ", tb1.J0017 As tb1_J0017"
        SQL += ", tb1.J0018 As tb1_J0018"
        SQL += ", tb1.J0019 As tb1_J0019"

        SQL += ", tb1.NENDO  As tb1_NENDO "            '年度
        SQL += ", tb1.TCD  As tb1_TCD "            '都道府県コード
        SQL += ", tb1.HCD  As tb1_HCD "            '保険者コード

        ' Only JISY08F21C is read directly; the insurer and report masters are checked through
        ' subqueries in the WHERE clause.
        SQL += " from JISY08F21C As tb1 "      'JISYOUKR 

        ' An empty insurer code selects every qualifying insurer in the prefecture; any other
        ' value adds an HCD equality and limits output to that insurer. Both branches otherwise
        ' build the same filter.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Keeps rows that meet all of these: NENDO within the inclusive BETWEEN range, with
            ' single quotes in the year texts doubled; TCD equal to the given code, appended
            ' without quotes so it must be numeric text; DIV=19; a 保険者マスタ row with the same HCD
            ' and TCD; and J_FPD in 報告マスタ equal to 1. A missing 報告マスタ row yields NULL and fails
            ' that test. HCD values 901 through 914 are excluded.
            SQL += " where " _
                           & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                           & "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                           & "  and   tb1.DIV=19" _
                           & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                           & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                           & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
                           & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                           & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filter as above, plus tb1.HCD equal to the given insurer code, also appended
            ' unquoted.
            SQL += " where " _
                           & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                           & "  and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                           & "   and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                           & "   and   tb1.DIV=19" _
                           & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                           & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                           & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
                           & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                           & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' The return value starts False, but every failure is rethrown from the Catch, so callers
        ' see either True or an exception.
        DJOY07022F05 = False

        ' The Try covers both queries and all formatting, so every error passes through the single
        ' Catch below.
        Try
            ' The outer loop below consumes the reader returned here row by row.
            MyReader = dbj.ExecuteSql2(SQL)

            'SQL作成（親）
            If MyReader.HasRows Then                               '行ある？
                ' Each outer row appends one output column. With no matching rows nothing is
                ' appended, and the method still returns True.
                While MyReader.Read = True                            '行ある？
                    ' NENDO is read as a Date and turned back into yyyy/MM/dd text below, so the
                    ' inner query targets the same year row.
                    Dim i年月 As Date = MyReader("tb1_NENDO")

                    ' SQL2 is rebuilt from empty for every outer row, so no text carries over from
                    ' the previous key.
                    SQL2 = ""
                    ' Inner select: the same nine value columns from six aliases t1–t6 of
                    ' JISY08F21C, prefixed so the reads below can tell the six rows apart.
                    SQL2 += "SELECT"
                    SQL2 += " t1.J0001 As t1_J0001"
                    SQL2 += ",t1.J0011 As t1_J0011"
                    SQL2 += ",t1.J0012 As t1_J0012"
                    SQL2 += ",t1.J0013 As t1_J0013"
                    SQL2 += ",t1.J0014 As t1_J0014"
                    SQL2 += ",t1.J0015 As t1_J0015"
                    SQL2 += ",t1.J0017 As t1_J0017"
                    SQL2 += ",t1.J0018 As t1_J0018"
                    SQL2 += ",t1.J0019 As t1_J0019"

                    SQL2 += ",t2.J0001 As t2_J0001"
                    SQL2 += ",t2.J0011 As t2_J0011"
                    SQL2 += ",t2.J0012 As t2_J0012"
                    SQL2 += ",t2.J0013 As t2_J0013"
                    SQL2 += ",t2.J0014 As t2_J0014"
                    SQL2 += ",t2.J0015 As t2_J0015"
                    SQL2 += ",t2.J0017 As t2_J0017"
                    SQL2 += ",t2.J0018 As t2_J0018"
                    SQL2 += ",t2.J0019 As t2_J0019"

                    SQL2 += ",t3.J0001 As t3_J0001"
                    SQL2 += ",t3.J0011 As t3_J0011"
                    SQL2 += ",t3.J0012 As t3_J0012"
                    SQL2 += ",t3.J0013 As t3_J0013"
                    SQL2 += ",t3.J0014 As t3_J0014"
                    SQL2 += ",t3.J0015 As t3_J0015"
                    SQL2 += ",t3.J0017 As t3_J0017"
                    SQL2 += ",t3.J0018 As t3_J0018"
                    SQL2 += ",t3.J0019 As t3_J0019"

                    SQL2 += ",t4.J0001 As t4_J0001"
                    SQL2 += ",t4.J0011 As t4_J0011"
                    SQL2 += ",t4.J0012 As t4_J0012"
                    SQL2 += ",t4.J0013 As t4_J0013"
                    SQL2 += ",t4.J0014 As t4_J0014"
                    SQL2 += ",t4.J0015 As t4_J0015"
                    SQL2 += ",t4.J0017 As t4_J0017"
                    SQL2 += ",t4.J0018 As t4_J0018"
                    SQL2 += ",t4.J0019 As t4_J0019"

                    SQL2 += ",t5.J0001 As t5_J0001"
                    SQL2 += ",t5.J0011 As t5_J0011"
                    SQL2 += ",t5.J0012 As t5_J0012"
                    SQL2 += ",t5.J0013 As t5_J0013"
                    SQL2 += ",t5.J0014 As t5_J0014"
                    SQL2 += ",t5.J0015 As t5_J0015"
                    SQL2 += ",t5.J0017 As t5_J0017"
                    SQL2 += ",t5.J0018 As t5_J0018"
                    SQL2 += ",t5.J0019 As t5_J0019"

                    SQL2 += ",t6.J0001 As t6_J0001"
                    SQL2 += ",t6.J0011 As t6_J0011"
                    SQL2 += ",t6.J0012 As t6_J0012"
                    SQL2 += ",t6.J0013 As t6_J0013"
                    SQL2 += ",t6.J0014 As t6_J0014"
                    SQL2 += ",t6.J0015 As t6_J0015"
                    SQL2 += ",t6.J0017 As t6_J0017"
                    SQL2 += ",t6.J0018 As t6_J0018"
                    SQL2 += ",t6.J0019 As t6_J0019"

                    ' The six aliases are joined on NENDO, TCD and HCD, so a result row exists
                    ' only when all six DIV rows exist for the key. If any one is missing, no row
                    ' comes back and the defaults seeded in wariate are used instead.
                    SQL2 += " FROM JISY08F21C As t1,JISY08F21C As t2,JISY08F21C As t3,JISY08F21C As t4,JISY08F21C As t5,JISY08F21C As t6"
                    SQL2 += " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD"
                    SQL2 += " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD"
                    SQL2 += " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD"
                    SQL2 += " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD"
                    SQL2 += " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD"

                    ' Pins the join to the current outer row: NENDO as yyyy/MM/dd text, with TCD
                    ' and HCD taken from the outer reader and appended unquoted.
                    SQL2 += " AND  t1.NENDO='" & i年月.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & MyReader("tb1_TCD") & " AND t1.HCD=" & MyReader("tb1_HCD")

                    ' Each alias gets a fixed DIV. 01+19 evaluates to 20 for t1, rising by one to
                    ' 25 for t6, so the six rows follow the outer row's DIV 19.
                    SQL2 += " AND t1.DIV=01+19 AND t2.DIV=02+19 AND t3.DIV=03+19 AND t4.DIV=04+19 AND t5.DIV=05+19 AND t6.DIV=06+19"

                    ' Disposing the previous outer row's reader before reassigning keeps only one
                    ' inner reader open at a time.
                    If MyReader2 IsNot Nothing Then MyReader2.Dispose()
                    ' Runs the six-way join for the current key; the result depends only on the
                    ' outer row's NENDO, TCD and HCD.
                    MyReader2 = dbj.ExecuteSql2(SQL2)
                    ' wariate has slots 0 to 54, where slot = 9 × (alias number − 1) + field
                    ' position. Fields run in the order J0001, J0011–J0015, J0017–J0019, so
                    ' t3.J0013 goes to 9 × 2 + 3 = 21. Slot 54 is not used.
                    Dim wariate(54) As String
                    ' Seeds the amount slots with "0" so a missing inner row or a NULL column
                    ' formats as zero. The J0001 slots (0, 9, 18, 27, 36, 45) and the J0017 slots
                    ' (6, 15, 24, 33, 42, 51) are not listed and stay Nothing unless a value is
                    ' read.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        wariate(k) = "0"
                    Next

                    ' Only the first inner row is read; any further rows for the same key are
                    ' ignored.
                    If MyReader2.HasRows AndAlso MyReader2.Read() Then
                        ' Each non-NULL column overwrites its slot through implicit conversion to
                        ' String. A NULL leaves the seeded "0", or Nothing for the J0001 and J0017
                        ' slots. t1 columns fill slots 0–8.
                        If IsDBNull(MyReader2("t1_J0001")) = False Then wariate(0) = MyReader2("t1_J0001")
                        If IsDBNull(MyReader2("t1_J0011")) = False Then wariate(1) = MyReader2("t1_J0011")
                        If IsDBNull(MyReader2("t1_J0012")) = False Then wariate(2) = MyReader2("t1_J0012")
                        If IsDBNull(MyReader2("t1_J0013")) = False Then wariate(3) = MyReader2("t1_J0013")
                        If IsDBNull(MyReader2("t1_J0014")) = False Then wariate(4) = MyReader2("t1_J0014")
                        If IsDBNull(MyReader2("t1_J0015")) = False Then wariate(5) = MyReader2("t1_J0015")
                        If IsDBNull(MyReader2("t1_J0017")) = False Then wariate(6) = MyReader2("t1_J0017")
                        If IsDBNull(MyReader2("t1_J0018")) = False Then wariate(7) = MyReader2("t1_J0018")
                        If IsDBNull(MyReader2("t1_J0019")) = False Then wariate(8) = MyReader2("t1_J0019")

                        ' t2 columns fill slots 9–17.
                        If IsDBNull(MyReader2("t2_J0001")) = False Then wariate(9) = MyReader2("t2_J0001")
                        If IsDBNull(MyReader2("t2_J0011")) = False Then wariate(10) = MyReader2("t2_J0011")
                        If IsDBNull(MyReader2("t2_J0012")) = False Then wariate(11) = MyReader2("t2_J0012")
                        If IsDBNull(MyReader2("t2_J0013")) = False Then wariate(12) = MyReader2("t2_J0013")
                        If IsDBNull(MyReader2("t2_J0014")) = False Then wariate(13) = MyReader2("t2_J0014")
                        If IsDBNull(MyReader2("t2_J0015")) = False Then wariate(14) = MyReader2("t2_J0015")
                        If IsDBNull(MyReader2("t2_J0017")) = False Then wariate(15) = MyReader2("t2_J0017")
                        If IsDBNull(MyReader2("t2_J0018")) = False Then wariate(16) = MyReader2("t2_J0018")
                        If IsDBNull(MyReader2("t2_J0019")) = False Then wariate(17) = MyReader2("t2_J0019")

                        ' t3 columns fill slots 18–26.
                        If IsDBNull(MyReader2("t3_J0001")) = False Then wariate(18) = MyReader2("t3_J0001")
                        If IsDBNull(MyReader2("t3_J0011")) = False Then wariate(19) = MyReader2("t3_J0011")
                        If IsDBNull(MyReader2("t3_J0012")) = False Then wariate(20) = MyReader2("t3_J0012")
                        If IsDBNull(MyReader2("t3_J0013")) = False Then wariate(21) = MyReader2("t3_J0013")
                        If IsDBNull(MyReader2("t3_J0014")) = False Then wariate(22) = MyReader2("t3_J0014")
                        If IsDBNull(MyReader2("t3_J0015")) = False Then wariate(23) = MyReader2("t3_J0015")
                        If IsDBNull(MyReader2("t3_J0017")) = False Then wariate(24) = MyReader2("t3_J0017")
                        If IsDBNull(MyReader2("t3_J0018")) = False Then wariate(25) = MyReader2("t3_J0018")
                        If IsDBNull(MyReader2("t3_J0019")) = False Then wariate(26) = MyReader2("t3_J0019")

                        ' t4 columns fill slots 27–35.
                        If IsDBNull(MyReader2("t4_J0001")) = False Then wariate(27) = MyReader2("t4_J0001")
                        If IsDBNull(MyReader2("t4_J0011")) = False Then wariate(28) = MyReader2("t4_J0011")
                        If IsDBNull(MyReader2("t4_J0012")) = False Then wariate(29) = MyReader2("t4_J0012")
                        If IsDBNull(MyReader2("t4_J0013")) = False Then wariate(30) = MyReader2("t4_J0013")
                        If IsDBNull(MyReader2("t4_J0014")) = False Then wariate(31) = MyReader2("t4_J0014")
                        If IsDBNull(MyReader2("t4_J0015")) = False Then wariate(32) = MyReader2("t4_J0015")
                        If IsDBNull(MyReader2("t4_J0017")) = False Then wariate(33) = MyReader2("t4_J0017")
                        If IsDBNull(MyReader2("t4_J0018")) = False Then wariate(34) = MyReader2("t4_J0018")
                        If IsDBNull(MyReader2("t4_J0019")) = False Then wariate(35) = MyReader2("t4_J0019")

                        ' t5 columns fill slots 36–44.
                        If IsDBNull(MyReader2("t5_J0001")) = False Then wariate(36) = MyReader2("t5_J0001")
                        If IsDBNull(MyReader2("t5_J0011")) = False Then wariate(37) = MyReader2("t5_J0011")
                        If IsDBNull(MyReader2("t5_J0012")) = False Then wariate(38) = MyReader2("t5_J0012")
                        If IsDBNull(MyReader2("t5_J0013")) = False Then wariate(39) = MyReader2("t5_J0013")
                        If IsDBNull(MyReader2("t5_J0014")) = False Then wariate(40) = MyReader2("t5_J0014")
                        If IsDBNull(MyReader2("t5_J0015")) = False Then wariate(41) = MyReader2("t5_J0015")
                        If IsDBNull(MyReader2("t5_J0017")) = False Then wariate(42) = MyReader2("t5_J0017")
                        If IsDBNull(MyReader2("t5_J0018")) = False Then wariate(43) = MyReader2("t5_J0018")
                        If IsDBNull(MyReader2("t5_J0019")) = False Then wariate(44) = MyReader2("t5_J0019")

                        ' t6 columns fill slots 45–53.
                        If IsDBNull(MyReader2("t6_J0001")) = False Then wariate(45) = MyReader2("t6_J0001")
                        If IsDBNull(MyReader2("t6_J0011")) = False Then wariate(46) = MyReader2("t6_J0011")
                        If IsDBNull(MyReader2("t6_J0012")) = False Then wariate(47) = MyReader2("t6_J0012")
                        If IsDBNull(MyReader2("t6_J0013")) = False Then wariate(48) = MyReader2("t6_J0013")
                        If IsDBNull(MyReader2("t6_J0014")) = False Then wariate(49) = MyReader2("t6_J0014")
                        If IsDBNull(MyReader2("t6_J0015")) = False Then wariate(50) = MyReader2("t6_J0015")
                        If IsDBNull(MyReader2("t6_J0017")) = False Then wariate(51) = MyReader2("t6_J0017")
                        If IsDBNull(MyReader2("t6_J0018")) = False Then wariate(52) = MyReader2("t6_J0018")
                        If IsDBNull(MyReader2("t6_J0019")) = False Then wariate(53) = MyReader2("t6_J0019")

                    End If
                    ' Regroups wariate by field rather than by row. In J0nA01 or J0nB.., the
                    ' digits after J are the alias number. A01 is J0001, and B02, B11–B17 are
                    ' J0011–J0015 and J0017–J0019 in order. For example, J03B12 = wariate(21) =
                    ' t3.J0013.
                    Dim J01A01 As String = wariate(0)
                    Dim J02A01 As String = wariate(9)
                    Dim J03A01 As String = wariate(18)
                    Dim J04A01 As String = wariate(27)
                    Dim J05A01 As String = wariate(36)
                    Dim J06A01 As String = wariate(45)

                    Dim J01B02 As String = wariate(1)
                    Dim J02B02 As String = wariate(10)
                    Dim J03B02 As String = wariate(19)
                    Dim J04B02 As String = wariate(28)
                    Dim J05B02 As String = wariate(37)
                    Dim J06B02 As String = wariate(46)

                    Dim J01B11 As String = wariate(2)
                    Dim J02B11 As String = wariate(11)
                    Dim J03B11 As String = wariate(20)
                    Dim J04B11 As String = wariate(29)
                    Dim J05B11 As String = wariate(38)
                    Dim J06B11 As String = wariate(47)

                    Dim J01B12 As String = wariate(3)
                    Dim J02B12 As String = wariate(12)
                    Dim J03B12 As String = wariate(21)
                    Dim J04B12 As String = wariate(30)
                    Dim J05B12 As String = wariate(39)
                    Dim J06B12 As String = wariate(48)

                    Dim J01B13 As String = wariate(4)
                    Dim J02B13 As String = wariate(13)
                    Dim J03B13 As String = wariate(22)
                    Dim J04B13 As String = wariate(31)
                    Dim J05B13 As String = wariate(40)
                    Dim J06B13 As String = wariate(49)

                    Dim J01B14 As String = wariate(5)
                    Dim J02B14 As String = wariate(14)
                    Dim J03B14 As String = wariate(23)
                    Dim J04B14 As String = wariate(32)
                    Dim J05B14 As String = wariate(41)
                    Dim J06B14 As String = wariate(50)

                    ' The B15 values come from J0017; these are the ones scaled by 100000 when
                    ' formatted below.
                    Dim J01B15 As String = wariate(6)
                    Dim J02B15 As String = wariate(15)
                    Dim J03B15 As String = wariate(24)
                    Dim J04B15 As String = wariate(33)
                    Dim J05B15 As String = wariate(42)
                    Dim J06B15 As String = wariate(51)

                    Dim J01B16 As String = wariate(7)
                    Dim J02B16 As String = wariate(16)
                    Dim J03B16 As String = wariate(25)
                    Dim J04B16 As String = wariate(34)
                    Dim J05B16 As String = wariate(43)
                    Dim J06B16 As String = wariate(52)

                    Dim J01B17 As String = wariate(8)
                    Dim J02B17 As String = wariate(17)
                    Dim J03B17 As String = wariate(26)
                    Dim J04B17 As String = wariate(35)
                    Dim J05B17 As String = wariate(44)
                    ' Output layout below: the outer row's amounts go to slots 77–84. Alias n's
                    ' text goes to slot 47+n, and its amounts to 85+8(n−1) through 92+8(n−1). For
                    ' example, t3 uses slot 50 and slots 101–108.
                    Dim J06B17 As String = wariate(53)




                    ' OUTCNT and JISYFDW are class-level state that this method only grows and
                    ' never resets, so repeated calls append after earlier output. The counter is
                    ' raised before use, so the new record lands in the column numbered by the
                    ' increased OUTCNT.
                    OUTCNT += 1                                                   '出力カウンタ
                    ' ReDim Preserve may only change the last dimension, so the first dimension
                    ' stays fixed at 201 field slots (0–200) while the column count grows by one
                    ' per record. Slots this method does not write stay empty in the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)                           '処理済行数 + 1

                    '年度
                    JISYFDW(0, OUTCNT) = Date.Parse(MyReader("tb1_NENDO")).ToString("yy")                     '0
                    '都道府県コード
                    JISYFDW(1, OUTCNT) = Val(MyReader("tb1_TCD")).ToString("00")
                    '保険者コード
                    JISYFDW(2, OUTCNT) = Val(MyReader("tb1_HCD")).ToString("000")
                    '識別データ
                    JISYFDW(3, OUTCNT) = "05"
                    '作成年月日
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '補助保険者区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & MyReader("tb1_HCD") & " and TCD=" & MyReader("tb1_TCD"))).ToString("0")

                    ' Slot 6 is a fixed block of 84 spaces. Slots 0–5 above hold, in order: the
                    ' last two digits of the NENDO year; TCD via Val padded to two digits (7 →
                    ' 07); HCD padded to three digits (42 → 042); the constant 05; today's date as
                    ' yyMMdd; and the 保険者マスタ DIV fetched through Refer2, which Val turns into 0
                    ' when it is not numeric.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Slots 47–53 hold J0001 text, padded with spaces when LenB reports under 10
                    ' (LenB 7 gets 3 spaces) and kept as is at 10 or more. Each amount takes 13
                    ' characters: "0" for zero or positive, or "-" for negative, then the absolute
                    ' value padded to 12 digits. So 1234 gives 0000000001234 and -56 gives
                    ' -000000000056. J0017 values are multiplied by 100000 first, so 12.5 gives
                    ' 0000001250000. An absolute value of 13 or more digits is not cut, so that
                    ' field grows past 13 characters.
                    JISYFDW(47, OUTCNT) = If(LenB(MyReader("tb1_J0001")) < 10, MyReader("tb1_J0001") & New String(" ", 10 - LenB(MyReader("tb1_J0001"))), MyReader("tb1_J0001"))
                    'A01 繰越額(経常)
                    JISYFDW(77, OUTCNT) = If(MyReader("tb1_J0011") >= 0, "0" & Abs(Decimal.Parse(MyReader("tb1_J0011"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyReader("tb1_J0011"))).ToString("000000000000"))
                    'A02 収入（経常）
                    JISYFDW(78, OUTCNT) = If(MyReader("tb1_J0012") >= 0, "0" & Abs(Decimal.Parse(MyReader("tb1_J0012"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyReader("tb1_J0012"))).ToString("000000000000"))
                    'A03 支出（経常）
                    JISYFDW(79, OUTCNT) = If(MyReader("tb1_J0013") >= 0, "0" & Abs(Decimal.Parse(MyReader("tb1_J0013"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyReader("tb1_J0013"))).ToString("000000000000"))
                    'A04 内繰入
                    JISYFDW(80, OUTCNT) = If(MyReader("tb1_J0014") >= 0, "0" & Abs(Decimal.Parse(MyReader("tb1_J0014"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyReader("tb1_J0014"))).ToString("000000000000"))
                    'A05 内繰出
                    JISYFDW(81, OUTCNT) = If(MyReader("tb1_J0015") >= 0, "0" & Abs(Decimal.Parse(MyReader("tb1_J0015"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyReader("tb1_J0015"))).ToString("000000000000"))
                    '被保険者1人平均医療費
                    JISYFDW(82, OUTCNT) = If(MyReader("tb1_J0017") >= 0, "0" & Abs(Decimal.Parse(MyReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' 内一部負担金
                    JISYFDW(83, OUTCNT) = If(MyReader("tb1_J0018") >= 0, "0" & Abs(Decimal.Parse(MyReader("tb1_J0018"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyReader("tb1_J0018"))).ToString("000000000000"))
                    ' 内調整保険料
                    JISYFDW(84, OUTCNT) = If(MyReader("tb1_J0019") >= 0, "0" & Abs(Decimal.Parse(MyReader("tb1_J0019"))).ToString("000000000000"), "-" & Abs(Decimal.Parse(MyReader("tb1_J0019"))).ToString("000000000000"))

                    '総括階層
                    '[総括1]

                    JISYFDW(48, OUTCNT) = If(LenB(J01A01) < 10, J01A01 & New String(" ", 10 - LenB(J01A01)), J01A01)
                    'A01 繰越額(特別)
                    JISYFDW(85, OUTCNT) = If(J01B02 >= 0, "0" & Abs(Decimal.Parse(J01B02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J01B02)).ToString("000000000000"))
                    'A02 収入（特別）
                    JISYFDW(86, OUTCNT) = If(J01B11 >= 0, "0" & Abs(Decimal.Parse(J01B11)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J01B11)).ToString("000000000000"))
                    'A03 支出（特別）
                    JISYFDW(87, OUTCNT) = If(J01B12 >= 0, "0" & Abs(Decimal.Parse(J01B12)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J01B12)).ToString("000000000000"))
                    'A04 内繰入
                    JISYFDW(88, OUTCNT) = If(J01B13 >= 0, "0" & Abs(Decimal.Parse(J01B13)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J01B13)).ToString("000000000000"))
                    'A05 内繰出
                    JISYFDW(89, OUTCNT) = If(J01B14 >= 0, "0" & Abs(Decimal.Parse(J01B14)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J01B14)).ToString("000000000000"))
                    '被保険者1人平均医療費
                    JISYFDW(90, OUTCNT) = If(J01B15 >= 0, "0" & Abs(Decimal.Parse(J01B15 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J01B15 * 100000)).ToString("000000000000"))
                    ' 内一部負担金
                    JISYFDW(91, OUTCNT) = If(J01B16 >= 0, "0" & Abs(Decimal.Parse(J01B16)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J01B16)).ToString("000000000000"))
                    ' 内調整保険料
                    JISYFDW(92, OUTCNT) = If(J01B17 >= 0, "0" & Abs(Decimal.Parse(J01B17)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J01B17)).ToString("000000000000"))

                    '総括階層
                    '[総括2]
                    JISYFDW(49, OUTCNT) = If(LenB(J02A01) < 10, J02A01 & New String(" ", 10 - LenB(J02A01)), J02A01)
                    'A01 繰越額(経常)
                    JISYFDW(93, OUTCNT) = If(J02B02 >= 0, "0" & Abs(Decimal.Parse(J02B02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J02B02)).ToString("000000000000"))
                    'A02 収入（経常）
                    JISYFDW(94, OUTCNT) = If(J02B11 >= 0, "0" & Abs(Decimal.Parse(J02B11)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J02B11)).ToString("000000000000"))
                    'A03 支出（経常）
                    JISYFDW(95, OUTCNT) = If(J02B12 >= 0, "0" & Abs(Decimal.Parse(J02B12)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J02B12)).ToString("000000000000"))
                    'A04 内繰入
                    JISYFDW(96, OUTCNT) = If(J02B13 >= 0, "0" & Abs(Decimal.Parse(J02B13)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J02B13)).ToString("000000000000"))
                    'A05 内繰出
                    JISYFDW(97, OUTCNT) = If(J02B14 >= 0, "0" & Abs(Decimal.Parse(J02B14)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J02B14)).ToString("000000000000"))
                    '被保険者1人平均医療費
                    JISYFDW(98, OUTCNT) = If(J02B15 >= 0, "0" & Abs(Decimal.Parse(J02B15 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J02B15 * 100000)).ToString("000000000000"))
                    ' 内一部負担金
                    JISYFDW(99, OUTCNT) = If(J02B16 >= 0, "0" & Abs(Decimal.Parse(J02B16)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J02B16)).ToString("000000000000"))
                    ' 内調整保険料
                    JISYFDW(100, OUTCNT) = If(J02B17 >= 0, "0" & Abs(Decimal.Parse(J02B17)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J02B17)).ToString("000000000000"))

                    '総括階層
                    '[総括3]
                    JISYFDW(50, OUTCNT) = If(LenB(J03A01) < 10, J03A01 & New String(" ", 10 - LenB(J03A01)), J03A01)
                    'A01 繰越額(特別)
                    JISYFDW(101, OUTCNT) = If(J03B02 >= 0, "0" & Abs(Decimal.Parse(J03B02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J03B02)).ToString("000000000000"))
                    'A02 収入（特別）
                    JISYFDW(102, OUTCNT) = If(J03B11 >= 0, "0" & Abs(Decimal.Parse(J03B11)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J03B11)).ToString("000000000000"))
                    'A03 支出（特別）
                    JISYFDW(103, OUTCNT) = If(J03B12 >= 0, "0" & Abs(Decimal.Parse(J03B12)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J03B12)).ToString("000000000000"))
                    'A04 内繰入
                    JISYFDW(104, OUTCNT) = If(J03B13 >= 0, "0" & Abs(Decimal.Parse(J03B13)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J03B13)).ToString("000000000000"))
                    'A05 内繰出
                    JISYFDW(105, OUTCNT) = If(J03B14 >= 0, "0" & Abs(Decimal.Parse(J03B14)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J03B14)).ToString("000000000000"))
                    '被保険者1人平均医療費
                    JISYFDW(106, OUTCNT) = If(J03B15 >= 0, "0" & Abs(Decimal.Parse(J03B15 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J03B15 * 100000)).ToString("000000000000"))
                    ' 内一部負担金
                    JISYFDW(107, OUTCNT) = If(J03B16 >= 0, "0" & Abs(Decimal.Parse(J03B16)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J03B16)).ToString("000000000000"))
                    ' 内調整保険料
                    JISYFDW(108, OUTCNT) = If(J03B17 >= 0, "0" & Abs(Decimal.Parse(J03B17)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J03B17)).ToString("000000000000"))


                    '総括階層
                    '[総括4]
                    JISYFDW(51, OUTCNT) = If(LenB(J04A01) < 10, J04A01 & New String(" ", 10 - LenB(J04A01)), J04A01)
                    'A01 繰越額(経常)
                    JISYFDW(109, OUTCNT) = If(J04B02 >= 0, "0" & Abs(Decimal.Parse(J04B02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J04B02)).ToString("000000000000"))
                    'A02 収入（経常）
                    JISYFDW(110, OUTCNT) = If(J04B11 >= 0, "0" & Abs(Decimal.Parse(J04B11)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J04B11)).ToString("000000000000"))
                    'A03 支出（経常）
                    JISYFDW(111, OUTCNT) = If(J04B12 >= 0, "0" & Abs(Decimal.Parse(J04B12)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J04B12)).ToString("000000000000"))
                    'A04 内繰入
                    JISYFDW(112, OUTCNT) = If(J04B13 >= 0, "0" & Abs(Decimal.Parse(J04B13)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J04B13)).ToString("000000000000"))
                    'A05 内繰出
                    JISYFDW(113, OUTCNT) = If(J04B14 >= 0, "0" & Abs(Decimal.Parse(J04B14)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J04B14)).ToString("000000000000"))
                    '被保険者1人平均医療費
                    JISYFDW(114, OUTCNT) = If(J04B15 >= 0, "0" & Abs(Decimal.Parse(J04B15 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J04B15 * 100000)).ToString("000000000000"))
                    ' 内一部負担金
                    JISYFDW(115, OUTCNT) = If(J04B16 >= 0, "0" & Abs(Decimal.Parse(J04B16)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J04B16)).ToString("000000000000"))
                    ' 内調整保険料
                    JISYFDW(116, OUTCNT) = If(J04B17 >= 0, "0" & Abs(Decimal.Parse(J04B17)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J04B17)).ToString("000000000000"))


                    '総括階層
                    '[総括5]
                    JISYFDW(52, OUTCNT) = If(LenB(J05A01) < 10, J05A01 & New String(" ", 10 - LenB(J05A01)), J05A01)
                    'A01 繰越額(特別)
                    JISYFDW(117, OUTCNT) = If(J05B02 >= 0, "0" & Abs(Decimal.Parse(J05B02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J05B02)).ToString("000000000000"))
                    'A02 収入（特別）
                    JISYFDW(118, OUTCNT) = If(J05B11 >= 0, "0" & Abs(Decimal.Parse(J05B11)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J05B11)).ToString("000000000000"))
                    'A03 支出（特別）
                    JISYFDW(119, OUTCNT) = If(J05B12 >= 0, "0" & Abs(Decimal.Parse(J05B12)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J05B12)).ToString("000000000000"))
                    'A04 内繰入
                    JISYFDW(120, OUTCNT) = If(J05B13 >= 0, "0" & Abs(Decimal.Parse(J05B13)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J05B13)).ToString("000000000000"))
                    'A05 内繰出
                    JISYFDW(121, OUTCNT) = If(J05B14 >= 0, "0" & Abs(Decimal.Parse(J05B14)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J05B14)).ToString("000000000000"))
                    '被保険者1人平均医療費
                    JISYFDW(122, OUTCNT) = If(J05B15 >= 0, "0" & Abs(Decimal.Parse(J05B15 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J05B15 * 100000)).ToString("000000000000"))
                    ' 内一部負担金
                    JISYFDW(123, OUTCNT) = If(J05B16 >= 0, "0" & Abs(Decimal.Parse(J05B16)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J05B16)).ToString("000000000000"))
                    ' 内調整保険料
                    JISYFDW(124, OUTCNT) = If(J05B17 >= 0, "0" & Abs(Decimal.Parse(J05B17)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J05B17)).ToString("000000000000"))



                    '総括階層
                    '[総括6]
                    JISYFDW(53, OUTCNT) = If(LenB(J06A01) < 10, J06A01 & New String(" ", 10 - LenB(J06A01)), J06A01)
                    'A01 繰越額(経常)
                    JISYFDW(125, OUTCNT) = If(J06B02 >= 0, "0" & Abs(Decimal.Parse(J06B02)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J06B02)).ToString("000000000000"))
                    'A02 収入（経常）
                    JISYFDW(126, OUTCNT) = If(J06B11 >= 0, "0" & Abs(Decimal.Parse(J06B11)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J06B11)).ToString("000000000000"))
                    'A03 支出（経常）
                    JISYFDW(127, OUTCNT) = If(J06B12 >= 0, "0" & Abs(Decimal.Parse(J06B12)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J06B12)).ToString("000000000000"))
                    'A04 内繰入
                    JISYFDW(128, OUTCNT) = If(J06B13 >= 0, "0" & Abs(Decimal.Parse(J06B13)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J06B13)).ToString("000000000000"))
                    'A05 内繰出
                    JISYFDW(129, OUTCNT) = If(J06B14 >= 0, "0" & Abs(Decimal.Parse(J06B14)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J06B14)).ToString("000000000000"))
                    '被保険者1人平均医療費
                    JISYFDW(130, OUTCNT) = If(J06B15 >= 0, "0" & Abs(Decimal.Parse(J06B15 * 100000)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J06B15 * 100000)).ToString("000000000000"))
                    ' 内一部負担金
                    JISYFDW(131, OUTCNT) = If(J06B16 >= 0, "0" & Abs(Decimal.Parse(J06B16)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J06B16)).ToString("000000000000"))
                    ' 内調整保険料
                    JISYFDW(132, OUTCNT) = If(J06B17 >= 0, "0" & Abs(Decimal.Parse(J06B17)).ToString("000000000000"), "-" & Abs(Decimal.Parse(J06B17)).ToString("000000000000"))

                    '------------------------------------
                End While
            End If

        Catch ex As Exception
            ' Any failure, such as a conversion or parse error in one row, aborts the whole run.
            ' It is rethrown with the method name prefixed and the original kept as
            ' InnerException, and columns already appended to JISYFDW remain.
            Throw New Exception("DJOY07022F05 " & ex.Message, ex)
        Finally
            ' The inner reader is released before the outer one; either may be Nothing if the
            ' failure came before it was opened.
            If MyReader2 IsNot Nothing Then MyReader2.Dispose()
            If MyReader IsNot Nothing Then
                MyReader.Dispose()
            End If
        End Try

        ' Reached only when no exception occurred, including when the outer query returned no
        ' rows.
        DJOY07022F05 = True
    End Function
End Class
