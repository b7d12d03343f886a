' Recomputes a set of derived total columns in JISY07001A for one year and prefecture code,
' selecting rows by values held outside the method (gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) and by
' the gikbn1 argument. For each selected row it gets four amounts from JISY082 and JISY0822
' through Refer2 and adds up groups of the row's own detail columns. It then writes twelve results
' back with a separate UPDATE keyed on PKSEQ. These updates go through db.ExecuteSql while the
' reader returned by db.ExecuteSql2 is still being read. Any failure is rethrown with the method
' name prefixed, and the reader is disposed on every path.
Imports System.Data.Odbc
Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every selected row has been rewritten, and signals errors by exception
    ''' rather than by a False result. gikbn1 picks the scope: 0 limits the rows to insurer
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every insurer whose 保険者マスタ SEL is 1. Any other value matches no
    ''' row, so nothing is updated and True is still returned.
    ''' </summary>
    Public Function J06005更51(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can reach it, including when the query
        ' fails and it is still Nothing.
        Dim wkdan As OdbcDataReader = Nothing
        ' Becomes True only after the loop finishes, and the Catch always rethrows, so this False
        ' default is never actually returned.
        Dim wkRtn As Boolean = False
        Dim SQLtxt As String
        ' Every column is aliased with a tb1_ prefix, and the reader lookups below use those
        ' aliases, so renaming an alias here means renaming the matching Item call as well.
        SQLtxt = "select "
        SQLtxt &= " tb1.PKSEQ as tb1_PKSEQ"
        SQLtxt &= ",tb1.NENDO as tb1_NENDO"
        SQLtxt &= ",tb1.TUKI as tb1_TUKI"
        SQLtxt &= ",tb1.TCD as tb1_TCD"
        SQLtxt &= ",tb1.HCD as tb1_HCD"
        SQLtxt &= ",tb1.DIV as tb1_DIV"
        SQLtxt &= ",tb1.CHKKEY as tb1_CHKKEY"
        SQLtxt &= ",tb1.J1021 as tb1_J1021"
        SQLtxt &= ",tb1.J1031 as tb1_J1031"
        SQLtxt &= ",tb1.J100101 as tb1_J100101"
        SQLtxt &= ",tb1.J100102 as tb1_J100102"
        SQLtxt &= ",tb1.J100103 as tb1_J100103"
        SQLtxt &= ",tb1.J100104 as tb1_J100104"
        SQLtxt &= ",tb1.J100105 as tb1_J100105"
        SQLtxt &= ",tb1.J100106 as tb1_J100106"
        SQLtxt &= ",tb1.J100107 as tb1_J100107"
        SQLtxt &= ",tb1.J100108 as tb1_J100108"
        SQLtxt &= ",tb1.J100109 as tb1_J100109"
        SQLtxt &= ",tb1.J100110 as tb1_J100110"
        SQLtxt &= ",tb1.J100111 as tb1_J100111"
        SQLtxt &= ",tb1.J100112 as tb1_J100112"
        SQLtxt &= ",tb1.J100113 as tb1_J100113"
        SQLtxt &= ",tb1.J100114 as tb1_J100114"
        SQLtxt &= ",tb1.J100115 as tb1_J100115"
        SQLtxt &= ",tb1.J100201 as tb1_J100201"
        SQLtxt &= ",tb1.J100202 as tb1_J100202"
        SQLtxt &= ",tb1.J100203 as tb1_J100203"
        SQLtxt &= ",tb1.J100204 as tb1_J100204"
        SQLtxt &= ",tb1.J100205 as tb1_J100205"
        SQLtxt &= ",tb1.J100206 as tb1_J100206"
        SQLtxt &= ",tb1.J100207 as tb1_J100207"
        SQLtxt &= ",tb1.J100208 as tb1_J100208"
        SQLtxt &= ",tb1.J100209 as tb1_J100209"
        SQLtxt &= ",tb1.J100210 as tb1_J100210"
        SQLtxt &= ",tb1.J100211 as tb1_J100211"
        SQLtxt &= ",tb1.J100212 as tb1_J100212"
        SQLtxt &= ",tb1.J100213 as tb1_J100213"
        SQLtxt &= ",tb1.J100214 as tb1_J100214"
        SQLtxt &= ",tb1.J100215 as tb1_J100215"
        SQLtxt &= ",tb1.J100301 as tb1_J100301"
        SQLtxt &= ",tb1.J100302 as tb1_J100302"
        SQLtxt &= ",tb1.J100303 as tb1_J100303"
        SQLtxt &= ",tb1.J100304 as tb1_J100304"
        SQLtxt &= ",tb1.J100305 as tb1_J100305"
        SQLtxt &= ",tb1.J100306 as tb1_J100306"
        SQLtxt &= ",tb1.J100307 as tb1_J100307"
        SQLtxt &= ",tb1.J100308 as tb1_J100308"
        SQLtxt &= ",tb1.J100309 as tb1_J100309"
        SQLtxt &= ",tb1.J100310 as tb1_J100310"
        SQLtxt &= ",tb1.J100311 as tb1_J100311"
        SQLtxt &= ",tb1.J100312 as tb1_J100312"
        SQLtxt &= ",tb1.J100313 as tb1_J100313"
        SQLtxt &= ",tb1.J100314 as tb1_J100314"
        SQLtxt &= ",tb1.J100315 as tb1_J100315"
        SQLtxt &= ",tb1.J100401 as tb1_J100401"
        SQLtxt &= ",tb1.J100402 as tb1_J100402"
        SQLtxt &= ",tb1.J100403 as tb1_J100403"
        SQLtxt &= ",tb1.J100404 as tb1_J100404"
        SQLtxt &= ",tb1.J100405 as tb1_J100405"
        SQLtxt &= ",tb1.J100406 as tb1_J100406"
        SQLtxt &= ",tb1.J100407 as tb1_J100407"
        SQLtxt &= ",tb1.J100408 as tb1_J100408"
        SQLtxt &= ",tb1.J100409 as tb1_J100409"
        SQLtxt &= ",tb1.J100410 as tb1_J100410"
        SQLtxt &= ",tb1.J100411 as tb1_J100411"
        SQLtxt &= ",tb1.J100412 as tb1_J100412"
        SQLtxt &= ",tb1.J100413 as tb1_J100413"
        SQLtxt &= ",tb1.J100414 as tb1_J100414"
        SQLtxt &= ",tb1.J100415 as tb1_J100415"
        SQLtxt &= ",tb1.J104001 as tb1_J104001"
        SQLtxt &= ",tb1.J104002 as tb1_J104002"
        SQLtxt &= ",tb1.J104003 as tb1_J104003"
        SQLtxt &= ",tb1.J104004 as tb1_J104004"
        SQLtxt &= ",tb1.J104005 as tb1_J104005"
        SQLtxt &= ",tb1.J104006 as tb1_J104006"
        SQLtxt &= ",tb1.J104007 as tb1_J104007"
        SQLtxt &= ",tb1.J104008 as tb1_J104008"
        SQLtxt &= ",tb1.J104009 as tb1_J104009"
        SQLtxt &= ",tb1.J104010 as tb1_J104010"
        SQLtxt &= ",tb1.J104011 as tb1_J104011"
        SQLtxt &= ",tb1.J104012 as tb1_J104012"
        SQLtxt &= ",tb1.J104013 as tb1_J104013"
        SQLtxt &= ",tb1.J104014 as tb1_J104014"
        SQLtxt &= ",tb1.J104015 as tb1_J104015"
        SQLtxt &= ",tb1.J104101 as tb1_J104101"
        SQLtxt &= ",tb1.J104102 as tb1_J104102"
        SQLtxt &= ",tb1.J104103 as tb1_J104103"
        SQLtxt &= ",tb1.J104104 as tb1_J104104"
        SQLtxt &= ",tb1.J104105 as tb1_J104105"
        SQLtxt &= ",tb1.J104106 as tb1_J104106"
        SQLtxt &= ",tb1.J104107 as tb1_J104107"
        SQLtxt &= ",tb1.J104108 as tb1_J104108"
        SQLtxt &= ",tb1.J104109 as tb1_J104109"
        SQLtxt &= ",tb1.J104110 as tb1_J104110"
        SQLtxt &= ",tb1.J104111 as tb1_J104111"
        SQLtxt &= ",tb1.J104112 as tb1_J104112"
        SQLtxt &= ",tb1.J104113 as tb1_J104113"
        SQLtxt &= ",tb1.J104114 as tb1_J104114"
        SQLtxt &= ",tb1.J104115 as tb1_J104115"
        SQLtxt &= ",tb1.J104401 as tb1_J104401"
        SQLtxt &= ",tb1.J104402 as tb1_J104402"
        SQLtxt &= ",tb1.J104403 as tb1_J104403"
        SQLtxt &= ",tb1.J104404 as tb1_J104404"
        SQLtxt &= ",tb1.J104405 as tb1_J104405"
        SQLtxt &= ",tb1.J104406 as tb1_J104406"
        SQLtxt &= ",tb1.J104407 as tb1_J104407"
        SQLtxt &= ",tb1.J104408 as tb1_J104408"
        SQLtxt &= ",tb1.J104409 as tb1_J104409"
        SQLtxt &= ",tb1.J104410 as tb1_J104410"
        SQLtxt &= ",tb1.J104411 as tb1_J104411"
        SQLtxt &= ",tb1.J104412 as tb1_J104412"
        SQLtxt &= ",tb1.J104413 as tb1_J104413"
        SQLtxt &= ",tb1.J104414 as tb1_J104414"
        SQLtxt &= ",tb1.J104415 as tb1_J104415"

        ' These fifteen J1045xx columns are added into J1045, which is written to J1205 and also
        ' feeds the J1215 total.
        SQLtxt &= ",tb1.J104501 as tb1_J104501"
        SQLtxt &= ",tb1.J104502 as tb1_J104502"
        SQLtxt &= ",tb1.J104503 as tb1_J104503"
        SQLtxt &= ",tb1.J104504 as tb1_J104504"
        SQLtxt &= ",tb1.J104505 as tb1_J104505"
        SQLtxt &= ",tb1.J104506 as tb1_J104506"
        SQLtxt &= ",tb1.J104507 as tb1_J104507"
        SQLtxt &= ",tb1.J104508 as tb1_J104508"
        SQLtxt &= ",tb1.J104509 as tb1_J104509"
        SQLtxt &= ",tb1.J104510 as tb1_J104510"
        SQLtxt &= ",tb1.J104511 as tb1_J104511"
        SQLtxt &= ",tb1.J104512 as tb1_J104512"
        SQLtxt &= ",tb1.J104513 as tb1_J104513"
        SQLtxt &= ",tb1.J104514 as tb1_J104514"
        SQLtxt &= ",tb1.J104515 as tb1_J104515"

        SQLtxt &= ",tb1.J1201 as tb1_J1201"
        SQLtxt &= ",tb1.J1205 as tb1_J1205"
        SQLtxt &= ",tb1.J1211 as tb1_J1211"
        SQLtxt &= ",tb1.J1215 as tb1_J1215"

        ' The J2 block mirrors the J1 block but has nine columns per group instead of fifteen,
        ' matching the nine-term sums further down.
        SQLtxt &= ",tb1.J2021 as tb1_J2021"
        SQLtxt &= ",tb1.J2031 as tb1_J2031"
        SQLtxt &= ",tb1.J200101 as tb1_J200101"
        SQLtxt &= ",tb1.J200102 as tb1_J200102"
        SQLtxt &= ",tb1.J200103 as tb1_J200103"
        SQLtxt &= ",tb1.J200104 as tb1_J200104"
        SQLtxt &= ",tb1.J200105 as tb1_J200105"
        SQLtxt &= ",tb1.J200106 as tb1_J200106"
        SQLtxt &= ",tb1.J200107 as tb1_J200107"
        SQLtxt &= ",tb1.J200108 as tb1_J200108"
        SQLtxt &= ",tb1.J200109 as tb1_J200109"
        SQLtxt &= ",tb1.J200201 as tb1_J200201"
        SQLtxt &= ",tb1.J200202 as tb1_J200202"
        SQLtxt &= ",tb1.J200203 as tb1_J200203"
        SQLtxt &= ",tb1.J200204 as tb1_J200204"
        SQLtxt &= ",tb1.J200205 as tb1_J200205"
        SQLtxt &= ",tb1.J200206 as tb1_J200206"
        SQLtxt &= ",tb1.J200207 as tb1_J200207"
        SQLtxt &= ",tb1.J200208 as tb1_J200208"
        SQLtxt &= ",tb1.J200209 as tb1_J200209"
        SQLtxt &= ",tb1.J200301 as tb1_J200301"
        SQLtxt &= ",tb1.J200302 as tb1_J200302"
        SQLtxt &= ",tb1.J200303 as tb1_J200303"
        SQLtxt &= ",tb1.J200304 as tb1_J200304"
        SQLtxt &= ",tb1.J200305 as tb1_J200305"
        SQLtxt &= ",tb1.J200306 as tb1_J200306"
        SQLtxt &= ",tb1.J200307 as tb1_J200307"
        SQLtxt &= ",tb1.J200308 as tb1_J200308"
        SQLtxt &= ",tb1.J200309 as tb1_J200309"
        SQLtxt &= ",tb1.J200401 as tb1_J200401"
        SQLtxt &= ",tb1.J200402 as tb1_J200402"
        SQLtxt &= ",tb1.J200403 as tb1_J200403"
        SQLtxt &= ",tb1.J200404 as tb1_J200404"
        SQLtxt &= ",tb1.J200405 as tb1_J200405"
        SQLtxt &= ",tb1.J200406 as tb1_J200406"
        SQLtxt &= ",tb1.J200407 as tb1_J200407"
        SQLtxt &= ",tb1.J200408 as tb1_J200408"
        SQLtxt &= ",tb1.J200409 as tb1_J200409"
        SQLtxt &= ",tb1.J204001 as tb1_J204001"
        SQLtxt &= ",tb1.J204002 as tb1_J204002"
        SQLtxt &= ",tb1.J204003 as tb1_J204003"
        SQLtxt &= ",tb1.J204004 as tb1_J204004"
        SQLtxt &= ",tb1.J204005 as tb1_J204005"
        SQLtxt &= ",tb1.J204006 as tb1_J204006"
        SQLtxt &= ",tb1.J204007 as tb1_J204007"
        SQLtxt &= ",tb1.J204008 as tb1_J204008"
        SQLtxt &= ",tb1.J204009 as tb1_J204009"
        SQLtxt &= ",tb1.J204101 as tb1_J204101"
        SQLtxt &= ",tb1.J204102 as tb1_J204102"
        SQLtxt &= ",tb1.J204103 as tb1_J204103"
        SQLtxt &= ",tb1.J204104 as tb1_J204104"
        SQLtxt &= ",tb1.J204105 as tb1_J204105"
        SQLtxt &= ",tb1.J204106 as tb1_J204106"
        SQLtxt &= ",tb1.J204107 as tb1_J204107"
        SQLtxt &= ",tb1.J204108 as tb1_J204108"
        SQLtxt &= ",tb1.J204109 as tb1_J204109"
        SQLtxt &= ",tb1.J204401 as tb1_J204401"
        SQLtxt &= ",tb1.J204402 as tb1_J204402"
        SQLtxt &= ",tb1.J204403 as tb1_J204403"
        SQLtxt &= ",tb1.J204404 as tb1_J204404"
        SQLtxt &= ",tb1.J204405 as tb1_J204405"
        SQLtxt &= ",tb1.J204406 as tb1_J204406"
        SQLtxt &= ",tb1.J204407 as tb1_J204407"
        SQLtxt &= ",tb1.J204408 as tb1_J204408"
        SQLtxt &= ",tb1.J204409 as tb1_J204409"

        ' These nine J2045xx columns are added into J2051, which is written to J2205 and also
        ' feeds J2215.
        SQLtxt &= ",tb1.J204501 as tb1_J204501"
        SQLtxt &= ",tb1.J204502 as tb1_J204502"
        SQLtxt &= ",tb1.J204503 as tb1_J204503"
        SQLtxt &= ",tb1.J204504 as tb1_J204504"
        SQLtxt &= ",tb1.J204505 as tb1_J204505"
        SQLtxt &= ",tb1.J204506 as tb1_J204506"
        SQLtxt &= ",tb1.J204507 as tb1_J204507"
        SQLtxt &= ",tb1.J204508 as tb1_J204508"
        SQLtxt &= ",tb1.J204509 as tb1_J204509"

        SQLtxt &= ",tb1.J2201 as tb1_J2201"
        SQLtxt &= ",tb1.J2205 as tb1_J2205"
        SQLtxt &= ",tb1.J2211 as tb1_J2211"
        SQLtxt &= ",tb1.J2215 as tb1_J2215"
        SQLtxt &= " from JISY07001A as tb1"
        ' The year is compared as a quoted string, while TCD and HCD are inlined as bare numbers.
        ' The OR tests the literal gikbn1 value inside the SQL. With 0, only the HCD equal to
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With 1, the correlated subquery reads SEL from 保険者マスタ for the
        ' row's TCD and HCD and keeps the row when SEL is 1; a missing master row makes that
        ' comparison not true, so the row is left out. The literal 001 is numeric, so the range is
        ' HCD 1 through 299 inclusive.
        SQLtxt &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and " & " " & "(" & "(" & "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and " & "  " & gikbn1.ToString() & " = 0) or ( " & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)" & " = 1 " & " and " & "  " & gikbn1.ToString() & "= 1))" & " and " & " tb1.HCD between 001 and 299 "
        Try
            ' ExecuteSql2 returns an open data reader over the selected rows, which are consumed
            ' forward only with one UPDATE per row.
            wkdan = db.ExecuteSql2(SQLtxt)


            ' With no matching rows the loop is skipped and the method still reports success.
            If wkdan.HasRows() Then
                While wkdan.Read()
                    Dim p_nendo As Date = wkdan.Item("tb1_NENDO")

                    'J1021の合計を求める(国保事業勘定)
                    Dim J1021 As Decimal
                    ' J1021 is what Refer2 returns for a difference expression over JISY082,
                    ' filtered by this row's NENDO, TCD and HCD. Each pair subtracts the second
                    ' column from the first. For example, J0011=500, J0015=100, J0071=300,
                    ' J0075=50 and J0171=J0175=0 give 500-100+300-50+0-0 = 650. J1031 below does
                    ' the same with five pairs from J0031 to J0165.
                    J1021 = Refer2("JISY082", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & wkdan.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & wkdan.Item("tb1_TCD") & " And " & "HCD" & " = " & wkdan.Item("tb1_HCD"), "")

                    'J1031の合計を求める(事務費)
                    Dim J1031 As Decimal = Refer2("JISY082", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & wkdan.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & wkdan.Item("tb1_TCD") & " And " & "HCD" & " = " & wkdan.Item("tb1_HCD"), "")

                    Dim J1001 As String = CStr(wkdan.Item("tb1_J100101")) & CStr(wkdan.Item("tb1_J100102")) & CStr(wkdan.Item("tb1_J100103")) & CStr(wkdan.Item("tb1_J100104")) & CStr(wkdan.Item("tb1_J100105")) & CStr(wkdan.Item("tb1_J100106")) & CStr(wkdan.Item("tb1_J100107")) & CStr(wkdan.Item("tb1_J100108")) & CStr(wkdan.Item("tb1_J100109")) & CStr(wkdan.Item("tb1_J100110")) & CStr(wkdan.Item("tb1_J100111")) & CStr(wkdan.Item("tb1_J100112")) & CStr(wkdan.Item("tb1_J100113")) & CStr(wkdan.Item("tb1_J100114")) & CStr(wkdan.Item("tb1_J100115"))

                    '療養の給付費の合計
                    Dim J1011 As Decimal = CDec(wkdan.Item("tb1_J104101")) + CDec(wkdan.Item("tb1_J104102")) + CDec(wkdan.Item("tb1_J104103")) + CDec(wkdan.Item("tb1_J104104")) + CDec(wkdan.Item("tb1_J104105")) + CDec(wkdan.Item("tb1_J104106")) + CDec(wkdan.Item("tb1_J104107")) + CDec(wkdan.Item("tb1_J104108")) + CDec(wkdan.Item("tb1_J104109")) + CDec(wkdan.Item("tb1_J104110")) + CDec(wkdan.Item("tb1_J104111")) + CDec(wkdan.Item("tb1_J104112")) + CDec(wkdan.Item("tb1_J104113")) + CDec(wkdan.Item("tb1_J104114")) + CDec(wkdan.Item("tb1_J104115"))

                    Dim J1044 As Decimal = CDec(wkdan.Item("tb1_J104401")) + CDec(wkdan.Item("tb1_J104402")) + CDec(wkdan.Item("tb1_J104403")) + CDec(wkdan.Item("tb1_J104404")) + CDec(wkdan.Item("tb1_J104405")) + CDec(wkdan.Item("tb1_J104406")) + CDec(wkdan.Item("tb1_J104407")) + CDec(wkdan.Item("tb1_J104408")) + CDec(wkdan.Item("tb1_J104409")) + CDec(wkdan.Item("tb1_J104410")) + CDec(wkdan.Item("tb1_J104411")) + CDec(wkdan.Item("tb1_J104412")) + CDec(wkdan.Item("tb1_J104413")) + CDec(wkdan.Item("tb1_J104414")) + CDec(wkdan.Item("tb1_J104415"))

                    ' J1045 adds J104501 to J104515 in the same way that J1011 above adds J104101
                    ' to J104115. CDec raises an error on a NULL column, which ends the whole run
                    ' through the Catch below.
                    Dim J1045 As Decimal = CDec(wkdan.Item("tb1_J104501")) + CDec(wkdan.Item("tb1_J104502")) + CDec(wkdan.Item("tb1_J104503")) + CDec(wkdan.Item("tb1_J104504")) + CDec(wkdan.Item("tb1_J104505")) + CDec(wkdan.Item("tb1_J104506")) + CDec(wkdan.Item("tb1_J104507")) + CDec(wkdan.Item("tb1_J104508")) + CDec(wkdan.Item("tb1_J104509")) + CDec(wkdan.Item("tb1_J104510")) + CDec(wkdan.Item("tb1_J104511")) + CDec(wkdan.Item("tb1_J104512")) + CDec(wkdan.Item("tb1_J104513")) + CDec(wkdan.Item("tb1_J104514")) + CDec(wkdan.Item("tb1_J104515"))

                    ' This grand total is written to J1211. It is the two Refer2 results plus the
                    ' J1041xx sum J1011; for example, J1021=650, J1031=200 and J1011=1500 give
                    ' 2350.
                    Dim J1011210 As Decimal = J1021 + J1031 + J1011

                    ' This is the same total with the J1045xx sum in place of J1011, and it is
                    ' written to J1215.
                    Dim J10112110 As Decimal = J1021 + J1031 + J1045

                    '療養の給付費の合計
                    Dim J20211211 As Decimal = Refer2("JISY0822", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & wkdan.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & wkdan.Item("tb1_TCD") & " And " & "HCD" & " = " & wkdan.Item("tb1_HCD"), "")

                    ' This uses the same five-pair expression as J1031 but reads JISY0822 instead
                    ' of JISY082, and it is written to J2031. The line above likewise repeats
                    ' J1021's expression against JISY0822 for J2021.
                    Dim J20212111 As Decimal = Refer2("JISY0822", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & wkdan.Item("tb1_NENDO") & "'" & " And " & "TCD" & " = " & wkdan.Item("tb1_TCD") & " And " & "HCD" & " = " & wkdan.Item("tb1_HCD"), "")

                    Dim J2001 As String = CStr(wkdan.Item("tb1_J200101")) & CStr(wkdan.Item("tb1_J200102")) & CStr(wkdan.Item("tb1_J200103")) & CStr(wkdan.Item("tb1_J200104")) & CStr(wkdan.Item("tb1_J200105")) & CStr(wkdan.Item("tb1_J200106")) & CStr(wkdan.Item("tb1_J200107")) & CStr(wkdan.Item("tb1_J200108")) & CStr(wkdan.Item("tb1_J200109"))

                    ' This is the sum of the nine columns J204101 to J204109. It is written to
                    ' J2201 and is part of J20411.
                    Dim J2041 As Decimal = CDec(wkdan.Item("tb1_J204101")) + CDec(wkdan.Item("tb1_J204102")) + CDec(wkdan.Item("tb1_J204103")) + CDec(wkdan.Item("tb1_J204104")) + CDec(wkdan.Item("tb1_J204105")) + CDec(wkdan.Item("tb1_J204106")) + CDec(wkdan.Item("tb1_J204107")) + CDec(wkdan.Item("tb1_J204108")) + CDec(wkdan.Item("tb1_J204109"))

                    Dim J2044 As Decimal = CDec(wkdan.Item("tb1_J204401")) + CDec(wkdan.Item("tb1_J204402")) + CDec(wkdan.Item("tb1_J204403")) + CDec(wkdan.Item("tb1_J204404")) + CDec(wkdan.Item("tb1_J204405")) + CDec(wkdan.Item("tb1_J204406")) + CDec(wkdan.Item("tb1_J204407")) + CDec(wkdan.Item("tb1_J204408")) + CDec(wkdan.Item("tb1_J204409"))

                    ' This is the sum of the nine J2045xx columns. It is written to J2205 and is
                    ' part of J20412.
                    Dim J2051 As Decimal = CDec(wkdan.Item("tb1_J204501")) + CDec(wkdan.Item("tb1_J204502")) + CDec(wkdan.Item("tb1_J204503")) + CDec(wkdan.Item("tb1_J204504")) + CDec(wkdan.Item("tb1_J204505")) + CDec(wkdan.Item("tb1_J204506")) + CDec(wkdan.Item("tb1_J204507")) + CDec(wkdan.Item("tb1_J204508")) + CDec(wkdan.Item("tb1_J204509"))

                    ' Written to J2211, this is both JISY0822 results plus J2041, in parallel with
                    ' J1011210.
                    Dim J20411 As Decimal = J20211211 + J20212111 + J2041

                    ' Written to J2215, this is both JISY0822 results plus J2051, in parallel with
                    ' J10112110.
                    Dim J20412 As Decimal = J20211211 + J20212111 + J2051

                    ' Only the twelve derived columns are written back; the detail columns read
                    ' above stay as they are.
                    Dim SQL As String = "UPDATE JISY07001A SET "
                    SQL &= " J1021 =  " & J1021
                    SQL &= ",J1031 =  " & J1031
                    ' The target columns are not named after their variables: J1201 receives
                    ' J1011, J1205 receives J1045, and J1211 and J1215 receive the two grand
                    ' totals.
                    SQL &= ",J1201 =  " & J1011
                    SQL &= ",J1205 =  " & J1045
                    SQL &= ",J1211 =  " & J1011210
                    SQL &= ",J1215 =  " & J10112110
                    ' In the J2 counterparts, J2021 and J2031 take the JISY0822 results, J2201 and
                    ' J2205 the nine-column sums, and J2211 and J2215 the totals.
                    SQL &= ",J2021 =  " & J20211211
                    SQL &= ",J2031 =  " & J20212111
                    SQL &= ",J2201 =  " & J2041
                    SQL &= ",J2205 =  " & J2051
                    SQL &= ",J2211 =  " & J20411
                    SQL &= ",J2215 =  " & J20412
                    ' The PKSEQ value from the selected row ties this update to the row just read.
                    SQL += " where PKSEQ = " & wkdan.Item("tb1_PKSEQ") & ";"
                    ' This runs inside the read loop, so each row is written before the next one
                    ' is read.
                    db.ExecuteSql(SQL)
                End While
            End If

            ' Reached only when every row has been processed without an exception.
            wkRtn = True

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' InnerException, so callers see where the failure happened and what caused it.
            Throw New Exception("J06005更51 " & ex.Message, ex)

        Finally
            ' Runs on success and failure alike; the Nothing check covers a query that failed
            ' before any reader was assigned.
            If wkdan IsNot Nothing Then
                wkdan.Dispose()
            End If

        End Try
        Return wkRtn
    End Function
End Class
