' Builds one fixed-layout dental-claim record per insurer and fiscal year and appends it to the
' shared JISYFDW array, with OUTCNT tracking the last column used. An outer query reads the DIV 16
' total rows of JISY09F21 for a year range and prefecture, optionally narrowed to one insurer and
' filtered through the two master tables. For each total row, a second query joins the six DIV 17
' to 22 category rows of the same year, prefecture and insurer. Their values go into W_J0001 and
' then into numbered fields of the record: header fields 0 to 6, totals in 47 and 77 to 85,
' category counts in 48 to 53 and category amounts in 86 to 139. Records already in JISYFDW are
' kept, and each call adds to them.
Option Explicit On
Option Strict Off

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '市町別データ（出来高）
    Public Function DJOY08021F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Built once for the outer query. Only its where clause differs, depending on whether an
        ' insurer number was passed.
        Dim strSQL As String = ""   'SQL Stringデータ　１
        ' Rebuilt on every outer row, because the inner query embeds that row's year, prefecture
        ' and insurer.
        Dim strSQL2 As String = ""  'SQL Stringデータ　２
        ' The outer reader stays open for the whole loop while inner readers are opened and
        ' closed, so two readers are in use at the same time.
        Dim RS1Data As OdbcDataReader = Nothing    'データレコードセット　１
        ' Declared outside the loop so that the Finally block can dispose whichever inner reader
        ' is still open, including one left open by an exception.
        Dim RS2Data As OdbcDataReader = Nothing    'データレコードセット　２


        '件数は、実際に存在した記録数で対象機関とならない保険者も含まれる
        'また、データは存在しないが、集計項目としては存在するものも出力する。
        '歯科レセプト
        strSQL = ""
        ' Columns are later looked up by these alias names rather than by position, so renaming an
        ' alias means changing the matching RS1Data lookups below.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        ' J0001 goes into field 47 as space-padded text. J0011 to J0019 become signed 13-character
        ' numbers in fields 77 to 85, in the same order.
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        ' The outer query reads JISY09F21 alone, with the master tables used only as filters, so
        ' each matching DIV 16 row yields exactly one appended record.
        strSQL = strSQL & " from JISY09F21 As tb1 "
        ' An empty insurer number selects every insurer of the prefecture. Otherwise only that
        ' insurer is selected.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' An insurer qualifies only if it exists in 保険者マスタ for the same prefecture and its
            ' J_FPD in 報告マスタ is 1. If 報告マスタ has no row, the subquery gives NULL and the insurer is
            ' dropped.
            strSQL = strSQL & " where " &
                                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                                "  and " &
                                "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                                " and " &
                                "  tb1.DIV=16 and " &
                                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " &
                                " tb1.HCD and TCD=tb1.TCD) " &
                                " and " &
                                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                                " and  " &
                                " HCD=tb1.HCD)=1 and " &
        " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The prefecture and insurer numbers pass through Val, so a non-numeric value becomes
            ' 0. The year bounds are quoted with single quotes doubled.
            strSQL = strSQL & " where " &
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                        "  and " &
                        "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                        "  and " &
                        "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " &
                        " and " &
                        "  tb1.DIV=16 and " &
                        "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " &
                        " tb1.HCD and TCD=tb1.TCD) " &
                        " and " &
                            "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                        " and  " &
                        " HCD=tb1.HCD)=1 and " &
        " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The function never actually returns False. It either reaches the final assignment and
        ' returns True, or the Catch rethrows.
        DJOY08021F03 = False

        ' Any failure inside the loop leaves earlier records in place, including a partly filled
        ' last column. That column stays because OUTCNT is advanced before its fields are written.
        Try
            ' The outer reader is only moved forward with Read and is never rewound.
            RS1Data = dbj.ExecuteSql2(strSQL)
            ' If no insurer qualifies, nothing is appended and the function still returns True.
            If RS1Data.HasRows Then
                ' The outer query has no ORDER BY, so records are appended in whatever order the
                ' database returns the total rows.
                Do While RS1Data.Read

                    ' NENDO is converted to Date here so that it can be written back in one fixed
                    ' yyyy/MM/dd form in the second query.
                    Dim W年度 As Date
                    ' With Option Strict Off, the column value is converted to Date implicitly,
                    ' and a value that cannot be read as a date throws into the Catch. W年度 is used
                    ' only to build the inner query.
                    W年度 = RS1Data("tb1_NENDO")    '年度

                    ' Cleared for each row so that no text from the previous insurer carries over.
                    strSQL2 = ""
                    ' The ten columns of each alias have the prefix t1 to t6. The reads below
                    ' depend on these exact alias names.
                    strSQL2 = strSQL2 & "SELECT" &
                    " t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0016 As t2_J0016,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0016 As t3_J0016,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0016 As t4_J0016,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0016 As t5_J0016,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0016 As t6_J0016,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The six aliases join on NENDO, TCD and HCD. If any one of the six category
                    ' rows is missing, the join returns nothing and every slot of W_J0001 keeps its
                    ' start value.
                    strSQL2 = strSQL2 & " FROM JISY09F21 As t1,JISY09F21 As t2,JISY09F21 As t3,JISY09F21 As t4,JISY09F21 As t5,JISY09F21 As t6"
                    ' TCD and HCD are pasted unquoted, as the text of the outer row's values. In a
                    ' .NET custom format the "/" is the current culture's date separator, so the
                    ' year text sent to the database depends on that setting.
                    strSQL2 = strSQL2 & " WHERE" &
                    " t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " &
                    " t1.NENDO='" & W年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & RS1Data("tb1_TCD") & " AND t1.HCD=" & RS1Data("tb1_HCD")
                    ' The DIV values are evaluated by SQL as sums, so t1 through t6 read the rows
                    ' with DIV 17 through 22, one per category. The outer query reads DIV 16, the
                    ' row holding this insurer's totals.
                    strSQL2 = strSQL2 & " AND t1.DIV=" & "01+16" & " AND t2.DIV=" & "02+16" &
                        " AND t3.DIV=" & "03+16" & " AND t4.DIV=" & "04+16" & " AND t5.DIV=" & "05+16" & " AND t6.DIV=" & "06+16"

                    ' Disposes the previous row's reader before opening the next one, so at most
                    ' one inner reader is alive at a time.
                    If RS2Data IsNot Nothing Then RS2Data.Dispose()
                    ' The inner query returns at most one row per year, prefecture and insurer
                    ' when each category row occurs once.
                    RS2Data = dbj.ExecuteSql2(strSQL2)

                    ' The slot is 10 × (category − 1) plus the column's position in J0001, J0011 …
                    ' J0019. For example, t3.J0014 lands in 20 + 4 = 24. Slot 60 is never filled.
                    Dim W_J0001(60) As String
                    ' The list skips the count slots 0, 10, 20, 30, 40 and 50 and the J0017 slots
                    ' 7, 17, 27, 37, 47 and 57. Those slots start as Nothing rather than "0" and
                    ' stay Nothing if the joined row is missing or the column is NULL.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        ' Storing "0" as text lets the later comparisons with 0 and the
                        ' Decimal.Parse calls treat a missing amount as zero.
                        W_J0001(k) = "0"
                    Next
                    ' Only the first row is read. A NULL column leaves its slot at its start value
                    ' ("0" for the amounts) rather than an empty string.
                    If RS2Data.HasRows Then
                        ' Any rows after the first are ignored. Under Option Strict Off, each
                        ' non-NULL value is stored in its string form.
                        RS2Data.Read()
                        ' Category 1 fills slots 0 to 9, in the same column order as the select
                        ' list.
                        If IsDBNull(RS2Data("t1_J0001")) = False Then W_J0001(0) = RS2Data("t1_J0001")
                        If IsDBNull(RS2Data("t1_J0011")) = False Then W_J0001(1) = RS2Data("t1_J0011")
                        If IsDBNull(RS2Data("t1_J0012")) = False Then W_J0001(2) = RS2Data("t1_J0012")
                        If IsDBNull(RS2Data("t1_J0013")) = False Then W_J0001(3) = RS2Data("t1_J0013")
                        If IsDBNull(RS2Data("t1_J0014")) = False Then W_J0001(4) = RS2Data("t1_J0014")
                        If IsDBNull(RS2Data("t1_J0015")) = False Then W_J0001(5) = RS2Data("t1_J0015")
                        If IsDBNull(RS2Data("t1_J0016")) = False Then W_J0001(6) = RS2Data("t1_J0016")
                        If IsDBNull(RS2Data("t1_J0017")) = False Then W_J0001(7) = RS2Data("t1_J0017")
                        If IsDBNull(RS2Data("t1_J0018")) = False Then W_J0001(8) = RS2Data("t1_J0018")
                        If IsDBNull(RS2Data("t1_J0019")) = False Then W_J0001(9) = RS2Data("t1_J0019")

                        ' Category 2, from t2 (DIV 17 + 1), fills slots 10 to 19.
                        If IsDBNull(RS2Data("t2_J0001")) = False Then W_J0001(10) = RS2Data("t2_J0001")
                        If IsDBNull(RS2Data("t2_J0011")) = False Then W_J0001(11) = RS2Data("t2_J0011")
                        If IsDBNull(RS2Data("t2_J0012")) = False Then W_J0001(12) = RS2Data("t2_J0012")
                        If IsDBNull(RS2Data("t2_J0013")) = False Then W_J0001(13) = RS2Data("t2_J0013")
                        If IsDBNull(RS2Data("t2_J0014")) = False Then W_J0001(14) = RS2Data("t2_J0014")
                        If IsDBNull(RS2Data("t2_J0015")) = False Then W_J0001(15) = RS2Data("t2_J0015")
                        If IsDBNull(RS2Data("t2_J0016")) = False Then W_J0001(16) = RS2Data("t2_J0016")
                        If IsDBNull(RS2Data("t2_J0017")) = False Then W_J0001(17) = RS2Data("t2_J0017")
                        If IsDBNull(RS2Data("t2_J0018")) = False Then W_J0001(18) = RS2Data("t2_J0018")
                        If IsDBNull(RS2Data("t2_J0019")) = False Then W_J0001(19) = RS2Data("t2_J0019")

                        ' Category 3 fills slots 20 to 29.
                        If IsDBNull(RS2Data("t3_J0001")) = False Then W_J0001(20) = RS2Data("t3_J0001")
                        If IsDBNull(RS2Data("t3_J0011")) = False Then W_J0001(21) = RS2Data("t3_J0011")
                        If IsDBNull(RS2Data("t3_J0012")) = False Then W_J0001(22) = RS2Data("t3_J0012")
                        If IsDBNull(RS2Data("t3_J0013")) = False Then W_J0001(23) = RS2Data("t3_J0013")
                        If IsDBNull(RS2Data("t3_J0014")) = False Then W_J0001(24) = RS2Data("t3_J0014")
                        If IsDBNull(RS2Data("t3_J0015")) = False Then W_J0001(25) = RS2Data("t3_J0015")
                        If IsDBNull(RS2Data("t3_J0016")) = False Then W_J0001(26) = RS2Data("t3_J0016")
                        If IsDBNull(RS2Data("t3_J0017")) = False Then W_J0001(27) = RS2Data("t3_J0017")
                        If IsDBNull(RS2Data("t3_J0018")) = False Then W_J0001(28) = RS2Data("t3_J0018")
                        If IsDBNull(RS2Data("t3_J0019")) = False Then W_J0001(29) = RS2Data("t3_J0019")

                        ' Category 4 fills slots 30 to 39.
                        If IsDBNull(RS2Data("t4_J0001")) = False Then W_J0001(30) = RS2Data("t4_J0001")
                        If IsDBNull(RS2Data("t4_J0011")) = False Then W_J0001(31) = RS2Data("t4_J0011")
                        If IsDBNull(RS2Data("t4_J0012")) = False Then W_J0001(32) = RS2Data("t4_J0012")
                        If IsDBNull(RS2Data("t4_J0013")) = False Then W_J0001(33) = RS2Data("t4_J0013")
                        If IsDBNull(RS2Data("t4_J0014")) = False Then W_J0001(34) = RS2Data("t4_J0014")
                        If IsDBNull(RS2Data("t4_J0015")) = False Then W_J0001(35) = RS2Data("t4_J0015")
                        If IsDBNull(RS2Data("t4_J0016")) = False Then W_J0001(36) = RS2Data("t4_J0016")
                        If IsDBNull(RS2Data("t4_J0017")) = False Then W_J0001(37) = RS2Data("t4_J0017")
                        If IsDBNull(RS2Data("t4_J0018")) = False Then W_J0001(38) = RS2Data("t4_J0018")
                        If IsDBNull(RS2Data("t4_J0019")) = False Then W_J0001(39) = RS2Data("t4_J0019")

                        ' Category 5 fills slots 40 to 49.
                        If IsDBNull(RS2Data("t5_J0001")) = False Then W_J0001(40) = RS2Data("t5_J0001")
                        If IsDBNull(RS2Data("t5_J0011")) = False Then W_J0001(41) = RS2Data("t5_J0011")
                        If IsDBNull(RS2Data("t5_J0012")) = False Then W_J0001(42) = RS2Data("t5_J0012")
                        If IsDBNull(RS2Data("t5_J0013")) = False Then W_J0001(43) = RS2Data("t5_J0013")
                        If IsDBNull(RS2Data("t5_J0014")) = False Then W_J0001(44) = RS2Data("t5_J0014")
                        If IsDBNull(RS2Data("t5_J0015")) = False Then W_J0001(45) = RS2Data("t5_J0015")
                        If IsDBNull(RS2Data("t5_J0016")) = False Then W_J0001(46) = RS2Data("t5_J0016")
                        If IsDBNull(RS2Data("t5_J0017")) = False Then W_J0001(47) = RS2Data("t5_J0017")
                        If IsDBNull(RS2Data("t5_J0018")) = False Then W_J0001(48) = RS2Data("t5_J0018")
                        If IsDBNull(RS2Data("t5_J0019")) = False Then W_J0001(49) = RS2Data("t5_J0019")

                        ' Category 6 fills slots 50 to 59, the last slots read.
                        If IsDBNull(RS2Data("t6_J0001")) = False Then W_J0001(50) = RS2Data("t6_J0001")
                        If IsDBNull(RS2Data("t6_J0011")) = False Then W_J0001(51) = RS2Data("t6_J0011")
                        If IsDBNull(RS2Data("t6_J0012")) = False Then W_J0001(52) = RS2Data("t6_J0012")
                        If IsDBNull(RS2Data("t6_J0013")) = False Then W_J0001(53) = RS2Data("t6_J0013")
                        If IsDBNull(RS2Data("t6_J0014")) = False Then W_J0001(54) = RS2Data("t6_J0014")
                        If IsDBNull(RS2Data("t6_J0015")) = False Then W_J0001(55) = RS2Data("t6_J0015")
                        If IsDBNull(RS2Data("t6_J0016")) = False Then W_J0001(56) = RS2Data("t6_J0016")
                        If IsDBNull(RS2Data("t6_J0017")) = False Then W_J0001(57) = RS2Data("t6_J0017")
                        If IsDBNull(RS2Data("t6_J0018")) = False Then W_J0001(58) = RS2Data("t6_J0018")
                        If IsDBNull(RS2Data("t6_J0019")) = False Then W_J0001(59) = RS2Data("t6_J0019")

                    End If

                    ' The naming is H01 plus a field digit pair plus a category digit. H01101 to
                    ' H01106 are the J0001 values of categories 1 to 6, and H01121 to H01126 are
                    ' their J0011 values.
                    Dim H01101 As String = W_J0001(0)
                    ' These copies only rename slots and leave the values unchanged. The
                    ' second-to-last digit pair of each name picks the column and the last digit
                    ' picks the category: for example, H01102 is the J0001 of category 2, slot 10.
                    Dim H01102 As String = W_J0001(10)
                    Dim H01103 As String = W_J0001(20)
                    Dim H01104 As String = W_J0001(30)
                    Dim H01105 As String = W_J0001(40)
                    Dim H01106 As String = W_J0001(50)

                    ' The J0011 values, one per category: slots 1, 11, 21, 31, 41 and 51.
                    Dim H01121 As String = W_J0001(1)
                    Dim H01122 As String = W_J0001(11)
                    Dim H01123 As String = W_J0001(21)
                    Dim H01124 As String = W_J0001(31)
                    Dim H01125 As String = W_J0001(41)
                    Dim H01126 As String = W_J0001(51)

                    Dim H01131 As String = W_J0001(2)
                    Dim H01132 As String = W_J0001(12)
                    Dim H01133 As String = W_J0001(22)
                    Dim H01134 As String = W_J0001(32)
                    Dim H01135 As String = W_J0001(42)
                    Dim H01136 As String = W_J0001(52)

                    Dim H01141 As String = W_J0001(3)
                    Dim H01142 As String = W_J0001(13)
                    Dim H01143 As String = W_J0001(23)
                    Dim H01144 As String = W_J0001(33)
                    Dim H01145 As String = W_J0001(43)
                    Dim H01146 As String = W_J0001(53)

                    Dim H01151 As String = W_J0001(4)
                    Dim H01152 As String = W_J0001(14)
                    Dim H01153 As String = W_J0001(24)
                    Dim H01154 As String = W_J0001(34)
                    Dim H01155 As String = W_J0001(44)
                    Dim H01156 As String = W_J0001(54)

                    Dim H01161 As String = W_J0001(5)
                    Dim H01162 As String = W_J0001(15)
                    Dim H01163 As String = W_J0001(25)
                    Dim H01164 As String = W_J0001(35)
                    Dim H01165 As String = W_J0001(45)
                    Dim H01166 As String = W_J0001(55)

                    Dim H01171 As String = W_J0001(6)
                    Dim H01172 As String = W_J0001(16)
                    Dim H01173 As String = W_J0001(26)
                    Dim H01174 As String = W_J0001(36)
                    Dim H01175 As String = W_J0001(46)
                    Dim H01176 As String = W_J0001(56)

                    ' The J0017 values (slots 7, 17 … 57) are the ones multiplied by 100000 when
                    ' written.
                    Dim H01181 As String = W_J0001(7)
                    Dim H01182 As String = W_J0001(17)
                    Dim H01183 As String = W_J0001(27)
                    Dim H01184 As String = W_J0001(37)
                    Dim H01185 As String = W_J0001(47)
                    Dim H01186 As String = W_J0001(57)

                    Dim H01191 As String = W_J0001(8)
                    Dim H01192 As String = W_J0001(18)
                    Dim H01193 As String = W_J0001(28)
                    Dim H01194 As String = W_J0001(38)
                    Dim H01195 As String = W_J0001(48)
                    Dim H01196 As String = W_J0001(58)

                    ' The J0019 values (slots 9, 19 … 59) are the last field of each category
                    ' block.
                    Dim H01201 As String = W_J0001(9)
                    Dim H01202 As String = W_J0001(19)
                    Dim H01203 As String = W_J0001(29)
                    Dim H01204 As String = W_J0001(39)
                    Dim H01205 As String = W_J0001(49)
                    Dim H01206 As String = W_J0001(59)

                    ' The counter is advanced before the resize, so this record's column is the
                    ' new upper bound. Records already added by earlier rows or other methods are
                    ' kept.
                    OUTCNT += 1
                    ' With ReDim Preserve only the last bound may change. Every writer of JISYFDW
                    ' must therefore keep the first bound at 200, and a record is indexed by its
                    ' column.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the two-digit year is kept. For example, a fiscal year dated 2018/04/01
                    ' gives "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(RS1Data("tb1_NENDO")).ToString("yy")  '年度（ow)
                    ' The prefecture is zero-padded to two digits and the insurer to three. For
                    ' example, 7 becomes "07" and "007".
                    JISYFDW(1, OUTCNT) = Val(RS1Data("tb1_TCD")).ToString("00")           '都道府県番号（ow)
                    ' A number of four or more digits is written in full, so this field then holds
                    ' more than three characters.
                    JISYFDW(2, OUTCNT) = Val(RS1Data("tb1_HCD")).ToString("000")          '保険者番号(ow)
                    ' "03" marks these records as dental claims.
                    JISYFDW(3, OUTCNT) = "03"                                      '区分（歯科レセ)
                    ' The processing date is the day the report runs, written as yyMMdd, not a
                    ' date taken from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")             '処理年度（ow+m+d) 
                    ' Val turns a non-numeric or empty lookup result into 0, which is written as
                    ' "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & RS1Data("tb1_HCD") & " and TCD=" & RS1Data("tb1_TCD"))).ToString("0") 'データ区分（ow*********) 
                    ' The filler is 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                       'フィラー

                    '「額」公費、及び一部負担金等に係わる取り扱い（資料編7参照）には十分注意する。
                    JISYFDW(47, OUTCNT) = If(LenB(RS1Data("tb1_J0001")) < 10, RS1Data("tb1_J0001") & New String(" ", 10 - LenB(RS1Data("tb1_J0001"))), RS1Data("tb1_J0001"))
                    ' A non-negative amount gets a leading "0" and a negative one a leading "-".
                    ' Either way the absolute value follows in 12 digits, giving 13 characters.
                    ' For example, −1234 becomes "-000000001234". A value of 13 or more digits
                    ' makes the field longer.
                    JISYFDW(77, OUTCNT) = If(RS1Data("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0011"))).ToString("000000000000"))
                    ' J0012 to J0016 go into 78 to 82 with the same sign-and-12-digit layout. With
                    ' Option Strict Off, the column value is converted to text for Decimal.Parse,
                    ' and any fractional part is rounded away by the integer format.
                    JISYFDW(78, OUTCNT) = If(RS1Data("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(RS1Data("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(RS1Data("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(RS1Data("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(RS1Data("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0016"))).ToString("000000000000"))
                    ' This eighth amount field is scaled by 100000 before formatting. For example,
                    ' 1.23456 becomes 123456, which is written as "0000000123456". Digits past the
                    ' fifth decimal place are rounded away by the integer format.
                    JISYFDW(83, OUTCNT) = If(RS1Data("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' After the scaled field 83, J0018 and J0019 return to the plain layout in 84
                    ' and 85.
                    JISYFDW(84, OUTCNT) = If(RS1Data("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(RS1Data("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(RS1Data("tb1_J0019"))).ToString("000000000000"))

                    ' Category counts go in 48 to 53 and category amounts in consecutive blocks of
                    ' nine. Category k starts at 86 + 9 × (k − 1), so category 2 starts at 95 and
                    ' category 6 at 131.
                    JISYFDW(48, OUTCNT) = If(LenB(H01101) < 10, H01101 & New String(" ", 10 - LenB(H01101)), H01101)
                    ' A missing category row or NULL column leaves the amount at "0", written as
                    ' zero.
                    JISYFDW(86, OUTCNT) = If(H01121 >= 0, "0" & Math.Abs(Decimal.Parse(H01121)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01121)).ToString("000000000000"))
                    ' Within a block, J0011 to J0019 follow in order, so J0012 of category 1 is at
                    ' 87. A "0" slot from a missing row formats as "0000000000000".
                    JISYFDW(87, OUTCNT) = If(H01131 >= 0, "0" & Math.Abs(Decimal.Parse(H01131)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01131)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(H01141 >= 0, "0" & Math.Abs(Decimal.Parse(H01141)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01141)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(H01151 >= 0, "0" & Math.Abs(Decimal.Parse(H01151)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01151)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(H01161 >= 0, "0" & Math.Abs(Decimal.Parse(H01161)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01161)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(H01171 >= 0, "0" & Math.Abs(Decimal.Parse(H01171)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01171)).ToString("000000000000"))
                    ' The seventh field of each block comes from J0017 and is scaled by 100000, as
                    ' field 83 is, so the scaled fields are 92, 101, 110, 119, 128 and 137.
                    JISYFDW(92, OUTCNT) = If(H01181 >= 0, "0" & Math.Abs(Decimal.Parse(H01181 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01181 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(H01191 >= 0, "0" & Math.Abs(Decimal.Parse(H01191)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01191)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(H01201 >= 0, "0" & Math.Abs(Decimal.Parse(H01201)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01201)).ToString("000000000000"))
                    ' Category 2: its count goes into 49 and its nine amounts into the block
                    ' starting at 95. The count gets 10 minus LenB spaces appended when LenB
                    ' reports less than 10, and a longer value is kept unchanged.
                    JISYFDW(49, OUTCNT) = If(LenB(H01102) < 10, H01102 & New String(" ", 10 - LenB(H01102)), H01102)
                    JISYFDW(95, OUTCNT) = If(H01122 >= 0, "0" & Math.Abs(Decimal.Parse(H01122)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01122)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(H01132 >= 0, "0" & Math.Abs(Decimal.Parse(H01132)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01132)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(H01142 >= 0, "0" & Math.Abs(Decimal.Parse(H01142)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01142)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(H01152 >= 0, "0" & Math.Abs(Decimal.Parse(H01152)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01152)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(H01162 >= 0, "0" & Math.Abs(Decimal.Parse(H01162)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01162)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(H01172 >= 0, "0" & Math.Abs(Decimal.Parse(H01172)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01172)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(H01182 >= 0, "0" & Math.Abs(Decimal.Parse(H01182 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01182 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(H01192 >= 0, "0" & Math.Abs(Decimal.Parse(H01192)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01192)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(H01202 >= 0, "0" & Math.Abs(Decimal.Parse(H01202)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01202)).ToString("000000000000"))
                    ' Category 3: its count goes into 50 and its amounts into 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(H01103) < 10, H01103 & New String(" ", 10 - LenB(H01103)), H01103)
                    JISYFDW(104, OUTCNT) = If(H01123 >= 0, "0" & Math.Abs(Decimal.Parse(H01123)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01123)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(H01133 >= 0, "0" & Math.Abs(Decimal.Parse(H01133)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01133)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(H01143 >= 0, "0" & Math.Abs(Decimal.Parse(H01143)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01143)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(H01153 >= 0, "0" & Math.Abs(Decimal.Parse(H01153)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01153)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(H01163 >= 0, "0" & Math.Abs(Decimal.Parse(H01163)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01163)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(H01173 >= 0, "0" & Math.Abs(Decimal.Parse(H01173)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01173)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(H01183 >= 0, "0" & Math.Abs(Decimal.Parse(H01183 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01183 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(H01193 >= 0, "0" & Math.Abs(Decimal.Parse(H01193)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01193)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(H01203 >= 0, "0" & Math.Abs(Decimal.Parse(H01203)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01203)).ToString("000000000000"))
                    ' Category 4: its count goes into 51 and its amounts into 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(H01104) < 10, H01104 & New String(" ", 10 - LenB(H01104)), H01104)
                    JISYFDW(113, OUTCNT) = If(H01124 >= 0, "0" & Math.Abs(Decimal.Parse(H01124)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01124)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(H01134 >= 0, "0" & Math.Abs(Decimal.Parse(H01134)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01134)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(H01144 >= 0, "0" & Math.Abs(Decimal.Parse(H01144)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01144)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(H01154 >= 0, "0" & Math.Abs(Decimal.Parse(H01154)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01154)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(H01164 >= 0, "0" & Math.Abs(Decimal.Parse(H01164)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01164)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(H01174 >= 0, "0" & Math.Abs(Decimal.Parse(H01174)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01174)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(H01184 >= 0, "0" & Math.Abs(Decimal.Parse(H01184 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01184 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(H01194 >= 0, "0" & Math.Abs(Decimal.Parse(H01194)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01194)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(H01204 >= 0, "0" & Math.Abs(Decimal.Parse(H01204)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01204)).ToString("000000000000"))
                    ' Category 5: its count goes into 52 and its amounts into 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(H01105) < 10, H01105 & New String(" ", 10 - LenB(H01105)), H01105)
                    JISYFDW(122, OUTCNT) = If(H01125 >= 0, "0" & Math.Abs(Decimal.Parse(H01125)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01125)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(H01135 >= 0, "0" & Math.Abs(Decimal.Parse(H01135)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01135)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(H01145 >= 0, "0" & Math.Abs(Decimal.Parse(H01145)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01145)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(H01155 >= 0, "0" & Math.Abs(Decimal.Parse(H01155)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01155)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(H01165 >= 0, "0" & Math.Abs(Decimal.Parse(H01165)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01165)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(H01175 >= 0, "0" & Math.Abs(Decimal.Parse(H01175)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01175)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(H01185 >= 0, "0" & Math.Abs(Decimal.Parse(H01185 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01185 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(H01195 >= 0, "0" & Math.Abs(Decimal.Parse(H01195)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01195)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(H01205 >= 0, "0" & Math.Abs(Decimal.Parse(H01205)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01205)).ToString("000000000000"))
                    ' Category 6: its count goes into 53 and its amounts into 131 to 139, the
                    ' highest field index this method writes. Fields from 140 to 200, and those
                    ' between 7 and 46 and between 54 and 76, are left untouched by this method.
                    JISYFDW(53, OUTCNT) = If(LenB(H01106) < 10, H01106 & New String(" ", 10 - LenB(H01106)), H01106)
                    JISYFDW(131, OUTCNT) = If(H01126 >= 0, "0" & Math.Abs(Decimal.Parse(H01126)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01126)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(H01136 >= 0, "0" & Math.Abs(Decimal.Parse(H01136)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01136)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(H01146 >= 0, "0" & Math.Abs(Decimal.Parse(H01146)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01146)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(H01156 >= 0, "0" & Math.Abs(Decimal.Parse(H01156)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01156)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(H01166 >= 0, "0" & Math.Abs(Decimal.Parse(H01166)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01166)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(H01176 >= 0, "0" & Math.Abs(Decimal.Parse(H01176)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01176)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(H01186 >= 0, "0" & Math.Abs(Decimal.Parse(H01186 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01186 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(H01196 >= 0, "0" & Math.Abs(Decimal.Parse(H01196)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01196)).ToString("000000000000"))
                    ' The loop then moves to the next total row. Each iteration leaves exactly one
                    ' new column, at index OUTCNT.
                    JISYFDW(139, OUTCNT) = If(H01206 >= 0, "0" & Math.Abs(Decimal.Parse(H01206)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(H01206)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' The message is prefixed with this method's name, and the original exception is kept
            ' as the inner exception.
            Throw New Exception("DJOY08021F03 " & ex.Message, ex)
        Finally
            ' The inner reader is disposed before the outer one. This covers the reader from the
            ' last iteration, which the loop itself never disposes.
            If RS2Data IsNot Nothing Then RS2Data.Dispose()
            ' The outer reader is disposed whether the loop finishes or throws.
            If Not RS1Data Is Nothing Then
                RS1Data.Dispose()
            End If
        End Try

        ' Reached only when no exception escaped, because the Catch rethrows. At this point OUTCNT
        ' is the index of the last record written, and callers reading JISYFDW can use it as the
        ' upper bound.
        DJOY08021F03 = True

    End Function

End Class
