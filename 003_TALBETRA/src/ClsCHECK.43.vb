' Cross-checks one prefecture's 様式第７－２（その２） figures for a fiscal year against values from five
' other tables, and writes one result column per insurer into the shared two-dimensional array
' HJERRW. J07022CHK builds a single SELECT that LEFT JOINs the five tables to JISY0812A on year,
' prefecture and insurer, and runs it through dbj.ExecuteSql2. For each returned row it grows
' HJERRW by one column, using the shared counter OUTCNT. Each column holds check codes, file
' values, comparison values and a mark: ○ for pass, × for an error-level mismatch, △ for a
' warning. Option Strict Off matters because the method does arithmetic and comparisons directly
' on Object values from the reader and on strings, relying on late-bound conversion.
Option Strict Off
Imports System.Data.Odbc
Partial Public Class ClsCheck
    ''' <summary>
    ''' g選択 sets the insurer scope. With 0, only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is checked. With 1,
    ''' every insurer of the prefecture whose SEL flag in 保険者マスタ is 1 is checked. Any other value
    ''' matches no rows, so nothing is appended. The method returns True whenever it returns at all,
    ''' because every failure is rethrown as an exception; the outcome is read from HJERRW and
    ''' OUTCNT.
    ''' </summary>
    Public Function J07022CHK(ByVal g選択 As Integer) As Boolean
        Dim rtn As Boolean
        ' Stays Nothing until the query runs, so the Finally block can tell whether there is a
        ' reader to dispose.
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String = ""
        ' H holds the comparison value for check EJ72243, taken from tb2_J4509 through Ybf(30).
        Dim H As Decimal
        ' W1 to W9 hold ratios of implementation count to examinee count, rounded to two decimals.
        ' W10 to W47 hold comparison values parsed from the joined tables through Ybf.
        Dim W1 As Decimal
        Dim W2 As Decimal
        Dim W3 As Decimal
        Dim W4 As Decimal
        Dim W5 As Decimal
        Dim W6 As Decimal
        Dim W7 As Decimal
        Dim W8 As Decimal
        Dim W9 As Decimal
        Dim W10 As Decimal
        Dim W11 As Decimal
        Dim W12 As Decimal
        Dim W13 As Decimal
        Dim W14 As Decimal
        Dim W15 As Decimal
        Dim W16 As Decimal
        Dim W17 As Decimal
        Dim W18 As Decimal
        Dim W19 As Decimal
        Dim W20 As Decimal
        Dim W21 As Decimal
        Dim W22 As Decimal
        Dim W23 As Decimal
        Dim W24 As Decimal
        Dim W25 As Decimal
        Dim W26 As Decimal
        Dim W27 As Decimal
        Dim W28 As Decimal
        Dim W29 As Decimal
        Dim W30 As Decimal
        Dim W31 As Decimal
        Dim W32 As Decimal
        Dim W33 As Decimal
        Dim W34 As Decimal
        Dim W35 As Decimal
        Dim W36 As Decimal
        Dim W37 As Decimal
        Dim W38 As Decimal
        Dim W39 As Decimal
        Dim W40 As Decimal
        Dim W41 As Decimal
        Dim W42 As Decimal
        Dim W43 As Decimal
        Dim W44 As Decimal
        Dim W45 As Decimal
        Dim W46 As Decimal
        Dim W47 As Decimal

        ' Each selected column gets a table-prefixed alias, because the same column name exists in
        ' several tables (J0151 is in both tb1 and tb2); the loop reads every value by alias.
        SQL = "SELECT "
        SQL = SQL & " tb1.NENDO As tb1_NENDO" '年度】
        SQL = SQL & ", tb1.TUKI As tb1_TUKI" '月】
        SQL = SQL & ", tb1.TCD As tb1_TCD" '都道府県番号】
        SQL = SQL & ", tb1.HCD As tb1_HCD" '保健者番号】
        SQL = SQL & ", tb1.J0001 As tb1_J0001" '被保険者数】
        SQL = SQL & ", tb1.J0011 As tb1_J0011" '受診者数1】
        SQL = SQL & ", tb1.J0012 As tb1_J0012" '特定健診等実施回数1】
        SQL = SQL & ", tb1.J0013 As tb1_J0013" '利用者数】
        SQL = SQL & ", tb1.J0017 As tb1_J0017" '対象者数1】
        SQL = SQL & ", tb1.J0021 As tb1_J0021" '受診者数2】
        SQL = SQL & ", tb1.J0022 As tb1_J0022" '特定健診等実施回数2】
        SQL = SQL & ", tb1.J0023 As tb1_J0023" '受診者数(うち40歳代)】
        SQL = SQL & ", tb1.J0025 As tb1_J0025" '受診者数(うち50歳代)】
        SQL = SQL & ", tb1.J0026 As tb1_J0026" '特定健診等実施回数(うち50歳代)】
        SQL = SQL & ", tb1.J0027 As tb1_J0027" '対象者数2】
        SQL = SQL & ", tb1.J0028 As tb1_J0028" '対象者数(うち50歳代)】
        SQL = SQL & ", tb1.J0029 As tb1_J0029" '基本的な検診受診者数】
        SQL = SQL & ", tb1.J0031 As tb1_J0031" '受診者数3】
        SQL = SQL & ", tb1.J0032 As tb1_J0032" '特定健診等実施回数3】
        SQL = SQL & ", tb1.J0033 As tb1_J0033" '利用者数2】
        SQL = SQL & ", tb1.J0037 As tb1_J0037" '対象者数3】
        SQL = SQL & ", tb1.J0041 As tb1_J0041" '受診者数5】
        SQL = SQL & ", tb1.J0042 As tb1_J0042" '特定健診等実施回数5】
        SQL = SQL & ", tb1.J0043 As tb1_J0043" '利用者数4】
        SQL = SQL & ", tb1.J0045 As tb1_J0045" '受診者数(うち40歳代)2】
        SQL = SQL & ", tb1.J0046 As tb1_J0046" '受診者数(うち50歳代)2】
        SQL = SQL & ", tb1.J0047 As tb1_J0047" '対象者数5】
        SQL = SQL & ", tb1.J0048 As tb1_J0048" '対象者数(うち50歳代)2】
        SQL = SQL & ", tb1.J0049 As tb1_J0049" '歯科健診受診者数】
        SQL = SQL & ", tb1.J0051 As tb1_J0051" '受診者数6】
        SQL = SQL & ", tb1.J0052 As tb1_J0052" '特定健診等実施回数6】
        SQL = SQL & ", tb1.J0053 As tb1_J0053" '利用者数5】
        SQL = SQL & ", tb1.J0057 As tb1_J0057" '対象者数6】
        SQL = SQL & ", tb1.J0061 As tb1_J0061" '特定健診等該当者数】
        SQL = SQL & ", tb1.J0062 As tb1_J0062" '特定保健指導の対象者数】
        SQL = SQL & ", tb1.J0071 As tb1_J0071" '動機付け支援終了者数】
        SQL = SQL & ", tb1.J0072 As tb1_J0072" '動機付け支援終了者数(うち40歳代)】
        SQL = SQL & ", tb1.J0081 As tb1_J0081" '積極的な支援終了者数】
        SQL = SQL & ", tb1.J0082 As tb1_J0082" '積極的な支援終了者数(うち40歳代)】
        SQL = SQL & ", tb1.J0083 As tb1_J0083" '質問票による判定者数】
        SQL = SQL & ", tb1.J0085 As tb1_J0085" '医師による判定者数】
        SQL = SQL & ", tb1.J0086 As tb1_J0086" '特定保健指導対象者数】
        SQL = SQL & ", tb1.J0088 As tb1_J0088" '特定保健指導の判定者数】
        SQL = SQL & ", tb1.J0089 As tb1_J0089" '特定保健指導対象者数(うち40代)】
        SQL = SQL & ", tb1.J0091 As tb1_J0091" '医師による判定者数(うち40代)】
        SQL = SQL & ", tb1.J0092 As tb1_J0092" '動機付け支援要対象者数】
        SQL = SQL & ", tb1.J0101 As tb1_J0101" '積極的支援対象者数】
        SQL = SQL & ", tb1.J0102 As tb1_J0102" '動機付け支援対象者数】
        SQL = SQL & ", tb1.J0103 As tb1_J0103" '動機付け支援該当者数】
        SQL = SQL & ", tb1.J0105 As tb1_J0105" '動機付け支援終了者数】
        SQL = SQL & ", tb1.J0106 As tb1_J0106" '動機付け支援終了者数(うち40代)】
        SQL = SQL & ", tb1.J0108 As tb1_J0108" '積極的支援対象者数】
        SQL = SQL & ", tb1.J0109 As tb1_J0109" '積極的支援該当者数】
        SQL = SQL & ", tb1.J0111 As tb1_J0111" '積極的支援終了者数】
        SQL = SQL & ", tb1.J0112 As tb1_J0112" '積極的支援終了者数(うち40代)】
        SQL = SQL & ", tb1.J0121 As tb1_J0121" '疾病未治療者数】
        SQL = SQL & ", tb1.J0122 As tb1_J0122" '疾病治療中数】
        SQL = SQL & ", tb1.J0131 As tb1_J0131" '受診者数7】
        SQL = SQL & ", tb1.J0132 As tb1_J0132" '特定健診等実施回数7】
        SQL = SQL & ", tb1.J0133 As tb1_J0133" '利用者数6】
        SQL = SQL & ", tb1.J0137 As tb1_J0137" '対象者数7】
        SQL = SQL & ", tb1.J0141 As tb1_J0141" '受診者数8】
        SQL = SQL & ", tb1.J0142 As tb1_J0142" '特定健診等実施回数8】
        SQL = SQL & ", tb1.J0143 As tb1_J0143" '利用者数7】
        SQL = SQL & ", tb1.J0147 As tb1_J0147" '対象者数8】
        SQL = SQL & ", tb1.J0151 As tb1_J0151" '受診者数9】
        SQL = SQL & ", tb1.J0152 As tb1_J0152" '特定健診等実施回数9】
        SQL = SQL & ", tb1.J0161 As tb1_J0161" '受診者数10】
        SQL = SQL & ", tb1.J0162 As tb1_J0162" '特定健診等実施回数10】
        SQL = SQL & ", tb1.J0163 As tb1_J0163" '利用者数8】
        SQL = SQL & ", tb1.J0167 As tb1_J0167" '対象者数10】
        SQL = SQL & ", tb1.J0171 As tb1_J0171" '受診者数11】
        SQL = SQL & ", tb1.J0172 As tb1_J0172" '特定健診等実施回数11】
        SQL = SQL & ", tb1.J0173 As tb1_J0173" '利用者数9】
        SQL = SQL & ", tb1.J0177 As tb1_J0177" '対象者数11】
        SQL = SQL & ", tb1.J0181 As tb1_J0181" '特定保健指導対象者数2】
        SQL = SQL & ", tb1.J0182 As tb1_J0182" '特定保健指導終了者数】
        SQL = SQL & ", tb1.J0191 As tb1_J0191" '特定保健指導対象者数3】
        SQL = SQL & ", tb1.J0192 As tb1_J0192" '特定保健指導終了者数2】
        ' Columns from tb2 onward come from LEFT JOINed tables. Any of them is NULL when that
        ' table has no row for the same year, prefecture and insurer, and the loop then keeps the
        ' default "0" for it.
        SQL = SQL & ", tb2.J0151 As tb2_J0151" '特定健診】
        SQL = SQL & ", tb2.J1501 As tb2_J1501" '特定健診(集合契約：スタンダード健診)】
        SQL = SQL & ", tb2.J1502 As tb2_J1502" '特定健診(集合契約：その他プラスオプション)】
        SQL = SQL & ", tb2.J1503 As tb2_J1503" '特定健診(個別契約：健診等給付、生活習慣病予防健診)】
        SQL = SQL & ", tb2.J1504 As tb2_J1504" '特定健診(個別契約：人間ドック)】
        SQL = SQL & ", tb2.J1505 As tb2_J1505" '特定健診(個別契約：インセンティブ事業)】
        SQL = SQL & ", tb2.J1506 As tb2_J1506" '特定健診(その他)】
        SQL = SQL & ", tb2.J1508 As tb2_J1508" '特定健診(79歳以下)】
        SQL = SQL & ", tb2.J1509 As tb2_J1509" '特定健診(75歳以上)】
        SQL = SQL & ", tb2.J2501 As tb2_J2501" '特定保健指導】
        SQL = SQL & ", tb2.J2502 As tb2_J2502" '特定保健指導(集合契約（委託料単価ルール）)】
        SQL = SQL & ", tb2.J2503 As tb2_J2503" '特定保健指導(集合契約（下記以外のその他ルール）)】
        SQL = SQL & ", tb2.J2504 As tb2_J2504" '特定保健指導(個別契約（委託料単価ルール）)】
        SQL = SQL & ", tb2.J2505 As tb2_J2505" '特定保健指導(個別契約（下記以外のその他ルール）)】
        SQL = SQL & ", tb2.J2506 As tb2_J2506" '特定保健指導(その他)】
        SQL = SQL & ", tb2.J2508 As tb2_J2508" '特定保健指導(積極的支援)】
        SQL = SQL & ", tb2.J2509 As tb2_J2509" '特定保健指導(動機付け支援)】
        SQL = SQL & ", tb2.J3501 As tb2_J3501" '歯科健診(受診者数12)】
        SQL = SQL & ", tb2.J3502 As tb2_J3502" '歯科健診(受診者数13)】
        SQL = SQL & ", tb2.J3503 As tb2_J3503" '歯科健診(受診者数14)】
        SQL = SQL & ", tb2.J3504 As tb2_J3504" '歯科健診(受診者数15)】
        SQL = SQL & ", tb2.J3505 As tb2_J3505" '歯科健診(受診者数16)】
        SQL = SQL & ", tb2.J3508 As tb2_J3508" '歯科健診(個別契約(40歳以下)受診者数)】
        SQL = SQL & ", tb2.J3509 As tb2_J3509" '歯科健診(個別契約(75歳以上)受診者数)】
        SQL = SQL & ", tb2.J4501 As tb2_J4501" '歯科健診(受診者数17)】
        SQL = SQL & ", tb2.J4502 As tb2_J4502" '歯科健診(受診者数18)】
        SQL = SQL & ", tb2.J4503 As tb2_J4503" '歯科健診(受診者数19)】
        SQL = SQL & ", tb2.J4504 As tb2_J4504" '歯科健診(受診者数20)】
        SQL = SQL & ", tb2.J4505 As tb2_J4505" '歯科健診(受診者数21)】
        SQL = SQL & ", tb2.J4508 As tb2_J4508" '歯科健診(個別契約（40歳以下）)】
        SQL = SQL & ", tb2.J4509 As tb2_J4509" '歯科健診(個別契約（75歳以上）)】
        ' These composite values are computed in SQL. Under standard SQL NULL arithmetic, a NULL
        ' in either operand makes the whole expression NULL, which the loop then treats as 0
        ' rather than as a partial result. For example, J7012 = 30 with J7022 NULL yields NULL,
        ' not 30.
        SQL = SQL & ", tb3.J7012-tb3.J7022 As tb3_J7012W" '積極的支援(うち40歳～64歳)】
        SQL = SQL & ", tb3.J7022+tb3.J7032 As tb3_J7022W" '動機付け支援(うち40歳～64歳)】
        SQL = SQL & ", tb3.J7062+tb3.J7082 As tb3_J7062W" '動機付け支援②(うち40歳～64歳)】
        SQL = SQL & ", tb4.J3003-tb4.J3013 As tb4_J3003W" '積極的支援(うち75歳以上)】
        SQL = SQL & ", tb4.J3013+tb4.J3023 As tb4_J3013W" '動機付け支援(うち75歳以上)】
        SQL = SQL & ", tb4.J3053+tb4.J3073 As tb4_J3053W" '動機付け支援②(うち75歳以上)】
        ' tb4_J0699 becomes W43, which is subtracted from the tb6 value in check EJ72262 for
        ' insurer codes 300 to 887.
        SQL = SQL & ", tb4.J0699 As tb4_J0699" '広域国保【特定保健指導対象者数】
        ' Sum of nine target-count columns from tb5. It feeds the file-side total of checks
        ' EJ72261 and EJ72262 through Ybf(34), and it counts as 0 there if any one of the nine is
        ' NULL.
        SQL = SQL & ", tb5.J0017+tb5.J0027+tb5.J0037+tb5.J0047+tb5.J0057+tb5.J0137+tb5.J0147+tb5.J0167+tb5.J0177 As tb5_J0017W" '対象者数(再掲)医療機関非受診者(服薬中)】
        ' tb6 supplies one value, the comparison total W42 for checks EJ72261 and EJ72262.
        SQL = SQL & ", tb6.J2019 As tb6_J2019" '39歳以下受診者数】
        ' tb1 is the only inner-joined table, so each result row stands for one tb1 row. The joins
        ' match on year, prefecture and insurer only. Each extra matching row in a joined table
        ' therefore repeats the tb1 row and appends one more column to HJERRW.
        SQL = SQL & " FROM JISY0812A As tb1 "
        SQL = SQL & " LEFT JOIN JISY08F22C As tb2"
        SQL = SQL & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        SQL = SQL & " LEFT JOIN JISNC11A As tb3"
        SQL = SQL & " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        SQL = SQL & " LEFT JOIN JISKT222 As tb4"
        SQL = SQL & " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        SQL = SQL & " LEFT JOIN JISY0812 As tb5"
        SQL = SQL & " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"
        SQL = SQL & " LEFT JOIN JISNC12 As tb6"
        SQL = SQL & " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
        ' The year goes in as a quoted literal with any single quotes doubled; the prefecture and
        ' insurer codes go in as bare numbers. AND binds tighter than OR, so the filter reads (HCD
        ' = chosen insurer AND g選択 = 0) OR (SEL = 1 AND g選択 = 1). With g選択 = 0, the literal test
        ' 0=0 is true and 0=1 is false, so only the first branch can match. The last condition
        ' keeps insurer codes 1 to 887, which the HCD-based checks below split at 299/300.
        SQL = SQL & " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 887 "
        '                                                                                             本部の場合               or  　　　　　　本部で選択した保険者　　　　　　　                     ≠0（本部ではない保険者）
        rtn = False
        ' Everything that touches the reader sits in this Try. Any failure, including a conversion
        ' error from late-bound arithmetic on an unexpected column value, is then rethrown with
        ' the method name, and the reader is still disposed.
        Try

            ' dbj.ExecuteSql2 returns an OdbcDataReader for the built statement. This method owns
            ' that reader and disposes it on both the normal path and the exception path.
            dr = dbj.ExecuteSql2(SQL)
            ' With no rows the loop is skipped and OUTCNT and HJERRW are left untouched; the
            ' method still returns True.
            If dr.HasRows() = True Then

                ' Ybf stages the joined-table values as strings, one slot per value, so a NULL
                ' from a LEFT JOIN can be replaced by "0" before Val turns it into a number.
                Dim Ybf() As String
                While dr.Read()
                    ' Converts NENDO to Date through late binding. A value that cannot be
                    ' converted throws, which ends the whole run through the Catch below.
                    Dim ynendo As Date = dr("tb1_NENDO")
                    ' ReDim without Preserve gives a fresh 45-slot array for every row, so values
                    ' from the previous insurer cannot carry over. The loop then sets every slot
                    ' to "0".
                    ReDim Ybf(44)
                    For i As Integer = 0 To 44
                        Ybf(i) = "0"
                    Next i
                    ' This is always true here, because the outer test has already passed; the
                    ' copies below run for every row.
                    If dr.HasRows() = True Then
                        ' Each copy converts the column value to a String through late binding.
                        ' Slots 0 to 30 follow the tb2 columns in SELECT order.
                        If Not IsDBNull(dr("tb2_J0151")) Then Ybf(0) = dr("tb2_J0151")
                        If Not IsDBNull(dr("tb2_J1501")) Then Ybf(1) = dr("tb2_J1501")
                        If Not IsDBNull(dr("tb2_J1502")) Then Ybf(2) = dr("tb2_J1502")
                        If Not IsDBNull(dr("tb2_J1503")) Then Ybf(3) = dr("tb2_J1503")
                        If Not IsDBNull(dr("tb2_J1504")) Then Ybf(4) = dr("tb2_J1504")
                        If Not IsDBNull(dr("tb2_J1505")) Then Ybf(5) = dr("tb2_J1505")
                        If Not IsDBNull(dr("tb2_J1506")) Then Ybf(6) = dr("tb2_J1506")
                        If Not IsDBNull(dr("tb2_J1508")) Then Ybf(7) = dr("tb2_J1508")
                        If Not IsDBNull(dr("tb2_J1509")) Then Ybf(8) = dr("tb2_J1509")
                        If Not IsDBNull(dr("tb2_J2501")) Then Ybf(9) = dr("tb2_J2501")
                        If Not IsDBNull(dr("tb2_J2502")) Then Ybf(10) = dr("tb2_J2502")
                        If Not IsDBNull(dr("tb2_J2503")) Then Ybf(11) = dr("tb2_J2503")
                        If Not IsDBNull(dr("tb2_J2504")) Then Ybf(12) = dr("tb2_J2504")
                        If Not IsDBNull(dr("tb2_J2505")) Then Ybf(13) = dr("tb2_J2505")
                        If Not IsDBNull(dr("tb2_J2506")) Then Ybf(14) = dr("tb2_J2506")
                        If Not IsDBNull(dr("tb2_J2508")) Then Ybf(15) = dr("tb2_J2508")
                        If Not IsDBNull(dr("tb2_J2509")) Then Ybf(16) = dr("tb2_J2509")
                        If Not IsDBNull(dr("tb2_J3501")) Then Ybf(17) = dr("tb2_J3501")
                        If Not IsDBNull(dr("tb2_J3502")) Then Ybf(18) = dr("tb2_J3502")
                        If Not IsDBNull(dr("tb2_J3503")) Then Ybf(19) = dr("tb2_J3503")
                        If Not IsDBNull(dr("tb2_J3504")) Then Ybf(20) = dr("tb2_J3504")
                        If Not IsDBNull(dr("tb2_J3505")) Then Ybf(21) = dr("tb2_J3505")
                        If Not IsDBNull(dr("tb2_J3508")) Then Ybf(22) = dr("tb2_J3508")
                        If Not IsDBNull(dr("tb2_J3509")) Then Ybf(23) = dr("tb2_J3509")
                        If Not IsDBNull(dr("tb2_J4501")) Then Ybf(24) = dr("tb2_J4501")
                        If Not IsDBNull(dr("tb2_J4502")) Then Ybf(25) = dr("tb2_J4502")
                        If Not IsDBNull(dr("tb2_J4503")) Then Ybf(26) = dr("tb2_J4503")
                        If Not IsDBNull(dr("tb2_J4504")) Then Ybf(27) = dr("tb2_J4504")
                        If Not IsDBNull(dr("tb2_J4505")) Then Ybf(28) = dr("tb2_J4505")
                        If Not IsDBNull(dr("tb2_J4508")) Then Ybf(29) = dr("tb2_J4508")
                        If Not IsDBNull(dr("tb2_J4509")) Then Ybf(30) = dr("tb2_J4509")
                        ' Slots 31 to 39 do not follow SELECT order. Slot 31 holds tb3_J7012W and
                        ' 32 holds tb4_J3003W. Slot 33 holds tb4_J0699, 34 the tb5 sum and 35
                        ' tb6_J2019. Slots 36/37 hold the second tb3/tb4 pair and 38/39 the third.
                        ' The W assignments below depend on these exact positions.
                        If Not IsDBNull(dr("tb3_J7012W")) Then Ybf(31) = dr("tb3_J7012W")
                        If Not IsDBNull(dr("tb4_J3003W")) Then Ybf(32) = dr("tb4_J3003W")
                        If Not IsDBNull(dr("tb4_J0699")) Then Ybf(33) = dr("tb4_J0699")
                        If Not IsDBNull(dr("tb5_J0017W")) Then Ybf(34) = dr("tb5_J0017W")
                        If Not IsDBNull(dr("tb6_J2019")) Then Ybf(35) = dr("tb6_J2019")
                        If Not IsDBNull(dr("tb3_J7022W")) Then Ybf(36) = dr("tb3_J7022W")
                        If Not IsDBNull(dr("tb4_J3013W")) Then Ybf(37) = dr("tb4_J3013W")
                        If Not IsDBNull(dr("tb3_J7062W")) Then Ybf(38) = dr("tb3_J7062W")
                        If Not IsDBNull(dr("tb4_J3053W")) Then Ybf(39) = dr("tb4_J3053W")
                    End If

                    ' Ratio of implementation count to examinees for group ①, rounded to two
                    ' decimals. The If operator evaluates only the chosen branch, so a zero
                    ' divisor gives 0 instead of a division error, and check code EJ72267 is left
                    ' blank in that case. Example: J0012 = 85 and J0011 = 100 give 0.85, which
                    ' passes the 0.80–0.99 band below; J0012 = J0011 = 100 gives 1.00, which gets
                    ' △.
                    W1 = If(dr("tb1_J0011") <> 0, Round(dr("tb1_J0012") / dr("tb1_J0011"), 2, 0), 0) 'Wk計算:１）特定健診等実施（１－①）回数の①に対する割合
                    W2 = If(dr("tb1_J0021") <> 0, Round(dr("tb1_J0022") / dr("tb1_J0021"), 2, 0), 0) 'Wk計算:1)特定健診等実施（１－②）回数の②に対する割合
                    W3 = If(dr("tb1_J0031") <> 0, Round(dr("tb1_J0032") / dr("tb1_J0031"), 2, 0), 0) 'Wk計算:1)特定健診等実施（１－③）回数の③に対する割合
                    W4 = If(dr("tb1_J0041") <> 0, Round(dr("tb1_J0042") / dr("tb1_J0041"), 2, 0), 0) 'Wk計算:1)特定健診等実施（１－⑤）回数の⑤に対する割合
                    W5 = If(dr("tb1_J0051") <> 0, Round(dr("tb1_J0052") / dr("tb1_J0051"), 2, 0), 0) 'Wk計算:1)特定健診等実施（１－⑥）回数の⑥に対する割合
                    W6 = If(dr("tb1_J0131") <> 0, Round(dr("tb1_J0132") / dr("tb1_J0131"), 2, 0), 0) 'Wk計算:4)特定健診等実施（４－⑦）回数の⑦に対する割合
                    W7 = If(dr("tb1_J0141") <> 0, Round(dr("tb1_J0142") / dr("tb1_J0141"), 2, 0), 0) 'Wk計算:5)特定健診等実施（５－⑧）回数の⑧に対する割合
                    W8 = If(dr("tb1_J0161") <> 0, Round(dr("tb1_J0162") / dr("tb1_J0161"), 2, 0), 0) 'Wk計算:7)特定健診等実施（７－⑩）回数の⑩に対する割合
                    W9 = If(dr("tb1_J0171") <> 0, Round(dr("tb1_J0172") / dr("tb1_J0171"), 2, 0), 0) 'Wk計算:8)特定健診等実施（８－⑪）回数の⑪に対する割合

                    ' Val reads the leading numeric part of each staged string, so the "0" default
                    ' becomes 0 and a stored number becomes its value. W10 to W39 line up with
                    ' Ybf(0) to Ybf(29) in order.
                    W10 = Val(Ybf(0))
                    W11 = Val(Ybf(1))
                    W12 = Val(Ybf(2))
                    W13 = Val(Ybf(3))
                    W14 = Val(Ybf(4))
                    W15 = Val(Ybf(5))
                    W16 = Val(Ybf(6))
                    W17 = Val(Ybf(7))
                    W18 = Val(Ybf(8))
                    W19 = Val(Ybf(9))
                    W20 = Val(Ybf(10))
                    W21 = Val(Ybf(11))
                    W22 = Val(Ybf(12))
                    W23 = Val(Ybf(13))
                    W24 = Val(Ybf(14))
                    W25 = Val(Ybf(15))
                    W26 = Val(Ybf(16))
                    W27 = Val(Ybf(17))
                    W28 = Val(Ybf(18))
                    W29 = Val(Ybf(19))
                    W30 = Val(Ybf(20))
                    W31 = Val(Ybf(21))
                    W32 = Val(Ybf(22))
                    W33 = Val(Ybf(23))
                    W34 = Val(Ybf(24))
                    W35 = Val(Ybf(25))
                    W36 = Val(Ybf(26))
                    W37 = Val(Ybf(27))
                    W38 = Val(Ybf(28))
                    W39 = Val(Ybf(29))
                    ' Ybf(30) (tb2_J4509) goes to H instead of a W variable, and is compared with
                    ' tb1_J0109 in check EJ72243.
                    H = Val(Ybf(30))
                    ' The pairs W40/W41, W42/W43, W44/W45 and W46/W47 feed the total checks
                    ' EJ72259–60, EJ72261–62, EJ72263–64 and EJ72265–66. The second value of each
                    ' pair is subtracted only in the variant for insurer codes 300 to 887.
                    W40 = Val(Ybf(31))
                    W41 = Val(Ybf(32))
                    ' Slot order jumps here. W42 takes Ybf(35) (tb6_J2019) and W43 takes Ybf(33)
                    ' (tb4_J0699). Ybf(34) is not parsed, because the tb5 sum is added straight
                    ' into the file-side totals below.
                    W42 = Val(Ybf(35))
                    W43 = Val(Ybf(33))
                    W44 = Val(Ybf(36))
                    W45 = Val(Ybf(37))
                    W46 = Val(Ybf(38))
                    W47 = Val(Ybf(39))

                    ' OUTCNT is shared state kept outside this method, and it is incremented
                    ' before any write. Each row's results therefore go in the next free column,
                    ' and columns written earlier are kept. A caller starting from 0 gets results
                    ' in columns 1 upward.
                    OUTCNT = OUTCNT + 1

                    ' Preserve can only change the last dimension, so the first bound of 400 must
                    ' match the bound HJERRW already has, or the ReDim raises an error. Resizing
                    ' once per insurer keeps the array exactly OUTCNT columns wide. This method
                    ' uses rows 0 to 325.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Rows 0 to 5 identify the column. Each check k from 6 to 85 uses four rows at
                    ' a fixed stride of 80: row k holds the check code, k+80 the file value, k+160
                    ' the comparison value and k+240 the mark. For example, EJ72201 is in row 6,
                    ' its values are in rows 86 and 166, and its mark is in row 246. New checks
                    ' must keep this stride.
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO")                          '対象年度
                    ' TUKI may be NULL and is then stored as an empty string. NENDO, TCD and HCD
                    ' are copied without a null test.
                    If Not IsDBNull(dr("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = dr("tb1_TUKI")                           '月
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = dr("tb1_TCD")                            '都道府県コード
                    HJERRW(3, OUTCNT) = dr("tb1_HCD")                            '保険者コード
                    ' 252 is the form number shown as 「No」 on the report, written for every column
                    ' this method adds.
                    HJERRW(4, OUTCNT) = 252 '帳票の「No」
                    HJERRW(5, OUTCNT) = "様式第７－２（その２）" '帳票名
                    HJERRW(6, OUTCNT) = "EJ72201" 'チェック処理コード
                    ' J0001 is shown with eight decimals, while the other counts use "#,0". The
                    ' mark is computed from the unformatted values, so formatting never changes
                    ' it. The comparison value W10 comes from tb2_J0151.
                    HJERRW(86, OUTCNT) = Val(dr("tb1_J0001") + 0).ToString("#,0.00000000") '（ファイル、チェック）値:①被保険者数
                    HJERRW(166, OUTCNT) = Val(W10).ToString("#,0.00000000") '（総括表）値:①被保険者数
                    ' A mismatch gives × (error). Adding 0 makes the late-bound Object value
                    ' numeric before it is compared with the Decimal.
                    HJERRW(246, OUTCNT) = If(dr("tb1_J0001") + 0 = W10, "○", "×") '一致をチェック:①被保険者数が総括表と異なる場合⇒Error
                    HJERRW(7, OUTCNT) = "EJ72202" ''Add    'チェック処理コード
                    ' From EJ72202 to EJ72219, each check compares one tb1 column with the
                    ' matching tb2 value W11 to W26, in order. Any inequality gives ×.
                    HJERRW(87, OUTCNT) = Val(dr("tb1_J0021") + 0).ToString("#,0") '（ファイル、チェック）値:②受診者数
                    HJERRW(167, OUTCNT) = Val(W11).ToString("#,0") '（総括表）値:②受診者数
                    HJERRW(247, OUTCNT) = If(dr("tb1_J0021") + 0 = W11, "○", "×") '一致をチェック:②受診者数が総括表と異なる場合⇒Error
                    HJERRW(8, OUTCNT) = "EJ72203" ''Add    'チェック処理コード
                    HJERRW(88, OUTCNT) = Val(dr("tb1_J0022") + 0).ToString("#,0") '（ファイル、チェック）値:②特定健診等実施回数
                    HJERRW(168, OUTCNT) = Val(W12).ToString("#,0") '（総括表）値:②特定健診等実施回数
                    HJERRW(248, OUTCNT) = If(dr("tb1_J0022") + 0 = W12, "○", "×") '一致をチェック:②特定健診等実施回数が総括表と異なる場合⇒Error
                    HJERRW(9, OUTCNT) = "EJ72204" ''Add    'チェック処理コード
                    HJERRW(89, OUTCNT) = Val(dr("tb1_J0023") + 0).ToString("#,0") '（ファイル、チェック）値:②－１受診者数利用者数(うち40歳代)
                    HJERRW(169, OUTCNT) = Val(W13).ToString("#,0") '（総括表）値:②－１受診者数利用者数(うち40歳代)
                    HJERRW(249, OUTCNT) = If(dr("tb1_J0023") + 0 = W13, "○", "×") '一致をチェック:②－１受診者数利用者数(うち40歳代)が総括表と異なる場合⇒Error
                    ' Slot 10, between EJ72204 and EJ72206, is written as four empty strings, so
                    ' no EJ72205 result appears. Slot 19 and slots 77 to 81 are blanked the same
                    ' way.
                    HJERRW(10, OUTCNT) = "" 'チェック処理コード
                    HJERRW(90, OUTCNT) = "" '（ファイル、チェック）値:コメント
                    HJERRW(170, OUTCNT) = "" '（総括表）値:コメント
                    HJERRW(250, OUTCNT) = "" '一致をチェック:コメント
                    HJERRW(11, OUTCNT) = "EJ72206" ''Add    'チェック処理コード
                    HJERRW(91, OUTCNT) = Val(dr("tb1_J0025") + 0).ToString("#,0") '（ファイル、チェック）値:②－２受診者数利用者数(うち50歳代)
                    HJERRW(171, OUTCNT) = Val(W14).ToString("#,0") '（総括表）値:②－２受診者数利用者数(うち50歳代)
                    HJERRW(251, OUTCNT) = If(dr("tb1_J0025") + 0 = W14, "○", "×") '一致をチェック:②－２受診者数利用者数(うち50歳代)が総括表と異なる場合⇒Error
                    HJERRW(12, OUTCNT) = "EJ72207" ''Add    'チェック処理コード
                    HJERRW(92, OUTCNT) = Val(dr("tb1_J0026") + 0).ToString("#,0") '（ファイル、チェック）値:②－２特定健診等実施回数(うち50歳代)
                    HJERRW(172, OUTCNT) = Val(W15).ToString("#,0") '（総括表）値:②－２特定健診等実施回数(うち50歳代)
                    HJERRW(252, OUTCNT) = If(dr("tb1_J0026") + 0 = W15, "○", "×") '一致をチェック:②－２特定健診等実施回数(うち50歳代)が総括表と異なる場合⇒Error
                    HJERRW(13, OUTCNT) = "EJ72208" ''Add    'チェック処理コード
                    HJERRW(93, OUTCNT) = Val(dr("tb1_J0027") + 0).ToString("#,0") '（ファイル、チェック）値:③対象者数
                    HJERRW(173, OUTCNT) = Val(W16).ToString("#,0") '（総括表）値:③対象者数
                    HJERRW(253, OUTCNT) = If(dr("tb1_J0027") + 0 = W16, "○", "×") '一致をチェック:③対象者数が総括表と異なる場合⇒Error
                    HJERRW(14, OUTCNT) = "EJ72209" ''Add    'チェック処理コード
                    HJERRW(94, OUTCNT) = Val(dr("tb1_J0028") + 0).ToString("#,0") '（ファイル、チェック）値:③－１対象者数(うち50歳代)
                    HJERRW(174, OUTCNT) = Val(W17).ToString("#,0") '（総括表）値:③－１対象者数(うち50歳代)
                    HJERRW(254, OUTCNT) = If(dr("tb1_J0028") + 0 = W17, "○", "×") '一致をチェック:③－１対象者数(うち50歳代)が総括表と異なる場合⇒Error
                    HJERRW(15, OUTCNT) = "EJ72210" ''Add    'チェック処理コード
                    HJERRW(95, OUTCNT) = Val(dr("tb1_J0029") + 0).ToString("#,0") '（ファイル、チェック）値:対象者数(再掲)基本的な検診
                    HJERRW(175, OUTCNT) = Val(W18).ToString("#,0") '（総括表）値:対象者数(再掲)基本的な検診
                    HJERRW(255, OUTCNT) = If(dr("tb1_J0029") + 0 = W18, "○", "×") '一致をチェック:対象者数(再掲)基本的な検診が総括表と異なる場合⇒Error
                    HJERRW(16, OUTCNT) = "EJ72211" ''Add    'チェック処理コード
                    HJERRW(96, OUTCNT) = Val(dr("tb1_J0041") + 0).ToString("#,0") '（ファイル、チェック）値:⑤受診者数利用者数
                    HJERRW(176, OUTCNT) = Val(W19).ToString("#,0") '（総括表）値:⑤受診者数利用者数
                    HJERRW(256, OUTCNT) = If(dr("tb1_J0041") + 0 = W19, "○", "×") '一致をチェック:⑤受診者数利用者数が総括表と異なる場合⇒Error
                    HJERRW(17, OUTCNT) = "EJ72212" ''Add    'チェック処理コード
                    HJERRW(97, OUTCNT) = Val(dr("tb1_J0042") + 0).ToString("#,0") '（ファイル、チェック）値:5)特定保健診等実施回数
                    HJERRW(177, OUTCNT) = Val(W20).ToString("#,0") '（総括表）値:5)特定保健診等実施回数
                    HJERRW(257, OUTCNT) = If(dr("tb1_J0042") + 0 = W20, "○", "×") '一致をチェック:5)特定保健診等実施回数が総括表と異なる場合⇒Error
                    HJERRW(18, OUTCNT) = "EJ72213" ''Add    'チェック処理コード
                    HJERRW(98, OUTCNT) = Val(dr("tb1_J0043") + 0).ToString("#,0") '（ファイル、チェック）値:⑤－１受診者数利用者数(うち40歳代)
                    HJERRW(178, OUTCNT) = Val(W21).ToString("#,0") '（総括表）値:⑤－１受診者数利用者数(うち40歳代)
                    HJERRW(258, OUTCNT) = If(dr("tb1_J0043") + 0 = W21, "○", "×") '一致をチェック:⑤－１受診者数利用者数(うち40歳代)が総括表と異なる場合⇒Error
                    HJERRW(19, OUTCNT) = "" 'チェック処理コード
                    HJERRW(99, OUTCNT) = "" '（ファイル、チェック）値:コメント
                    HJERRW(179, OUTCNT) = "" '（総括表）値:コメント
                    HJERRW(259, OUTCNT) = "" '一致をチェック:コメント
                    HJERRW(20, OUTCNT) = "EJ72215" ''Add    'チェック処理コード
                    HJERRW(100, OUTCNT) = Val(dr("tb1_J0045") + 0).ToString("#,0") '（ファイル、チェック）値:⑤－２受診者数利用者数(うち40歳代)
                    HJERRW(180, OUTCNT) = Val(W22).ToString("#,0") '（総括表）値:⑤－２受診者数利用者数(うち40歳代)
                    HJERRW(260, OUTCNT) = If(dr("tb1_J0045") + 0 = W22, "○", "×") '一致をチェック:⑤－２受診者数利用者数(うち40歳代)が総括表と異なる場合⇒Error
                    HJERRW(21, OUTCNT) = "EJ72216" ''Add    'チェック処理コード
                    HJERRW(101, OUTCNT) = Val(dr("tb1_J0046") + 0).ToString("#,0") '（ファイル、チェック）値:⑤－２受診者数利用者数(うち50歳代)
                    HJERRW(181, OUTCNT) = Val(W23).ToString("#,0") '（総括表）値:⑤－２受診者数利用者数(うち50歳代)
                    HJERRW(261, OUTCNT) = If(dr("tb1_J0046") + 0 = W23, "○", "×") '一致をチェック:⑤－２受診者数利用者数(うち50歳代)が総括表と異なる場合⇒Error
                    HJERRW(22, OUTCNT) = "EJ72217" ''Add    'チェック処理コード
                    HJERRW(102, OUTCNT) = Val(dr("tb1_J0047") + 0).ToString("#,0") '（ファイル、チェック）値:⑥対象者数
                    HJERRW(182, OUTCNT) = Val(W24).ToString("#,0") '（総括表）値:⑥対象者数
                    HJERRW(262, OUTCNT) = If(dr("tb1_J0047") + 0 = W24, "○", "×") '一致をチェック:⑥対象者数が総括表と異なる場合⇒Error
                    HJERRW(23, OUTCNT) = "EJ72218" ''Add    'チェック処理コード
                    HJERRW(103, OUTCNT) = Val(dr("tb1_J0048") + 0).ToString("#,0") '（ファイル、チェック）値:⑥－１対象者数(うち50歳代)
                    HJERRW(183, OUTCNT) = Val(W25).ToString("#,0") '（総括表）値:⑥－１対象者数(うち50歳代)
                    HJERRW(263, OUTCNT) = If(dr("tb1_J0048") + 0 = W25, "○", "×") '一致をチェック:⑥－１対象者数(うち50歳代)が総括表と異なる場合⇒Error
                    HJERRW(24, OUTCNT) = "EJ72219" ''Add    'チェック処理コード
                    HJERRW(104, OUTCNT) = Val(dr("tb1_J0049") + 0).ToString("#,0") '（ファイル、チェック）値:歯科健診受診者数
                    HJERRW(184, OUTCNT) = Val(W26).ToString("#,0") '（総括表）値:歯科健診受診者数
                    HJERRW(264, OUTCNT) = If(dr("tb1_J0049") + 0 = W26, "○", "×") '一致をチェック:歯科健診受診者数が総括表と異なる場合⇒Error
                    HJERRW(25, OUTCNT) = "EJ72220" ''Add    'チェック処理コード
                    HJERRW(105, OUTCNT) = Val(dr("tb1_J0013") + 0).ToString("#,0") '（ファイル、チェック）値:1.4 ④利用者数(再掲)
                    ' The comparison value is fixed at 0 and the test is ≥ 0. This check, EJ72221
                    ' to EJ72224 and EJ72251 to EJ72254 therefore mark △ only when the file value
                    ' is negative; none of them can give ×.
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0") '（総括表）値:1.4 ④利用者数(再掲)
                    ' Example: J0013 = 12 gives ○, and J0013 = -1 gives △.
                    HJERRW(265, OUTCNT) = If(dr("tb1_J0013") + 0 >= 0, "○", "△") '一致をチェック:1.4 ④利用者数(再掲)が総括表と異なる場合⇒Warning
                    HJERRW(26, OUTCNT) = "EJ72221" ''Add    'チェック処理コード
                    HJERRW(106, OUTCNT) = Val(dr("tb1_J0023") + 0).ToString("#,0") '（ファイル、チェック）値:②－１受診者数利用者数(うち40歳代)
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0") '（総括表）値:②－１受診者数利用者数(うち40歳代)
                    HJERRW(266, OUTCNT) = If(dr("tb1_J0023") + 0 >= 0, "○", "△") '一致をチェック:②－１受診者数利用者数(うち40歳代)が総括表と異なる場合⇒Warning
                    HJERRW(27, OUTCNT) = "EJ72222" ''Add    'チェック処理コード
                    HJERRW(107, OUTCNT) = Val(dr("tb1_J0033") + 0).ToString("#,0") '（ファイル、チェック）値:特定保康指導2【終了者】
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0") '（総括表）値:特定保康指導2【終了者】
                    HJERRW(267, OUTCNT) = If(dr("tb1_J0033") + 0 >= 0, "○", "△") '一致をチェック:特定保康指導2【終了者】が総括表と異なる場合⇒Warning
                    HJERRW(28, OUTCNT) = "EJ72223" ''Add    'チェック処理コード
                    HJERRW(108, OUTCNT) = Val(dr("tb1_J0043") + 0).ToString("#,0") '（ファイル、チェック）値:⑤－１受診者数利用者数(うち40歳代)
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0") '（総括表）値:⑤－１受診者数利用者数(うち40歳代)
                    HJERRW(268, OUTCNT) = If(dr("tb1_J0043") + 0 >= 0, "○", "△") '一致をチェック:⑤－１受診者数利用者数(うち40歳代)が総括表と異なる場合⇒Warning
                    HJERRW(29, OUTCNT) = "EJ72224" ''Add    'チェック処理コード
                    HJERRW(109, OUTCNT) = Val(dr("tb1_J0053") + 0).ToString("#,0") '（ファイル、チェック）値:特定保康指導2【終了者】
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0") '（総括表）値:特定保康指導2【終了者】
                    HJERRW(269, OUTCNT) = If(dr("tb1_J0053") + 0 >= 0, "○", "△") '一致をチェック:特定保康指導2【終了者】が総括表と異なる場合⇒Warning
                    HJERRW(30, OUTCNT) = "EJ72225" ''Add    'チェック処理コード
                    HJERRW(110, OUTCNT) = Val(dr("tb1_J0011") + 0).ToString("#,0") '（ファイル、チェック）値:②受診者数
                    ' Here the comparison value is the target count from the same tb1 row, not a
                    ' value from a joined table.
                    HJERRW(190, OUTCNT) = Val(dr("tb1_J0017") + 0).ToString("#,0") '（総括表）値:②受診者数
                    ' The check passes when examinees are at least the targets: J0011 = 120 with
                    ' J0017 = 100 gives ○, and J0011 = 90 gives △. The same ≥ pattern is used for
                    ' EJ72226 to EJ72229 and EJ72255 to EJ72258.
                    HJERRW(270, OUTCNT) = If(dr("tb1_J0011") + 0 >= dr("tb1_J0017") + 0, "○", "△") '一致をチェック:②受診者数が総括表と異なる場合⇒Warning
                    HJERRW(31, OUTCNT) = "EJ72226" ''Add    'チェック処理コード
                    HJERRW(111, OUTCNT) = Val(dr("tb1_J0021") + 0).ToString("#,0") '（ファイル、チェック）値:②－１受診者数利用者数(うち40歳代)
                    HJERRW(191, OUTCNT) = Val(dr("tb1_J0027") + 0).ToString("#,0") '（総括表）値:②－１受診者数利用者数(うち40歳代)
                    HJERRW(271, OUTCNT) = If(dr("tb1_J0021") + 0 >= dr("tb1_J0027") + 0, "○", "△") '一致をチェック:②－１受診者数利用者数(うち40歳代)が総括表と異なる場合⇒Warning
                    HJERRW(32, OUTCNT) = "EJ72227" ''Add    'チェック処理コード
                    HJERRW(112, OUTCNT) = Val(dr("tb1_J0031") + 0).ToString("#,0") '（ファイル、チェック）値:③－１受診者数利用者数
                    HJERRW(192, OUTCNT) = Val(dr("tb1_J0037") + 0).ToString("#,0") '（総括表）値:③－１受診者数利用者数
                    HJERRW(272, OUTCNT) = If(dr("tb1_J0031") + 0 >= dr("tb1_J0037") + 0, "○", "△") '一致をチェック:③－１受診者数利用者数が総括表と異なる場合⇒Warning
                    HJERRW(33, OUTCNT) = "EJ72228" ''Add    'チェック処理コード
                    HJERRW(113, OUTCNT) = Val(dr("tb1_J0041") + 0).ToString("#,0") '（ファイル、チェック）値:⑤受診者数利用者数
                    HJERRW(193, OUTCNT) = Val(dr("tb1_J0047") + 0).ToString("#,0") '（総括表）値:⑤受診者数利用者数
                    HJERRW(273, OUTCNT) = If(dr("tb1_J0041") + 0 >= dr("tb1_J0047") + 0, "○", "△") '一致をチェック:⑤受診者数利用者数が総括表と異なる場合⇒Warning
                    HJERRW(34, OUTCNT) = "EJ72229" ''Add    'チェック処理コード
                    HJERRW(114, OUTCNT) = Val(dr("tb1_J0051") + 0).ToString("#,0") '（ファイル、チェック）値:⑥－１受診者数利用者数
                    HJERRW(194, OUTCNT) = Val(dr("tb1_J0057") + 0).ToString("#,0") '（総括表）値:⑥－１受診者数利用者数
                    HJERRW(274, OUTCNT) = If(dr("tb1_J0051") + 0 >= dr("tb1_J0057") + 0, "○", "△") '一致をチェック:⑥－１受診者数利用者数が総括表と異なる場合⇒Warning
                    HJERRW(35, OUTCNT) = "EJ72230" ''Add    'チェック処理コード
                    HJERRW(115, OUTCNT) = Val(dr("tb1_J0081") + 0).ToString("#,0") '（ファイル、チェック）値:2 積極的な支援（再掲）終了者数
                    ' EJ72230 to EJ72242 keep the equality pattern with W27 to W39 in order, and
                    ' EJ72243 uses H. Any mismatch gives ×.
                    HJERRW(195, OUTCNT) = Val(W27).ToString("#,0") '（総括表）値:2 積極的な支援（再掲）終了者数
                    HJERRW(275, OUTCNT) = If(dr("tb1_J0081") + 0 = W27, "○", "×") '一致をチェック:2 積極的な支援（再掲）終了者数が総括表と異なる場合⇒Error
                    HJERRW(36, OUTCNT) = "EJ72231" ''Add    'チェック処理コード
                    HJERRW(116, OUTCNT) = Val(dr("tb1_J0082") + 0).ToString("#,0") '（ファイル、チェック）値:2－1 うち40代（再掲）の積極的支援
                    HJERRW(196, OUTCNT) = Val(W28).ToString("#,0") '（総括表）値:2－1 うち40代（再掲）の積極的支援
                    HJERRW(276, OUTCNT) = If(dr("tb1_J0082") + 0 = W28, "○", "×") '一致をチェック:2－1 うち40代（再掲）の積極的支援が総括表と異なる場合⇒Error
                    HJERRW(37, OUTCNT) = "EJ72232" ''Add    'チェック処理コード
                    HJERRW(117, OUTCNT) = Val(dr("tb1_J0083") + 0).ToString("#,0") '（ファイル、チェック）値:1.7－1 質問票による判定者数
                    HJERRW(197, OUTCNT) = Val(W29).ToString("#,0") '（総括表）値:1.7－1 質問票による判定者数
                    HJERRW(277, OUTCNT) = If(dr("tb1_J0083") + 0 = W29, "○", "×") '一致をチェック:1.7－1 質問票による判定者数が総括表と異なる場合⇒Error
                    HJERRW(38, OUTCNT) = "EJ72233" ''Add    'チェック処理コード
                    HJERRW(118, OUTCNT) = Val(dr("tb1_J0085") + 0).ToString("#,0") '（ファイル、チェック）値:1.7－2 医師による判定者数
                    HJERRW(198, OUTCNT) = Val(W30).ToString("#,0") '（総括表）値:1.7－2 医師による判定者数
                    HJERRW(278, OUTCNT) = If(dr("tb1_J0085") + 0 = W30, "○", "×") '一致をチェック:1.7－2 医師による判定者数が総括表と異なる場合⇒Error
                    HJERRW(39, OUTCNT) = "EJ72234" ''Add    'チェック処理コード
                    HJERRW(119, OUTCNT) = Val(dr("tb1_J0086") + 0).ToString("#,0") '（ファイル、チェック）値:3 特定保健指導（再掲）対象者数
                    HJERRW(199, OUTCNT) = Val(W31).ToString("#,0") '（総括表）値:3 特定保健指導（再掲）対象者数
                    HJERRW(279, OUTCNT) = If(dr("tb1_J0086") + 0 = W31, "○", "×") '一致をチェック:3 特定保健指導（再掲）対象者数が総括表と異なる場合⇒Error
                    HJERRW(40, OUTCNT) = "EJ72235" ''Add    'チェック処理コード
                    HJERRW(120, OUTCNT) = Val(dr("tb1_J0088") + 0).ToString("#,0") '（ファイル、チェック）値:4 特定保健指導の判定者数
                    HJERRW(200, OUTCNT) = Val(W32).ToString("#,0") '（総括表）値:4 特定保健指導の判定者数
                    HJERRW(280, OUTCNT) = If(dr("tb1_J0088") + 0 = W32, "○", "×") '一致をチェック:4 特定保健指導の判定者数が総括表と異なる場合⇒Error
                    HJERRW(41, OUTCNT) = "EJ72236" ''Add    'チェック処理コード
                    HJERRW(121, OUTCNT) = Val(dr("tb1_J0089") + 0).ToString("#,0") '（ファイル、チェック）値:3 うち40～43歳の特定保健指導の対象者
                    HJERRW(201, OUTCNT) = Val(W33).ToString("#,0") '（総括表）値:3 うち40～43歳の特定保健指導の対象者
                    HJERRW(281, OUTCNT) = If(dr("tb1_J0089") + 0 = W33, "○", "×") '一致をチェック:3 うち40～43歳の特定保健指導の対象者が総括表と異なる場合⇒Error
                    HJERRW(42, OUTCNT) = "EJ72237" ''Add    'チェック処理コード
                    HJERRW(122, OUTCNT) = Val(dr("tb1_J0101") + 0).ToString("#,0") '（ファイル、チェック）値:4－1 積極的支援対象者数
                    HJERRW(202, OUTCNT) = Val(W34).ToString("#,0") '（総括表）値:4－1 積極的支援対象者数
                    HJERRW(282, OUTCNT) = If(dr("tb1_J0101") + 0 = W34, "○", "×") '一致をチェック:4－1 積極的支援対象者数が総括表と異なる場合⇒Error
                    HJERRW(43, OUTCNT) = "EJ72238" ''Add    'チェック処理コード
                    HJERRW(123, OUTCNT) = Val(dr("tb1_J0102") + 0).ToString("#,0") '（ファイル、チェック）値:4－2 動機付け支援対象者数
                    HJERRW(203, OUTCNT) = Val(W35).ToString("#,0") '（総括表）値:4－2 動機付け支援対象者数
                    HJERRW(283, OUTCNT) = If(dr("tb1_J0102") + 0 = W35, "○", "×") '一致をチェック:4－2 動機付け支援対象者数が総括表と異なる場合⇒Error
                    HJERRW(44, OUTCNT) = "EJ72239" ''Add    'チェック処理コード
                    HJERRW(124, OUTCNT) = Val(dr("tb1_J0103") + 0).ToString("#,0") '（ファイル、チェック）値:4の外数:動機付け支援該当者
                    HJERRW(204, OUTCNT) = Val(W36).ToString("#,0") '（総括表）値:4の外数:動機付け支援該当者
                    HJERRW(284, OUTCNT) = If(dr("tb1_J0103") + 0 = W36, "○", "×") '一致をチェック:4の外数:動機付け支援該当者が総括表と異なる場合⇒Error
                    HJERRW(45, OUTCNT) = "EJ72240" ''Add    'チェック処理コード
                    HJERRW(125, OUTCNT) = Val(dr("tb1_J0105") + 0).ToString("#,0") '（ファイル、チェック）値:5－2 動機付け支援終了者数
                    HJERRW(205, OUTCNT) = Val(W37).ToString("#,0") '（総括表）値:5－2 動機付け支援終了者数
                    HJERRW(285, OUTCNT) = If(dr("tb1_J0105") + 0 = W37, "○", "×") '一致をチェック:5－2 動機付け支援終了者数が総括表と異なる場合⇒Error
                    HJERRW(46, OUTCNT) = "EJ72241" ''Add    'チェック処理コード
                    HJERRW(126, OUTCNT) = Val(dr("tb1_J0106") + 0).ToString("#,0") '（ファイル、チェック）値:5－2－1 動機付け支援終了者のうち40～43歳の対象者
                    HJERRW(206, OUTCNT) = Val(W38).ToString("#,0") '（総括表）値:5－2－1 動機付け支援終了者のうち40～43歳の対象者
                    HJERRW(286, OUTCNT) = If(dr("tb1_J0106") + 0 = W38, "○", "×") '一致をチェック:5－2－1 動機付け支援終了者のうち40～43歳の対象者が総括表と異なる場合⇒Error
                    HJERRW(47, OUTCNT) = "EJ72242" ''Add    'チェック処理コード
                    HJERRW(127, OUTCNT) = Val(dr("tb1_J0108") + 0).ToString("#,0") '（ファイル、チェック）値:6－1 積極的支援対象者数
                    HJERRW(207, OUTCNT) = Val(W39).ToString("#,0") '（総括表）値:6－1 積極的支援対象者数
                    HJERRW(287, OUTCNT) = If(dr("tb1_J0108") + 0 = W39, "○", "×") '一致をチェック:6－1 積極的支援対象者数が総括表と異なる場合⇒Error
                    HJERRW(48, OUTCNT) = "EJ72243" ''Add    'チェック処理コード
                    HJERRW(128, OUTCNT) = Val(dr("tb1_J0109") + 0).ToString("#,0") '（ファイル、チェック）値:6の外数:積極的支援該当者数
                    HJERRW(208, OUTCNT) = Val(H).ToString("#,0") '（総括表）値:6の外数:積極的支援該当者数
                    HJERRW(288, OUTCNT) = If(dr("tb1_J0109") + 0 = H, "○", "×") '一致をチェック:6の外数:積極的支援該当者数が総括表と異なる場合⇒Error
                    ' The check code is set only when both counts are non-zero; otherwise the slot
                    ' holds an empty string. The values and the mark are written either way. The
                    ' same rule applies to EJ72245 to EJ72248.
                    HJERRW(49, OUTCNT) = If(dr("tb1_J0071") + 0 <> 0 And dr("tb1_J0072") + 0 <> 0, "EJ72244", "") 'Add  'チェック処理コード
                    HJERRW(129, OUTCNT) = Val(dr("tb1_J0071") + 0).ToString("#,0") '（ファイル、チェック）値:7－2 動機付け支援終了者数
                    HJERRW(209, OUTCNT) = Val(dr("tb1_J0072") + 0).ToString("#,0") '（総括表）値:7－2 動機付け支援終了者数
                    ' Strictly greater is required. J0071 = 50 with J0072 = 20 gives ○, but equal
                    ' values such as 20 and 20 give △.
                    HJERRW(289, OUTCNT) = If(dr("tb1_J0071") + 0 > dr("tb1_J0072") + 0, "○", "△") '一致をチェック:7－2 動機付け支援終了者数が総括表と異なる場合⇒Warning
                    HJERRW(50, OUTCNT) = If(dr("tb1_J0081") + 0 <> 0 And dr("tb1_J0082") + 0 <> 0, "EJ72245", "") 'Add  'チェック処理コード
                    HJERRW(130, OUTCNT) = Val(dr("tb1_J0081") + 0).ToString("#,0") '（ファイル、チェック）値:7－3 積極的支援終了者数
                    HJERRW(210, OUTCNT) = Val(dr("tb1_J0082") + 0).ToString("#,0") '（総括表）値:7－3 積極的支援終了者数
                    HJERRW(290, OUTCNT) = If(dr("tb1_J0081") + 0 > dr("tb1_J0082") + 0, "○", "△") '一致をチェック:7－3 積極的支援終了者数が総括表と異なる場合⇒Warning
                    HJERRW(51, OUTCNT) = If(dr("tb1_J0091") + 0 <> 0 And dr("tb1_J0092") + 0 <> 0, "EJ72246", "") 'Add  'チェック処理コード
                    HJERRW(131, OUTCNT) = Val(dr("tb1_J0091") + 0).ToString("#,0") '（ファイル、チェック）値:7－4 動機付け支援終了者数
                    HJERRW(211, OUTCNT) = Val(dr("tb1_J0092") + 0).ToString("#,0") '（総括表）値:7－4 動機付け支援終了者数
                    HJERRW(291, OUTCNT) = If(dr("tb1_J0091") + 0 > dr("tb1_J0092") + 0, "○", "△") '一致をチェック:7－4 動機付け支援終了者数が総括表と異なる場合⇒Warning
                    HJERRW(52, OUTCNT) = If(dr("tb1_J0101") + 0 <> 0 And dr("tb1_J0102") + 0 <> 0, "EJ72247", "") 'Add  'チェック処理コード
                    HJERRW(132, OUTCNT) = Val(dr("tb1_J0101") + 0).ToString("#,0") '（ファイル、チェック）値:8－2 動機付け支援終了者数
                    HJERRW(212, OUTCNT) = Val(dr("tb1_J0102") + 0).ToString("#,0") '（総括表）値:8－2 動機付け支援終了者数
                    HJERRW(292, OUTCNT) = If(dr("tb1_J0101") + 0 > dr("tb1_J0102") + 0, "○", "△") '一致をチェック:8－2 動機付け支援終了者数が総括表と異なる場合⇒Warning
                    HJERRW(53, OUTCNT) = If(dr("tb1_J0111") + 0 <> 0 And dr("tb1_J0112") + 0 <> 0, "EJ72248", "") 'Add  'チェック処理コード
                    HJERRW(133, OUTCNT) = Val(dr("tb1_J0111") + 0).ToString("#,0") '（ファイル、チェック）値:8－2 動機付け支援終了者数
                    HJERRW(213, OUTCNT) = Val(dr("tb1_J0112") + 0).ToString("#,0") '（総括表）値:8－2 動機付け支援終了者数
                    HJERRW(293, OUTCNT) = If(dr("tb1_J0111") + 0 > dr("tb1_J0112") + 0, "○", "△") '一致をチェック:8－2 動機付け支援終了者数が総括表と異なる場合⇒Warning
                    HJERRW(54, OUTCNT) = "EJ72249" ''Add    'チェック処理コード
                    HJERRW(134, OUTCNT) = Val(dr("tb1_J0191") + 0).ToString("#,0") '（ファイル、チェック）値:9 特定保健指導対象者数
                    ' The comparison value is the sum of four tb1 columns from the same row. The
                    ' trailing + 0 keeps the late-bound arithmetic numeric.
                    HJERRW(214, OUTCNT) = Val(dr("tb1_J0061") + dr("tb1_J0121") + dr("tb1_J0151") + dr("tb1_J0181") + 0).ToString("#,0") '（総括表）値:9 特定保健指導対象者数
                    ' A mismatch with the four-part sum is an error (×). Example: J0061 = 10,
                    ' J0121 = 5, J0151 = 3 and J0181 = 2 require J0191 = 20.
                    HJERRW(294, OUTCNT) = If(dr("tb1_J0191") + 0 = dr("tb1_J0061") + dr("tb1_J0121") + dr("tb1_J0151") + dr("tb1_J0181") + 0, "○", "×") '一致をチェック:9 特定保健指導対象者数が総括表と異なる場合⇒Error
                    HJERRW(55, OUTCNT) = "EJ72250" 'チェック処理コード
                    HJERRW(135, OUTCNT) = Val(dr("tb1_J0192") + 0).ToString("#,0") '（ファイル、チェック）値:9－2 特定保健指導終了者数
                    ' Same rule for completion counts: J0192 must equal J0062 + J0122 + J0152 +
                    ' J0182.
                    HJERRW(215, OUTCNT) = Val(dr("tb1_J0062") + dr("tb1_J0122") + dr("tb1_J0152") + dr("tb1_J0182") + 0).ToString("#,0") '（総括表）値:9－2 特定保健指導終了者数
                    HJERRW(295, OUTCNT) = If(dr("tb1_J0192") + 0 = dr("tb1_J0062") + dr("tb1_J0122") + dr("tb1_J0152") + dr("tb1_J0182") + 0, "○", "×") '一致をチェック:9－2 特定保健指導終了者数が総括表と異なる場合⇒Error
                    HJERRW(56, OUTCNT) = "EJ72251" 'チェック処理コード
                    HJERRW(136, OUTCNT) = Val(dr("tb1_J0133") + 0).ToString("#,0") '（ファイル、チェック）値:（再掲）特定保険指導2(終了者)
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0") '（総括表）値:（再掲）特定保険指導2(終了者)
                    HJERRW(296, OUTCNT) = If(dr("tb1_J0133") + 0 >= 0, "○", "△") '一致をチェック:（再掲）特定保険指導2(終了者)が総括表と異なる場合⇒Warning
                    HJERRW(57, OUTCNT) = "EJ72252" ''Add    'チェック処理コード
                    HJERRW(137, OUTCNT) = Val(dr("tb1_J0143") + 0).ToString("#,0") '（ファイル、チェック）値:電子申請
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0") '（総括表）値:電子申請
                    HJERRW(297, OUTCNT) = If(dr("tb1_J0143") + 0 >= 0, "○", "△") '一致をチェック:電子申請が総括表と異なる場合⇒Warning
                    HJERRW(58, OUTCNT) = "EJ72253" ''Add    'チェック処理コード
                    HJERRW(138, OUTCNT) = Val(dr("tb1_J0163") + 0).ToString("#,0") '（ファイル、チェック）値:電子申請
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0") '（総括表）値:電子申請
                    HJERRW(298, OUTCNT) = If(dr("tb1_J0163") + 0 >= 0, "○", "△") '一致をチェック:電子申請が総括表と異なる場合⇒Warning
                    HJERRW(59, OUTCNT) = "EJ72254" ''Add    'チェック処理コード
                    HJERRW(139, OUTCNT) = Val(dr("tb1_J0173") + 0).ToString("#,0") '（ファイル、チェック）値:電子申請
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0") '（総括表）値:電子申請
                    HJERRW(299, OUTCNT) = If(dr("tb1_J0173") + 0 >= 0, "○", "△") '一致をチェック:電子申請が総括表と異なる場合⇒Warning
                    HJERRW(60, OUTCNT) = "EJ72255" ''Add    'チェック処理コード
                    HJERRW(140, OUTCNT) = Val(dr("tb1_J0131") + 0).ToString("#,0") '（ファイル、チェック）値:（再掲）介入支援数
                    HJERRW(220, OUTCNT) = Val(dr("tb1_J0137") + 0).ToString("#,0") '（総括表）値:（再掲）介入支援数
                    HJERRW(300, OUTCNT) = If(dr("tb1_J0131") + 0 >= dr("tb1_J0137") + 0, "○", "△") '一致をチェック:（再掲）介入支援数が総括表と異なる場合⇒Warning
                    HJERRW(61, OUTCNT) = "EJ72256" ''Add    'チェック処理コード
                    HJERRW(141, OUTCNT) = Val(dr("tb1_J0141") + 0).ToString("#,0") '（ファイル、チェック）値:電子申請
                    HJERRW(221, OUTCNT) = Val(dr("tb1_J0147") + 0).ToString("#,0") '（総括表）値:電子申請
                    HJERRW(301, OUTCNT) = If(dr("tb1_J0141") + 0 >= dr("tb1_J0147") + 0, "○", "△") '一致をチェック:電子申請が総括表と異なる場合⇒Warning
                    HJERRW(62, OUTCNT) = "EJ72257" ''Add    'チェック処理コード
                    HJERRW(142, OUTCNT) = Val(dr("tb1_J0161") + 0).ToString("#,0") '（ファイル、チェック）値:10．保健指導レベル化:追加的リスク保有者へのリスク低減支援
                    HJERRW(222, OUTCNT) = Val(dr("tb1_J0167") + 0).ToString("#,0") '（総括表）値:10．保健指導レベル化:追加的リスク保有者へのリスク低減支援
                    HJERRW(302, OUTCNT) = If(dr("tb1_J0161") + 0 >= dr("tb1_J0167") + 0, "○", "△") '一致をチェック:10．保健指導レベル化:追加的リスク保有者へのリスク低減支援が総括表と異なる場合⇒Warning
                    HJERRW(63, OUTCNT) = "EJ72258" ''Add    'チェック処理コード
                    HJERRW(143, OUTCNT) = Val(dr("tb1_J0171") + 0).ToString("#,0") '（ファイル、チェック）値:11．電子申請数（再掲）
                    HJERRW(223, OUTCNT) = Val(dr("tb1_J0177") + 0).ToString("#,0") '（総括表）値:11．電子申請数（再掲）
                    HJERRW(303, OUTCNT) = If(dr("tb1_J0171") + 0 >= dr("tb1_J0177") + 0, "○", "△") '一致をチェック:11．電子申請数（再掲）が総括表と異なる場合⇒Warning
                    ' HCD 1–299 gets code EJ72259, and HCD 300–887 gets EJ72260. Both variants are
                    ' always computed and marked, but only the one matching the insurer's range
                    ' carries a check code.
                    HJERRW(64, OUTCNT) = If(dr("tb1_HCD") >= 1 And dr("tb1_HCD") <= 299, "EJ72259", "") 'Add  'チェック処理コード
                    ' The file-side total adds the seven tb1 implementation-count columns J0012,
                    ' J0022, J0032, J0042, J0052, J0162 and J0172.
                    HJERRW(144, OUTCNT) = Val(dr("tb1_J0012") + dr("tb1_J0022") + dr("tb1_J0032") + dr("tb1_J0042") + dr("tb1_J0052") + dr("tb1_J0162") + dr("tb1_J0172") + 0).ToString("#,0") '（ファイル、チェック）値:合計（特定健診等実施回数の合計）
                    ' For codes 1 to 299, the expected total is W40 (tb3_J7012W) alone.
                    HJERRW(224, OUTCNT) = Val(W40 + 0).ToString("#,0") '（総括表）値:合計（特定健診等実施回数の合計）
                    HJERRW(304, OUTCNT) = If(dr("tb1_J0012") + dr("tb1_J0022") + dr("tb1_J0032") + dr("tb1_J0042") + dr("tb1_J0052") + dr("tb1_J0162") + dr("tb1_J0172") + 0 = W40 + 0, "○", "×") '一致をチェック:合計（特定健診等実施回数の合計）が総括表と異なる場合⇒Error
                    HJERRW(65, OUTCNT) = If(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, "EJ72260", "") 'Add  'チェック処理コード
                    HJERRW(145, OUTCNT) = Val(dr("tb1_J0012") + dr("tb1_J0022") + dr("tb1_J0032") + dr("tb1_J0042") + dr("tb1_J0052") + dr("tb1_J0162") + dr("tb1_J0172") + 0).ToString("#,0") '（ファイル、チェック）値:合計（特定健診等実施回数の合計）
                    ' For codes 300 to 887, the tb4 part W41 is subtracted. For example, W40 = 500
                    ' and W41 = 20 give an expected total of 480.
                    HJERRW(225, OUTCNT) = Val(W40 - W41 + 0).ToString("#,0") '（総括表）値:合計（特定健診等実施回数の合計）
                    HJERRW(305, OUTCNT) = If(dr("tb1_J0012") + dr("tb1_J0022") + dr("tb1_J0032") + dr("tb1_J0042") + dr("tb1_J0052") + dr("tb1_J0162") + dr("tb1_J0172") + 0 = W40 - W41 + 0, "○", "×") '一致をチェック:合計（特定健診等実施回数の合計）が総括表と異なる場合⇒Error
                    HJERRW(66, OUTCNT) = If(dr("tb1_HCD") >= 1 And dr("tb1_HCD") <= 299, "EJ72261", "") 'Add  'チェック処理コード
                    ' Ybf(34) is still a String here. With Option Strict Off, the late-bound +
                    ' adds it numerically to the column values, so a "0" default contributes 0.
                    HJERRW(146, OUTCNT) = Val(dr("tb1_J0017") + dr("tb1_J0027") + dr("tb1_J0037") + dr("tb1_J0047") + dr("tb1_J0057") + dr("tb1_J0137") + dr("tb1_J0147") + dr("tb1_J0167") + dr("tb1_J0177") + Ybf(34) + 0).ToString("#,0") '（ファイル、チェック）値:合計（対象者数(再掲)医療機関非受診者(服薬中)）
                    HJERRW(226, OUTCNT) = Val(W42 + 0).ToString("#,0") '（総括表）値:合計（対象者数(再掲)医療機関非受診者(服薬中)）
                    ' Although a failure is marked ×, this check and EJ72262 pass whenever the
                    ' file-side total is greater than or equal to the comparison value, not only
                    ' when the two are equal.
                    HJERRW(306, OUTCNT) = If(dr("tb1_J0017") + dr("tb1_J0027") + dr("tb1_J0037") + dr("tb1_J0047") + dr("tb1_J0057") + dr("tb1_J0137") + dr("tb1_J0147") + dr("tb1_J0167") + dr("tb1_J0177") + Ybf(34) + 0 >= W42 + 0, "○", "×") '一致をチェック:合計（対象者数(再掲)医療機関非受診者(服薬中)）が総括表と異なる場合⇒Error
                    HJERRW(67, OUTCNT) = If(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, "EJ72262", "") 'Add  'チェック処理コード
                    HJERRW(147, OUTCNT) = Val(dr("tb1_J0017") + dr("tb1_J0027") + dr("tb1_J0037") + dr("tb1_J0047") + dr("tb1_J0057") + dr("tb1_J0137") + dr("tb1_J0147") + dr("tb1_J0167") + dr("tb1_J0177") + Ybf(34) + 0).ToString("#,0") '（ファイル、チェック）値:合計（対象者数(再掲)医療機関非受診者(服薬中)）
                    ' W42 is tb6_J2019 and W43 is tb4_J0699. W43 is subtracted only in this
                    ' 300–887 variant.
                    HJERRW(227, OUTCNT) = Val(W42 - W43 + 0).ToString("#,0") '（総括表）値:合計（対象者数(再掲)医療機関非受診者(服薬中)）
                    HJERRW(307, OUTCNT) = If(dr("tb1_J0017") + dr("tb1_J0027") + dr("tb1_J0037") + dr("tb1_J0047") + dr("tb1_J0057") + dr("tb1_J0137") + dr("tb1_J0147") + dr("tb1_J0167") + dr("tb1_J0177") + Ybf(34) + 0 >= W42 - W43 + 0, "○", "×") '一致をチェック:合計（対象者数(再掲)医療機関非受診者(服薬中)）が総括表と異なる場合⇒Error
                    HJERRW(68, OUTCNT) = If(dr("tb1_HCD") >= 1 And dr("tb1_HCD") <= 299, "EJ72263", "") 'Add  'チェック処理コード
                    ' File-side total of the five age-40s completion columns J0072, J0082, J0092,
                    ' J0102 and J0112. It is compared with W44 (tb3_J7022W) for codes 1–299, and
                    ' with W44 − W45 for codes 300–887.
                    HJERRW(148, OUTCNT) = Val(dr("tb1_J0072") + dr("tb1_J0082") + dr("tb1_J0092") + dr("tb1_J0102") + dr("tb1_J0112") + 0).ToString("#,0") '（ファイル、チェック）値:［うち40歳代(再掲)］特定保健指導終了者数or特定保険指導2(終了者)or電子申請
                    HJERRW(228, OUTCNT) = Val(W44 + 0).ToString("#,0") '（総括表）値:［うち40歳代(再掲)］特定保健指導終了者数or特定保険指導2(終了者)or電子申請
                    HJERRW(308, OUTCNT) = If(dr("tb1_J0072") + dr("tb1_J0082") + dr("tb1_J0092") + dr("tb1_J0102") + dr("tb1_J0112") + 0 = W44 + 0, "○", "×") '一致をチェック:［うち40歳代(再掲)］特定保健指導終了者数or特定保険指導2(終了者)or電子申請が総括表と異なる場合⇒Error
                    HJERRW(69, OUTCNT) = If(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, "EJ72264", "") 'Add  'チェック処理コード
                    HJERRW(149, OUTCNT) = Val(dr("tb1_J0072") + dr("tb1_J0082") + dr("tb1_J0092") + dr("tb1_J0102") + dr("tb1_J0112") + 0).ToString("#,0") '（ファイル、チェック）値:［うち40歳代(再掲)］特定保健指導終了者数or特定保険指導2(終了者)or電子申請
                    HJERRW(229, OUTCNT) = Val(W44 - W45 + 0).ToString("#,0") '（総括表）値:［うち40歳代(再掲)］特定保健指導終了者数or特定保険指導2(終了者)or電子申請
                    HJERRW(309, OUTCNT) = If(dr("tb1_J0072") + dr("tb1_J0082") + dr("tb1_J0092") + dr("tb1_J0102") + dr("tb1_J0112") + 0 = W44 - W45 + 0, "○", "×") '一致をチェック:［うち40歳代(再掲)］特定保健指導終了者数or特定保険指導2(終了者)or電子申請が総括表と異なる場合⇒Error
                    HJERRW(70, OUTCNT) = If(dr("tb1_HCD") >= 1 And dr("tb1_HCD") <= 299, "EJ72265", "") 'Add  'チェック処理コード
                    ' The sum of J0132 and J0142 is compared with W46 (tb3_J7062W), minus W47
                    ' (tb4_J3053W) in the 300–887 variant.
                    HJERRW(150, OUTCNT) = Val(dr("tb1_J0132") + dr("tb1_J0142") + 0).ToString("#,0") '（ファイル、チェック）値:11の計(疾病未治療者数＋疾病治療中数)
                    HJERRW(230, OUTCNT) = Val(W46 + 0).ToString("#,0") '（総括表）値:11の計(疾病未治療者数＋疾病治療中数)
                    HJERRW(310, OUTCNT) = If(dr("tb1_J0132") + dr("tb1_J0142") + 0 = W46 + 0, "○", "×") '一致をチェック:11の計(疾病未治療者数＋疾病治療中数)が総括表と異なる場合⇒Error
                    HJERRW(71, OUTCNT) = If(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, "EJ72266", "") 'Add  'チェック処理コード
                    HJERRW(151, OUTCNT) = Val(dr("tb1_J0132") + dr("tb1_J0142") + 0).ToString("#,0") '（ファイル、チェック）値:11の計(疾病未治療者数＋疾病治療中数)
                    HJERRW(231, OUTCNT) = Val(W46 - W47 + 0).ToString("#,0") '（総括表）値:11の計(疾病未治療者数＋疾病治療中数)
                    HJERRW(311, OUTCNT) = If(dr("tb1_J0132") + dr("tb1_J0142") + 0 = W46 - W47 + 0, "○", "×") '一致をチェック:11の計(疾病未治療者数＋疾病治療中数)が総括表と異なる場合⇒Error
                    ' Ratio checks get a code only when the divisor is non-zero, matching the case
                    ' where W1 is computed rather than set to 0.
                    HJERRW(72, OUTCNT) = If(dr("tb1_J0011") <> 0, "EJ72267", "")
                    HJERRW(152, OUTCNT) = Val(W1 + 0).ToString("#,0.00") '(=J0012/J0011)
                    ' The band text is for display only. The test below accepts 0.80 up to but not
                    ' including 1.00, so after rounding to two decimals, 0.99 is the highest
                    ' passing value.
                    HJERRW(232, OUTCNT) = "0.80 ～ 0.99"
                    ' Values below 0.80, or 1.00 and above, give △ (warning). A ratio left at 0
                    ' because the divisor was 0 also gets △, but its check code is blank.
                    HJERRW(312, OUTCNT) = If(W1 + 0 >= 0.8 And W1 + 0 < 1.0, "○", "△")
                    HJERRW(73, OUTCNT) = If(dr("tb1_J0021") <> 0, "EJ72268", "")
                    HJERRW(153, OUTCNT) = Val(W2 + 0).ToString("#,0.00") '(=J0022/J0021)
                    HJERRW(233, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(313, OUTCNT) = If(W2 + 0 >= 0.8 And W2 + 0 < 1.0, "○", "△")
                    HJERRW(74, OUTCNT) = If(dr("tb1_J0031") <> 0, "EJ72269", "")
                    HJERRW(154, OUTCNT) = Val(W3 + 0).ToString("#,0.00") '(=J0032/J0031)
                    HJERRW(234, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(314, OUTCNT) = If(W3 + 0 >= 0.8 And W3 + 0 < 1.0, "○", "△")
                    HJERRW(75, OUTCNT) = If(dr("tb1_J0041") <> 0, "EJ72270", "")
                    HJERRW(155, OUTCNT) = Val(W4 + 0).ToString("#,0.00") '(=J0042/J0041)
                    HJERRW(235, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(315, OUTCNT) = If(W4 + 0 >= 0.8 And W4 + 0 < 1.0, "○", "△")
                    HJERRW(76, OUTCNT) = If(dr("tb1_J0051") <> 0, "EJ72271", "")
                    HJERRW(156, OUTCNT) = Val(W5 + 0).ToString("#,0.00") '(=J0052/J0051)
                    HJERRW(236, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(316, OUTCNT) = If(W5 + 0 >= 0.8 And W5 + 0 < 1.0, "○", "△")
                    ' Slots 77 to 81 (the codes between EJ72271 and EJ72277) are left empty. The
                    ' ratio series resumes at slot 82 with W6 to W9.
                    HJERRW(77, OUTCNT) = ""
                    HJERRW(157, OUTCNT) = ""
                    HJERRW(237, OUTCNT) = ""
                    HJERRW(317, OUTCNT) = ""
                    HJERRW(78, OUTCNT) = ""
                    HJERRW(158, OUTCNT) = ""
                    HJERRW(238, OUTCNT) = ""
                    HJERRW(318, OUTCNT) = ""
                    HJERRW(79, OUTCNT) = ""
                    HJERRW(159, OUTCNT) = ""
                    HJERRW(239, OUTCNT) = ""
                    HJERRW(319, OUTCNT) = ""
                    HJERRW(80, OUTCNT) = ""
                    HJERRW(160, OUTCNT) = ""
                    HJERRW(240, OUTCNT) = ""
                    HJERRW(320, OUTCNT) = ""
                    HJERRW(81, OUTCNT) = ""
                    HJERRW(161, OUTCNT) = ""
                    HJERRW(241, OUTCNT) = ""
                    HJERRW(321, OUTCNT) = ""
                    ' Same band test as slots 72 to 76, applied to tb1 groups ⑦, ⑧, ⑩ and ⑪, whose
                    ' ratios were computed into W6 to W9.
                    HJERRW(82, OUTCNT) = If(dr("tb1_J0131") <> 0, "EJ72277", "")
                    HJERRW(162, OUTCNT) = Val(W6 + 0).ToString("#,0.00") '(=J0132/J0131)
                    HJERRW(242, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(322, OUTCNT) = If(W6 + 0 >= 0.8 And W6 + 0 < 1.0, "○", "△")
                    HJERRW(83, OUTCNT) = If(dr("tb1_J0141") <> 0, "EJ72278", "")
                    HJERRW(163, OUTCNT) = Val(W7 + 0).ToString("#,0.00") '(=J0142/J0141)
                    HJERRW(243, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(323, OUTCNT) = If(W7 + 0 >= 0.8 And W7 + 0 < 1.0, "○", "△")
                    HJERRW(84, OUTCNT) = If(dr("tb1_J0161") <> 0, "EJ72279", "")
                    HJERRW(164, OUTCNT) = Val(W8 + 0).ToString("#,0.00") '(=J0162/J0161)
                    HJERRW(244, OUTCNT) = "0.80 ～ 0.99"
                    HJERRW(324, OUTCNT) = If(W8 + 0 >= 0.8 And W8 + 0 < 1.0, "○", "△")
                    HJERRW(85, OUTCNT) = If(dr("tb1_J0171") <> 0, "EJ72280", "")
                    HJERRW(165, OUTCNT) = Val(W9 + 0).ToString("#,0.00") '(=J0172/J0171)
                    HJERRW(245, OUTCNT) = "0.80 ～ 0.99"
                    ' This is the last row written for the column (325). Rows 326 to 400 are not
                    ' written by this method.
                    HJERRW(325, OUTCNT) = If(W9 + 0 >= 0.8 And W9 + 0 < 1.0, "○", "△")
                End While
            End If
            ' Disposing and clearing the reference here lets the Finally block skip a second
            ' Dispose on the normal path.
            dr.Dispose()
            dr = Nothing

        Catch ex As Exception
            ' Every failure is wrapped with the method name prefixed to the message and the
            ' original exception kept as InnerException. Columns already appended to HJERRW before
            ' the failure remain, and OUTCNT keeps its advanced value.
            Throw New Exception("J07022CHK " + ex.Message, ex)

        Finally
            ' dr is still set only when an exception left the reader open; this closes it in that
            ' case.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        ' Reached only without an exception, so the method's return value is always True.
        rtn = True
        Return rtn
    End Function

End Class
