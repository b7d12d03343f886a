' Rebuilds the amount columns of selected JISK042 rows from figures held in JISY012 and JISY21,
' one row at a time. JK45更 selects rows for the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. For
' each row it fetches the source figures through Refer2, keyed by that row's NENDO, TCD and HCD.
' It then derives four group subtotals and a grand total, and writes them back with one UPDATE per
' row keyed by PKSEQ. The same statement refreshes the address columns J0151 and J0152 from 保険者マスタ
' through Refer. The reader stays open while those updates run, and it is disposed whether the
' loop finishes or fails.
Imports System.Data.Odbc
Imports System.Web

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 picks the row set. With 0, only the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is processed. With 1,
    ''' every HCD whose 保険者マスタ SEL is 1 is processed. Any other value matches neither branch of the
    ''' filter, so nothing is updated and True is still returned. The result is True once all
    ''' matching rows are rewritten; a failure surfaces as an exception, never as False.
    ''' </summary>
    Public Function JK45更(gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim retBln As Boolean = False
        Dim sql As String

        ' Each column gets a tb1_ alias, and the loop reads values back by these aliases. Renaming
        ' an alias here means renaming its dr(...) lookup below as well.
        sql = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J0002 as tb1_J0002"
        sql &= ",tb1.J0003 as tb1_J0003"
        sql &= ",tb1.J0004 as tb1_J0004"
        sql &= ",tb1.J0151 as tb1_J0151"
        sql &= ",tb1.J0152 as tb1_J0152"
        sql &= ",tb1.J0153 as tb1_J0153"
        sql &= ",tb1.J0154 as tb1_J0154"
        sql &= ",tb1.J0011 as tb1_J0011"
        sql &= ",tb1.J0012 as tb1_J0012"
        sql &= ",tb1.J0013 as tb1_J0013"
        sql &= ",tb1.J0014 as tb1_J0014"
        sql &= ",tb1.J0021 as tb1_J0021"
        sql &= ",tb1.J0022 as tb1_J0022"
        sql &= ",tb1.J0023 as tb1_J0023"
        sql &= ",tb1.J0024 as tb1_J0024"
        sql &= ",tb1.J0031 as tb1_J0031"
        sql &= ",tb1.J0032 as tb1_J0032"
        sql &= ",tb1.J0033 as tb1_J0033"
        sql &= ",tb1.J0034 as tb1_J0034"
        sql &= ",tb1.J0041 as tb1_J0041"
        sql &= ",tb1.J0042 as tb1_J0042"
        sql &= ",tb1.J0043 as tb1_J0043"
        sql &= ",tb1.J0044 as tb1_J0044"
        sql &= ",tb1.J0081 as tb1_J0081"
        sql &= ",tb1.J0082 as tb1_J0082"
        sql &= ",tb1.J0083 as tb1_J0083"
        sql &= ",tb1.J0084 as tb1_J0084"
        sql &= ",tb1.J0091 as tb1_J0091"
        sql &= ",tb1.J0092 as tb1_J0092"
        sql &= ",tb1.J0093 as tb1_J0093"
        sql &= ",tb1.J0094 as tb1_J0094"
        sql &= ",tb1.J0101 as tb1_J0101"
        sql &= ",tb1.J0102 as tb1_J0102"
        sql &= ",tb1.J0103 as tb1_J0103"
        sql &= ",tb1.J0104 as tb1_J0104"
        sql &= ",tb1.J0111 as tb1_J0111"
        sql &= ",tb1.J0112 as tb1_J0112"
        sql &= ",tb1.J0113 as tb1_J0113"
        sql &= ",tb1.J0114 as tb1_J0114"
        sql &= ",tb1.J0121 as tb1_J0121"
        sql &= ",tb1.J0122 as tb1_J0122"
        sql &= ",tb1.J0123 as tb1_J0123"
        sql &= ",tb1.J0124 as tb1_J0124"
        sql &= ",tb1.J0131 as tb1_J0131"
        sql &= ",tb1.J0132 as tb1_J0132"
        sql &= ",tb1.J0133 as tb1_J0133"
        sql &= ",tb1.J0134 as tb1_J0134"
        sql &= ",tb1.J0181 as tb1_J0181"
        sql &= ",tb1.J0182 as tb1_J0182"
        sql &= ",tb1.J0183 as tb1_J0183"
        sql &= ",tb1.J0184 as tb1_J0184"
        sql &= ",tb1.J0191 as tb1_J0191"
        sql &= ",tb1.J0192 as tb1_J0192"
        sql &= ",tb1.J0193 as tb1_J0193"
        sql &= ",tb1.J0194 as tb1_J0194"
        sql &= ",tb1.J0201 as tb1_J0201"
        sql &= ",tb1.J0202 as tb1_J0202"
        sql &= ",tb1.J0203 as tb1_J0203"
        sql &= ",tb1.J0204 as tb1_J0204"
        sql &= ",tb1.SEL as tb1_SEL"
        sql &= ",tb1.CDATE as tb1_CDATE"
        sql &= " from JISK042 as tb1"
        ' NENDO is compared as a quoted string, while TCD, HCD and gikbn1 are spliced in as bare
        ' numbers. Because gikbn1 is compared with a constant inside the SQL, only one OR branch
        ' can ever be true. The subselect must yield at most one SEL per TCD/HCD pair. In both
        ' modes HCD must also lie in 300..887 inclusive, so gikbn1 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 900
        ' selects nothing.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
               " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
               "  and  (" &
               "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
               "  and   " & gikbn1.ToString & " = 0) " &
               "or ( " &
               "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " &
               " and   " & gikbn1.ToString & "= 1)" &
               ")" &
               "  and  tb1.HCD between 300 and 887 "

        Try
            dr = db.ExecuteSql2(sql)

            ' When no row matches, the loop is skipped and the call still counts as success.
            If dr.HasRows Then

                Do While dr.Read() = True

                    ' TCD and HCD are kept to key the 保険者マスタ address lookups. NULL text columns
                    ' are turned into "", so they are written back as empty strings rather than
                    ' NULL.
                    Dim R_TCD As Decimal = CType(dr("tb1_TCD"), Decimal)
                    Dim R_HCD As Decimal = CType(dr("tb1_HCD"), Decimal)
                    Dim R_J0002 As String = If(IsDBNull(dr("tb1_J0002")) = True, "", dr("tb1_J0002"))
                    Dim R_J0003 As String = If(IsDBNull(dr("tb1_J0003")) = True, "", dr("tb1_J0003"))
                    Dim R_J0153 As String = If(IsDBNull(dr("tb1_J0153")) = True, "", dr("tb1_J0153"))
                    Dim R_J0154 As String = If(IsDBNull(dr("tb1_J0154")) = True, "", dr("tb1_J0154"))

                    ' The figures form four groups built the same way, each with slots 1 to 4. The
                    ' 3x, 9x, 12x and 19x slots come from JISY012. The 4x, 10x, 13x and 20x slots
                    ' come from JISY21. The 2x, 8x, 11x and 18x slots hold the group totals.
                    Dim R_J0021 As Decimal
                    Dim R_J0022 As Decimal
                    Dim R_J0023 As Decimal
                    Dim R_J0024 As Decimal

                    Dim R_J0031 As Decimal
                    Dim R_J0032 As Decimal
                    Dim R_J0033 As Decimal
                    Dim R_J0034 As Decimal

                    Dim R_J0041 As Decimal
                    Dim R_J0042 As Decimal
                    Dim R_J0043 As Decimal
                    Dim R_J0044 As Decimal

                    Dim R_J0081 As Decimal
                    Dim R_J0082 As Decimal
                    Dim R_J0083 As Decimal
                    Dim R_J0084 As Decimal

                    Dim R_J0091 As Decimal
                    Dim R_J0092 As Decimal
                    Dim R_J0093 As Decimal
                    Dim R_J0094 As Decimal

                    Dim R_J0101 As Decimal
                    Dim R_J0102 As Decimal
                    Dim R_J0103 As Decimal
                    Dim R_J0104 As Decimal

                    Dim R_J0111 As Decimal
                    Dim R_J0112 As Decimal
                    Dim R_J0113 As Decimal
                    Dim R_J0114 As Decimal

                    Dim R_J0121 As Decimal
                    Dim R_J0122 As Decimal
                    Dim R_J0123 As Decimal
                    Dim R_J0124 As Decimal

                    Dim R_J0131 As Decimal
                    Dim R_J0132 As Decimal
                    Dim R_J0133 As Decimal
                    Dim R_J0134 As Decimal

                    Dim R_J0181 As Decimal
                    Dim R_J0182 As Decimal
                    Dim R_J0183 As Decimal
                    Dim R_J0184 As Decimal

                    Dim R_J0191 As Decimal
                    Dim R_J0192 As Decimal
                    Dim R_J0193 As Decimal
                    Dim R_J0194 As Decimal

                    Dim R_J0201 As Decimal
                    Dim R_J0202 As Decimal
                    Dim R_J0203 As Decimal
                    Dim R_J0204 As Decimal

                    ' First group, JISY012 part: J0081..J0084 of the same NENDO, TCD and HCD go
                    ' unchanged into R_J0031..R_J0034. The lookup condition is rebuilt from the
                    ' current reader row for every call.
                    R_J0031 = Refer2("JISY012", "J0081", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    R_J0032 = Refer2("JISY012", "J0082", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    R_J0033 = Refer2("JISY012", "J0083", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    R_J0034 = Refer2("JISY012", "J0084", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    ' JISY21 values are scaled by 1000, so J0051 = 5 gives R_J0041 = 5000. Only
                    ' slots 1, 2 and 4 are fetched; slot 3 (R_J0043) is derived further down from
                    ' slots 1 and 2.
                    R_J0041 = Refer2("JISY21", "J0051", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") * 1000
                    R_J0042 = Refer2("JISY21", "J0061", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") * 1000
                    R_J0044 = Refer2("JISY21", "J0071", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") * 1000

                    ' Second group: JISY012 J0121..J0124 fill the 9x slots, and JISY21 J0053,
                    ' J0063 and J0073 (×1000) fill slots 101, 102 and 104.
                    R_J0091 = Refer2("JISY012", "J0121", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    R_J0092 = Refer2("JISY012", "J0122", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    R_J0093 = Refer2("JISY012", "J0123", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    R_J0094 = Refer2("JISY012", "J0124", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    R_J0101 = Refer2("JISY21", "J0053", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") * 1000
                    R_J0102 = Refer2("JISY21", "J0063", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") * 1000
                    R_J0104 = Refer2("JISY21", "J0073", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") * 1000

                    ' Third group: JISY012 J0141..J0144 fill the 12x slots, and JISY21 J0054,
                    ' J0064 and J0074 (×1000) fill slots 131, 132 and 134.
                    R_J0121 = Refer2("JISY012", "J0141", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    R_J0122 = Refer2("JISY012", "J0142", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    R_J0123 = Refer2("JISY012", "J0143", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    R_J0124 = Refer2("JISY012", "J0144", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    R_J0131 = Refer2("JISY21", "J0054", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") * 1000
                    R_J0132 = Refer2("JISY21", "J0064", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") * 1000
                    R_J0134 = Refer2("JISY21", "J0074", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") * 1000

                    ' Fourth group: JISY012 J0171..J0174 fill the 19x slots, and JISY21 J0056,
                    ' J0066 and J0076 (×1000) fill slots 201, 202 and 204.
                    R_J0191 = Refer2("JISY012", "J0171", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    R_J0192 = Refer2("JISY012", "J0172", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    R_J0193 = Refer2("JISY012", "J0173", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    R_J0194 = Refer2("JISY012", "J0174", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    R_J0201 = Refer2("JISY21", "J0056", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") * 1000
                    R_J0202 = Refer2("JISY21", "J0066", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") * 1000
                    R_J0204 = Refer2("JISY21", "J0076", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") * 1000

                    ' In each group, total slots 1, 2 and 4 are plain sums of the JISY012 figure
                    ' and the scaled JISY21 figure. For example, R_J0031 = 100 and R_J0041 = 5000
                    ' give R_J0021 = 5100.
                    R_J0021 = R_J0031 + R_J0041
                    R_J0022 = R_J0032 + R_J0042
                    R_J0024 = R_J0034 + R_J0044
                    ' Slot 3 of the JISY21 part is the excess of slot 1 over slot 2, floored at 0.
                    ' With R_J0041 = 5000 and R_J0042 = 3000 it is 2000; with 3000 and 5000 it is
                    ' 0, so it is never negative.
                    If R_J0041 > R_J0042 Then
                        R_J0043 = R_J0041 - R_J0042
                    Else
                        R_J0043 = 0
                    End If
                    ' Total slot 3 adds that floored excess rather than a fetched value. For
                    ' example, R_J0033 = 20 and R_J0043 = 2000 give R_J0023 = 2020.
                    R_J0023 = R_J0033 + R_J0043

                    ' Second group: the same sums, with the floored difference of R_J0101 over
                    ' R_J0102 as slot 103.
                    R_J0081 = R_J0091 + R_J0101
                    R_J0082 = R_J0092 + R_J0102
                    R_J0084 = R_J0094 + R_J0104
                    If R_J0101 > R_J0102 Then
                        R_J0103 = R_J0101 - R_J0102
                    Else
                        R_J0103 = 0
                    End If
                    R_J0083 = R_J0093 + R_J0103

                    ' Third group: the same sums, with the floored difference of R_J0131 over
                    ' R_J0132 as slot 133.
                    R_J0111 = R_J0121 + R_J0131
                    R_J0112 = R_J0122 + R_J0132
                    R_J0114 = R_J0124 + R_J0134
                    If R_J0131 > R_J0132 Then
                        R_J0133 = R_J0131 - R_J0132
                    Else
                        R_J0133 = 0
                    End If
                    R_J0113 = R_J0123 + R_J0133

                    ' Fourth group: the same sums, with the floored difference of R_J0201 over
                    ' R_J0202 as slot 203.
                    R_J0181 = R_J0191 + R_J0201
                    R_J0182 = R_J0192 + R_J0202
                    R_J0184 = R_J0194 + R_J0204
                    If R_J0201 > R_J0202 Then
                        R_J0203 = R_J0201 - R_J0202
                    Else
                        R_J0203 = 0
                    End If
                    R_J0183 = R_J0193 + R_J0203

                    Dim strSql As String
                    strSql = "UPDATE JISK042 SET "
                    ' J0151 and J0152 are overwritten from 保険者マスタ ADD1/ADD2 for the row's TCD and
                    ' HCD, not copied from the row itself. Every text value has its single quotes
                    ' doubled so it stays inside its quoted SQL literal.
                    strSql &= " J0151 =  '" & Replace(Refer("保険者マスタ", "ADD1", "TCD = " & R_TCD & " And HCD = " & R_HCD, ""), "'", "''") & "'"
                    strSql &= ",J0152 =  '" & Replace(Refer("保険者マスタ", "ADD2", "TCD = " & R_TCD & " And HCD = " & R_HCD, ""), "'", "''") & "'"
                    ' J0002, J0003, J0153 and J0154 are written back with the values just read, so
                    ' the only change they can undergo is NULL becoming ''.
                    strSql &= ",J0002 =  '" & Replace(R_J0002, "'", "''") & "'"
                    strSql &= ",J0003 =  '" & Replace(R_J0003, "'", "''") & "'"
                    strSql &= ",J0153 =  '" & Replace(R_J0153, "'", "''") & "'"
                    strSql &= ",J0154 =  '" & Replace(R_J0154, "'", "''") & "'"
                    ' Each grand-total slot J001n is the sum of the four group totals for slot n.
                    ' For example, J0011 = R_J0021 + R_J0111 + R_J0081 + R_J0181, so totals of
                    ' 5100, 0, 0 and 0 give 5100. Numeric values are concatenated without quotes.
                    strSql &= ",J0011 =  " & (R_J0021 + R_J0111 + R_J0081 + R_J0181)
                    strSql &= ",J0012 =  " & (R_J0022 + R_J0112 + R_J0082 + R_J0182)
                    strSql &= ",J0013 =  " & (R_J0023 + R_J0113 + R_J0083 + R_J0183)
                    strSql &= ",J0014 =  " & (R_J0024 + R_J0114 + R_J0084 + R_J0184)
                    ' Every group total and source slot is written, so the stored amounts depend
                    ' only on JISY012, JISY21 and 保険者マスタ, never on the row's previous amounts.
                    ' Rerunning with unchanged sources therefore writes the same values.
                    strSql &= ",J0021 =  " & (R_J0021)
                    strSql &= ",J0022 =  " & (R_J0022)
                    strSql &= ",J0023 =  " & (R_J0023)
                    strSql &= ",J0024 =  " & (R_J0024)
                    strSql &= ",J0031 =  " & (R_J0031)
                    strSql &= ",J0032 =  " & (R_J0032)
                    strSql &= ",J0033 =  " & (R_J0033)
                    strSql &= ",J0034 =  " & (R_J0034)
                    strSql &= ",J0041 =  " & (R_J0041)
                    strSql &= ",J0042 =  " & (R_J0042)
                    strSql &= ",J0043 =  " & (R_J0043)
                    strSql &= ",J0044 =  " & (R_J0044)
                    strSql &= ",J0081 =  " & (R_J0081)
                    strSql &= ",J0082 =  " & (R_J0082)
                    strSql &= ",J0083 =  " & (R_J0083)
                    strSql &= ",J0084 =  " & (R_J0084)
                    strSql &= ",J0091 =  " & (R_J0091)
                    strSql &= ",J0092 =  " & (R_J0092)
                    strSql &= ",J0093 =  " & (R_J0093)
                    strSql &= ",J0094 =  " & (R_J0094)
                    strSql &= ",J0101 =  " & (R_J0101)
                    strSql &= ",J0102 =  " & (R_J0102)
                    strSql &= ",J0103 =  " & (R_J0103)
                    strSql &= ",J0104 =  " & (R_J0104)
                    strSql &= ",J0111 =  " & (R_J0111)
                    strSql &= ",J0112 =  " & (R_J0112)
                    strSql &= ",J0113 =  " & (R_J0113)
                    strSql &= ",J0114 =  " & (R_J0114)
                    strSql &= ",J0121 =  " & (R_J0121)
                    strSql &= ",J0122 =  " & (R_J0122)
                    strSql &= ",J0123 =  " & (R_J0123)
                    strSql &= ",J0124 =  " & (R_J0124)
                    strSql &= ",J0131 =  " & (R_J0131)
                    strSql &= ",J0132 =  " & (R_J0132)
                    strSql &= ",J0133 =  " & (R_J0133)
                    strSql &= ",J0134 =  " & (R_J0134)
                    strSql &= ",J0181 =  " & (R_J0181)
                    strSql &= ",J0182 =  " & (R_J0182)
                    strSql &= ",J0183 =  " & (R_J0183)
                    strSql &= ",J0184 =  " & (R_J0184)
                    strSql &= ",J0191 =  " & (R_J0191)
                    strSql &= ",J0192 =  " & (R_J0192)
                    strSql &= ",J0193 =  " & (R_J0193)
                    strSql &= ",J0194 =  " & (R_J0194)
                    strSql &= ",J0201 =  " & (R_J0201)
                    strSql &= ",J0202 =  " & (R_J0202)
                    strSql &= ",J0203 =  " & (R_J0203)
                    strSql &= ",J0204 =  " & (R_J0204)
                    ' The update is keyed by the PKSEQ read from the current reader row, so each
                    ' pass targets the row it has just read.
                    strSql += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' The update runs while the reader is still open over JISK042. Each row is
                    ' written before the next one is read.
                    db.ExecuteSql(strSql)

                Loop

            End If

            ' This is reached only after the loop finishes for every matching row, including the
            ' case of none.
            retBln = True

        Catch ex As Exception
            ' The error is rethrown with the method name as a prefix, and the original is kept as
            ' InnerException. Nothing here undoes the updates already run for earlier rows.
            Throw New Exception("JK45更 " & ex.Message, ex)
        Finally
            ' dr is still Nothing if the query call itself throws, which is why it is checked
            ' before disposal on both the success and failure paths.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' This can only be True here, because every failure leaves through the Catch as an
        ' exception.
        Return retBln

    End Function

End Class
