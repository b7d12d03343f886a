' Recalculates derived count columns on JISY07011 rows and writes them back one row at a time.
' Each row comes from the current NENDO and TCD globals with DIV 8 and passes the insurer filter.
' Each row is processed in three parallel blocks, for KBN '7224', '7225' and '7226'. Each block
' takes two totals from JISY08K7 through Refer2, plus two nine-column sums from the row itself,
' and combines them into six output columns. Each row gets its own UPDATE keyed on PKSEQ, issued
' while the reader is still being iterated. The reader is disposed in Finally on every path.
Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 picks how insurers are matched: 0 limits the run to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1
    ''' takes every HCD whose 保険者マスタ row has SEL = 1. Any other value makes both OR branches false,
    ''' so no rows match and the method returns True without updating anything. Callers only ever
    ''' see True, because the one failure path rethrows.
    ''' </summary>
    Function J060122更51(gikbn1 As Integer) As Boolean
        ' Declared outside Try and set to Nothing, so Finally can test it even when ExecuteSql2
        ' throws before the reader is assigned.
        Dim dba As Odbc.OdbcDataReader = Nothing
        Dim sql As String
        Dim kensu As Integer = CInt(0)
        ' Set to True only after the whole loop completes; the Catch path throws instead of
        ' returning, so False never reaches the caller.
        Dim rtn As Boolean = False

        ' Every column is aliased with a tb1_ prefix; the loop reads fields by those alias names,
        ' so a column renamed here must be renamed in the dba("tb1_...") lookups too.
        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J2021 as tb1_J2021"
        sql = sql & ",tb1.J2031 as tb1_J2031"

        sql = sql & ",tb1.J200101 as tb1_J200101"
        sql = sql & ",tb1.J200102 as tb1_J200102"
        sql = sql & ",tb1.J200103 as tb1_J200103"
        sql = sql & ",tb1.J200104 as tb1_J200104"
        sql = sql & ",tb1.J200105 as tb1_J200105"
        sql = sql & ",tb1.J200106 as tb1_J200106"
        sql = sql & ",tb1.J200107 as tb1_J200107"
        sql = sql & ",tb1.J200108 as tb1_J200108"
        sql = sql & ",tb1.J200109 as tb1_J200109"
        sql = sql & ",tb1.J200201 as tb1_J200201"
        sql = sql & ",tb1.J200202 as tb1_J200202"
        sql = sql & ",tb1.J200203 as tb1_J200203"
        sql = sql & ",tb1.J200204 as tb1_J200204"
        sql = sql & ",tb1.J200205 as tb1_J200205"
        sql = sql & ",tb1.J200206 as tb1_J200206"
        sql = sql & ",tb1.J200207 as tb1_J200207"
        sql = sql & ",tb1.J200208 as tb1_J200208"
        sql = sql & ",tb1.J200209 as tb1_J200209"
        sql = sql & ",tb1.J200301 as tb1_J200301"
        sql = sql & ",tb1.J200302 as tb1_J200302"
        sql = sql & ",tb1.J200303 as tb1_J200303"
        sql = sql & ",tb1.J200304 as tb1_J200304"
        sql = sql & ",tb1.J200305 as tb1_J200305"
        sql = sql & ",tb1.J200306 as tb1_J200306"
        sql = sql & ",tb1.J200307 as tb1_J200307"
        sql = sql & ",tb1.J200308 as tb1_J200308"
        sql = sql & ",tb1.J200309 as tb1_J200309"
        sql = sql & ",tb1.J200401 as tb1_J200401"
        sql = sql & ",tb1.J200402 as tb1_J200402"
        sql = sql & ",tb1.J200403 as tb1_J200403"
        sql = sql & ",tb1.J200404 as tb1_J200404"
        sql = sql & ",tb1.J200405 as tb1_J200405"
        sql = sql & ",tb1.J200406 as tb1_J200406"
        sql = sql & ",tb1.J200407 as tb1_J200407"
        sql = sql & ",tb1.J200408 as tb1_J200408"
        sql = sql & ",tb1.J200409 as tb1_J200409"

        sql = sql & ",tb1.J204001 as tb1_J204001"
        sql = sql & ",tb1.J204002 as tb1_J204002"
        sql = sql & ",tb1.J204003 as tb1_J204003"
        sql = sql & ",tb1.J204004 as tb1_J204004"
        sql = sql & ",tb1.J204005 as tb1_J204005"
        sql = sql & ",tb1.J204006 as tb1_J204006"
        sql = sql & ",tb1.J204007 as tb1_J204007"
        sql = sql & ",tb1.J204008 as tb1_J204008"
        sql = sql & ",tb1.J204009 as tb1_J204009"

        ' J204101 to J204109 are summed into the first block's third total (KBN '7224').
        sql = sql & ",tb1.J204101 as tb1_J204101"
        sql = sql & ",tb1.J204102 as tb1_J204102"
        sql = sql & ",tb1.J204103 as tb1_J204103"
        sql = sql & ",tb1.J204104 as tb1_J204104"
        sql = sql & ",tb1.J204105 as tb1_J204105"
        sql = sql & ",tb1.J204106 as tb1_J204106"
        sql = sql & ",tb1.J204107 as tb1_J204107"
        sql = sql & ",tb1.J204108 as tb1_J204108"
        sql = sql & ",tb1.J204109 as tb1_J204109"

        sql = sql & ",tb1.J204401 as tb1_J204401"
        sql = sql & ",tb1.J204402 as tb1_J204402"
        sql = sql & ",tb1.J204403 as tb1_J204403"
        sql = sql & ",tb1.J204404 as tb1_J204404"
        sql = sql & ",tb1.J204405 as tb1_J204405"
        sql = sql & ",tb1.J204406 as tb1_J204406"
        sql = sql & ",tb1.J204407 as tb1_J204407"
        sql = sql & ",tb1.J204408 as tb1_J204408"
        sql = sql & ",tb1.J204409 as tb1_J204409"

        ' J204501 to J204509 are summed into the first block's fourth total.
        sql = sql & ",tb1.J204501 as tb1_J204501"
        sql = sql & ",tb1.J204502 as tb1_J204502"
        sql = sql & ",tb1.J204503 as tb1_J204503"
        sql = sql & ",tb1.J204504 as tb1_J204504"
        sql = sql & ",tb1.J204505 as tb1_J204505"
        sql = sql & ",tb1.J204506 as tb1_J204506"
        sql = sql & ",tb1.J204507 as tb1_J204507"
        sql = sql & ",tb1.J204508 as tb1_J204508"
        sql = sql & ",tb1.J204509 as tb1_J204509"
        sql = sql & ",tb1.J2201 as tb1_J2201"
        sql = sql & ",tb1.J2205 as tb1_J2205"
        sql = sql & ",tb1.J2211 as tb1_J2211"
        sql = sql & ",tb1.J2215 as tb1_J2215"
        sql = sql & ",tb1.J2321 as tb1_J2321"
        sql = sql & ",tb1.J2331 as tb1_J2331"
        ' J234101 to J234109 and J234501 to J234509 feed the second block (KBN '7225').
        sql = sql & ",tb1.J234101 as tb1_J234101"
        sql = sql & ",tb1.J234102 as tb1_J234102"
        sql = sql & ",tb1.J234103 as tb1_J234103"
        sql = sql & ",tb1.J234104 as tb1_J234104"
        sql = sql & ",tb1.J234105 as tb1_J234105"
        sql = sql & ",tb1.J234106 as tb1_J234106"
        sql = sql & ",tb1.J234107 as tb1_J234107"
        sql = sql & ",tb1.J234108 as tb1_J234108"
        sql = sql & ",tb1.J234109 as tb1_J234109"
        sql = sql & ",tb1.J234501 as tb1_J234501"
        sql = sql & ",tb1.J234502 as tb1_J234502"
        sql = sql & ",tb1.J234503 as tb1_J234503"
        sql = sql & ",tb1.J234504 as tb1_J234504"
        sql = sql & ",tb1.J234505 as tb1_J234505"
        sql = sql & ",tb1.J234506 as tb1_J234506"
        sql = sql & ",tb1.J234507 as tb1_J234507"
        sql = sql & ",tb1.J234508 as tb1_J234508"
        sql = sql & ",tb1.J234509 as tb1_J234509"
        sql = sql & ",tb1.J2501 as tb1_J2501"
        sql = sql & ",tb1.J2505 as tb1_J2505"
        sql = sql & ",tb1.J2511 as tb1_J2511"
        sql = sql & ",tb1.J2515 as tb1_J2515"
        sql = sql & ",tb1.J2621 as tb1_J2621"
        sql = sql & ",tb1.J2631 as tb1_J2631"
        ' J264101 to J264109 and J264501 to J264509 feed the third block (KBN '7226').
        sql = sql & ",tb1.J264101 as tb1_J264101"
        sql = sql & ",tb1.J264102 as tb1_J264102"
        sql = sql & ",tb1.J264103 as tb1_J264103"
        sql = sql & ",tb1.J264104 as tb1_J264104"
        sql = sql & ",tb1.J264105 as tb1_J264105"
        sql = sql & ",tb1.J264106 as tb1_J264106"
        sql = sql & ",tb1.J264107 as tb1_J264107"
        sql = sql & ",tb1.J264108 as tb1_J264108"
        sql = sql & ",tb1.J264109 as tb1_J264109"
        sql = sql & ",tb1.J264501 as tb1_J264501"
        sql = sql & ",tb1.J264502 as tb1_J264502"
        sql = sql & ",tb1.J264503 as tb1_J264503"
        sql = sql & ",tb1.J264504 as tb1_J264504"
        sql = sql & ",tb1.J264505 as tb1_J264505"
        sql = sql & ",tb1.J264506 as tb1_J264506"
        sql = sql & ",tb1.J264507 as tb1_J264507"
        sql = sql & ",tb1.J264508 as tb1_J264508"
        sql = sql & ",tb1.J264509 as tb1_J264509"
        sql = sql & ",tb1.J2801 as tb1_J2801"
        sql = sql & ",tb1.J2805 as tb1_J2805"
        sql = sql & ",tb1.J2811 as tb1_J2811"
        sql = sql & ",tb1.J2815 as tb1_J2815"
        sql = sql & " from JISY07011 as tb1"
        ' The gikbn1 value is put into the SQL as a literal, so the database evaluates "0 = 0" or
        ' "1 = 1" to switch between the two OR branches. The SEL lookup is a scalar subquery per
        ' candidate row; it must return at most one 保険者マスタ row per TCD/HCD pair. The HCD range 300
        ' to 887 is inclusive and applies in both modes.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
            " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
            " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) " &
            "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " &
            " and  tb1.HCD between 300 and 887 " & '2024/05/14 00536 国保組合除外
            " and  tb1.DIV = 08 "

        Try

            ' The returned reader stays open for the whole loop; each UPDATE below runs through
            ' db.ExecuteSql while this reader is still positioned on its row.
            dba = db.ExecuteSql2(sql)

            ' With no matching rows the loop is skipped and the method still reports success.
            If dba.HasRows = True Then

                While (dba.Read())

                    ' Each row is handled on its own. For each KBN block, the first two totals
                    ' come from JISY08K7, matched on this row's NENDO, TCD and HCD. They are
                    ' expressions summing differences of paired J0 columns.
                    Dim nen As Date = CDate(dba("tb1_NENDO"))

                    ' 第１当該年度末被保険者数
                    Dim A1kzm1 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dba("tb1_NENDO") & "' And TCD = " & dba("tb1_TCD") & " And HCD = " & dba("tb1_HCD") & " And KBN = '7224'", "")
                    ' 第２当該年度末世帯数
                    Dim A1kzm2 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dba("tb1_NENDO") & "' And TCD = " & dba("tb1_TCD") & " And HCD = " & dba("tb1_HCD") & " And KBN = '7224'", "")

                    'Ｆ列
                    Dim A1十0001 As Decimal = CDec(dba("tb1_J204101"))
                    ' CDec throws on a DBNull field, so a NULL in any of these eighteen source
                    ' columns aborts the whole run through the Catch below.
                    Dim A1十0002 As Decimal = CDec(dba("tb1_J204102"))
                    Dim A1十0003 As Decimal = CDec(dba("tb1_J204103"))
                    Dim A1十0004 As Decimal = CDec(dba("tb1_J204104"))
                    Dim A1十0005 As Decimal = CDec(dba("tb1_J204105"))
                    Dim A1十0006 As Decimal = CDec(dba("tb1_J204106"))
                    Dim A1十0007 As Decimal = CDec(dba("tb1_J204107"))
                    Dim A1十0008 As Decimal = CDec(dba("tb1_J204108"))
                    Dim A1十0009 As Decimal = CDec(dba("tb1_J204109"))
                    Dim A1十0201 As Decimal = CDec(dba("tb1_J204501"))
                    Dim A1十0202 As Decimal = CDec(dba("tb1_J204502"))
                    Dim A1十0203 As Decimal = CDec(dba("tb1_J204503"))
                    Dim A1十0204 As Decimal = CDec(dba("tb1_J204504"))
                    Dim A1十0205 As Decimal = CDec(dba("tb1_J204505"))
                    Dim A1十0206 As Decimal = CDec(dba("tb1_J204506"))
                    Dim A1十0207 As Decimal = CDec(dba("tb1_J204507"))
                    Dim A1十0208 As Decimal = CDec(dba("tb1_J204508"))
                    Dim A1十0209 As Decimal = CDec(dba("tb1_J204509"))

                    ' Plain sum of the nine J2041xx values. Example: values 10, 0, 5, 0, 0, 20, 0,
                    ' 15, 0 give A1kzm3 = 50.
                    Dim A1kzm3 As Decimal = A1十0001 + A1十0002 + A1十0003 + A1十0004 + A1十0005 + A1十0006 + A1十0007 + A1十0008 + A1十0009
                    ' Same nine-term sum over the J2045xx columns; the fourth total differs from
                    ' the third only in which column group it reads.
                    Dim A1kzm4 As Decimal = A1十0201 + A1十0202 + A1十0203 + A1十0204 + A1十0205 + A1十0206 + A1十0207 + A1十0208 + A1十0209

                    ' 第１当該年度末被保険者数
                    Dim A2kzm1 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dba("tb1_NENDO") & "' And TCD = " & dba("tb1_TCD") & " And HCD = " & dba("tb1_HCD") & " And KBN = '7225'", "")
                    ' 第２当該年度末世帯数
                    Dim A2kzm2 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dba("tb1_NENDO") & "' And TCD = " & dba("tb1_TCD") & " And HCD = " & dba("tb1_HCD") & " And KBN = '7225'", "")

                    'Ｆ列
                    Dim A2十0001 As Decimal = CDec(dba("tb1_J234101"))
                    ' Second block repeats the first exactly, reading the J2341xx/J2345xx columns
                    ' and KBN '7225' instead.
                    Dim A2十0002 As Decimal = CDec(dba("tb1_J234102"))
                    Dim A2十0003 As Decimal = CDec(dba("tb1_J234103"))
                    Dim A2十0004 As Decimal = CDec(dba("tb1_J234104"))
                    Dim A2十0005 As Decimal = CDec(dba("tb1_J234105"))
                    Dim A2十0006 As Decimal = CDec(dba("tb1_J234106"))
                    Dim A2十0007 As Decimal = CDec(dba("tb1_J234107"))
                    Dim A2十0008 As Decimal = CDec(dba("tb1_J234108"))
                    Dim A2十0009 As Decimal = CDec(dba("tb1_J234109"))
                    Dim A2十0201 As Decimal = CDec(dba("tb1_J234501"))
                    Dim A2十0202 As Decimal = CDec(dba("tb1_J234502"))
                    Dim A2十0203 As Decimal = CDec(dba("tb1_J234503"))
                    Dim A2十0204 As Decimal = CDec(dba("tb1_J234504"))
                    Dim A2十0205 As Decimal = CDec(dba("tb1_J234505"))
                    Dim A2十0206 As Decimal = CDec(dba("tb1_J234506"))
                    Dim A2十0207 As Decimal = CDec(dba("tb1_J234507"))
                    Dim A2十0208 As Decimal = CDec(dba("tb1_J234508"))
                    Dim A2十0209 As Decimal = CDec(dba("tb1_J234509"))

                    Dim A2kzm3 As Decimal = A2十0001 + A2十0002 + A2十0003 + A2十0004 + A2十0005 + A2十0006 + A2十0007 + A2十0008 + A2十0009
                    ' Second block's fourth total, over J234501 to J234509.
                    Dim A2kzm4 As Decimal = A2十0201 + A2十0202 + A2十0203 + A2十0204 + A2十0205 + A2十0206 + A2十0207 + A2十0208 + A2十0209

                    ' 第１当該年度末被保険者数
                    Dim A3kzm1 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dba("tb1_NENDO") & "' And TCD = " & dba("tb1_TCD") & " And HCD = " & dba("tb1_HCD") & " And KBN = '7226'", "")
                    ' 第２当該年度末世帯数
                    Dim A3kzm2 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dba("tb1_NENDO") & "' And TCD = " & dba("tb1_TCD") & " And HCD = " & dba("tb1_HCD") & " And KBN = '7226'", "")

                    'Ｆ列
                    Dim A3十0001 As Decimal = CDec(dba("tb1_J264101"))
                    ' Third block, same pattern with the J2641xx/J2645xx columns and KBN '7226'.
                    Dim A3十0002 As Decimal = CDec(dba("tb1_J264102"))
                    Dim A3十0003 As Decimal = CDec(dba("tb1_J264103"))
                    Dim A3十0004 As Decimal = CDec(dba("tb1_J264104"))
                    Dim A3十0005 As Decimal = CDec(dba("tb1_J264105"))
                    Dim A3十0006 As Decimal = CDec(dba("tb1_J264106"))
                    Dim A3十0007 As Decimal = CDec(dba("tb1_J264107"))
                    Dim A3十0008 As Decimal = CDec(dba("tb1_J264108"))
                    Dim A3十0009 As Decimal = CDec(dba("tb1_J264109"))
                    Dim A3十0201 As Decimal = CDec(dba("tb1_J264501"))
                    Dim A3十0202 As Decimal = CDec(dba("tb1_J264502"))
                    Dim A3十0203 As Decimal = CDec(dba("tb1_J264503"))
                    Dim A3十0204 As Decimal = CDec(dba("tb1_J264504"))
                    Dim A3十0205 As Decimal = CDec(dba("tb1_J264505"))
                    Dim A3十0206 As Decimal = CDec(dba("tb1_J264506"))
                    Dim A3十0207 As Decimal = CDec(dba("tb1_J264507"))
                    Dim A3十0208 As Decimal = CDec(dba("tb1_J264508"))
                    Dim A3十0209 As Decimal = CDec(dba("tb1_J264509"))

                    Dim A3kzm3 As Decimal = A3十0001 + A3十0002 + A3十0003 + A3十0004 + A3十0005 + A3十0006 + A3十0007 + A3十0008 + A3十0009
                    ' Third block's fourth total, over J264501 to J264509.
                    Dim A3kzm4 As Decimal = A3十0201 + A3十0202 + A3十0203 + A3十0204 + A3十0205 + A3十0206 + A3十0207 + A3十0208 + A3十0209

                    ' The key columns are written back with the values just read, so they keep
                    ' their values; only the J2xxx columns below change.
                    sql = "UPDATE JISY07011 SET "
                    sql = sql & " NENDO =  '" & dba("tb1_NENDO") & "'"
                    sql = sql & ",TCD =  " & dba("tb1_TCD") & ""
                    sql = sql & ",HCD =  " & dba("tb1_HCD") & ""
                    sql = sql & ",DIV =  " & dba("tb1_DIV") & ""
                    sql = sql & ",CHKKEY =  '" & dba("tb1_CHKKEY") & "'"

                    ' The first block's two JISY08K7 totals are stored directly in J2021 and
                    ' J2031.
                    sql = sql & ",J2021 =  " & CStr(A1kzm1) & ""
                    sql = sql & ",J2031 =  " & CStr(A1kzm2) & ""

                    sql = sql & ",J2201 =  " & CStr(A1kzm3) & ""
                    sql = sql & ",J2205 =  " & CStr(A1kzm4) & ""

                    ' Combined totals add both JISY08K7 totals to one row sum. Example: A1kzm1 =
                    ' 120, A1kzm2 = 80, A1kzm3 = 50 gives J2211 = 250. With A1kzm4 = 30, J2215 =
                    ' 230.
                    sql = sql & ",J2211 =  " & CStr(A1kzm1 + A1kzm2 + A1kzm3) & ""
                    sql = sql & ",J2215 =  " & CStr(A1kzm1 + A1kzm2 + A1kzm4) & ""

                    ' Second block writes to J2321/J2331, J2501/J2505 and J2511/J2515, in the same
                    ' arrangement as the first.
                    sql = sql & ",J2321 =  " & CStr(A2kzm1) & ""
                    sql = sql & ",J2331 =  " & CStr(A2kzm2) & ""

                    sql = sql & ",J2501 =  " & CStr(A2kzm3) & ""
                    sql = sql & ",J2505 =  " & CStr(A2kzm4) & ""

                    sql = sql & ",J2511 =  " & CStr(A2kzm1 + A2kzm2 + A2kzm3) & ""
                    sql = sql & ",J2515 =  " & CStr(A2kzm1 + A2kzm2 + A2kzm4) & ""

                    ' Third block writes to J2621/J2631, J2801/J2805 and J2811/J2815.
                    sql = sql & ",J2621 =  " & CStr(A3kzm1) & ""
                    sql = sql & ",J2631 =  " & CStr(A3kzm2) & ""

                    sql = sql & ",J2801 =  " & CStr(A3kzm3) & ""
                    sql = sql & ",J2805 =  " & CStr(A3kzm4) & ""

                    sql = sql & ",J2811 =  " & CStr(A3kzm1 + A3kzm2 + A3kzm3) & ""
                    sql = sql & ",J2815 =  " & CStr(A3kzm1 + A3kzm2 + A3kzm4) & ""

                    ' PKSEQ alone identifies the row, so each UPDATE touches only the row just
                    ' read.
                    sql = sql & " where PKSEQ = " & dba("tb1_PKSEQ") & ";"

                    ' Each row's UPDATE is sent before the next Read. A failure here ends the loop
                    ' with earlier rows already written, since the shown code opens no
                    ' transaction.
                    db.ExecuteSql(sql)
                    kensu = kensu + 1

                End While

            End If

            rtn = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception kept as
            ' InnerException, so the failing step stays traceable.
            Throw New Exception("J060122更51 " & ex.Message, ex)

        Finally
            ' Runs on success and on failure, so the reader is always released.
            If dba IsNot Nothing Then dba.Dispose()
            dba = Nothing

        End Try

        ' Reached only when no exception was thrown, so the value here is True.
        Return rtn

    End Function

End Class
