' Recomputes derived total columns in JISY07011 for the NENDO and TCD held in gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so those globals must be set before the call. J060123更51 reads the matching rows
' with one query through db.ExecuteSql2. For each row it gets six values from JISY08K7 via Refer2,
' two for each of KBN 7227, 7228 and 7229. It also adds up six nine-column groups from the row
' itself, then writes these values and their combined totals back with one UPDATE per row through
' db.ExecuteSql. Option Strict Off matters here, because the Object values from the reader and
' from Refer2 are converted to Decimal implicitly.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 picks the HCD scope: 0 limits the run to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes
    ''' every HCD whose 保険者マスタ row for the same TCD has SEL = 1; any other value matches no rows.
    ''' Returns True when the whole pass finishes, including when nothing matched, and reports
    ''' failures by throwing rather than by returning False.
    ''' </summary>
    Public Function J060123更51(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try and set to Nothing so the Finally block can tell whether the
        ' query ever produced a reader.
        Dim dRead As OdbcDataReader = Nothing

        Dim flg_ret As Boolean = False

        ' SQL_1 holds the single SELECT, while SQL_2 is rebuilt from scratch for every row read.
        Dim SQL_1 As String
        Dim SQL_2 As String

        ' Each column is aliased with a tb1_ prefix, and the loop reads values only by those alias
        ' names, so renaming an alias means changing the matching dRead.Item call as well.
        SQL_1 = "select "
        SQL_1 += " tb1.PKSEQ as tb1_PKSEQ"
        SQL_1 += ",tb1.NENDO as tb1_NENDO"
        SQL_1 += ",tb1.TUKI as tb1_TUKI"
        SQL_1 += ",tb1.TCD as tb1_TCD"
        SQL_1 += ",tb1.HCD as tb1_HCD"
        SQL_1 += ",tb1.DIV as tb1_DIV"
        SQL_1 += ",tb1.CHKKEY as tb1_CHKKEY"

        SQL_1 += ",tb1.J2021 as tb1_J2021"
        SQL_1 += ",tb1.J2031 as tb1_J2031"

        SQL_1 += ",tb1.J200101 as tb1_J200101"
        SQL_1 += ",tb1.J200102 as tb1_J200102"
        SQL_1 += ",tb1.J200103 as tb1_J200103"
        SQL_1 += ",tb1.J200104 as tb1_J200104"
        SQL_1 += ",tb1.J200105 as tb1_J200105"
        SQL_1 += ",tb1.J200106 as tb1_J200106"
        SQL_1 += ",tb1.J200107 as tb1_J200107"
        SQL_1 += ",tb1.J200108 as tb1_J200108"
        SQL_1 += ",tb1.J200109 as tb1_J200109"

        SQL_1 += ",tb1.J200201 as tb1_J200201"
        SQL_1 += ",tb1.J200202 as tb1_J200202"
        SQL_1 += ",tb1.J200203 as tb1_J200203"
        SQL_1 += ",tb1.J200204 as tb1_J200204"
        SQL_1 += ",tb1.J200205 as tb1_J200205"
        SQL_1 += ",tb1.J200206 as tb1_J200206"
        SQL_1 += ",tb1.J200207 as tb1_J200207"
        SQL_1 += ",tb1.J200208 as tb1_J200208"
        SQL_1 += ",tb1.J200209 as tb1_J200209"

        SQL_1 += ",tb1.J200301 as tb1_J200301"
        SQL_1 += ",tb1.J200302 as tb1_J200302"
        SQL_1 += ",tb1.J200303 as tb1_J200303"
        SQL_1 += ",tb1.J200304 as tb1_J200304"
        SQL_1 += ",tb1.J200305 as tb1_J200305"
        SQL_1 += ",tb1.J200306 as tb1_J200306"
        SQL_1 += ",tb1.J200307 as tb1_J200307"
        SQL_1 += ",tb1.J200308 as tb1_J200308"
        SQL_1 += ",tb1.J200309 as tb1_J200309"

        SQL_1 += ",tb1.J200401 as tb1_J200401"
        SQL_1 += ",tb1.J200402 as tb1_J200402"
        SQL_1 += ",tb1.J200403 as tb1_J200403"
        SQL_1 += ",tb1.J200404 as tb1_J200404"
        SQL_1 += ",tb1.J200405 as tb1_J200405"
        SQL_1 += ",tb1.J200406 as tb1_J200406"
        SQL_1 += ",tb1.J200407 as tb1_J200407"
        SQL_1 += ",tb1.J200408 as tb1_J200408"
        SQL_1 += ",tb1.J200409 as tb1_J200409"

        SQL_1 += ",tb1.J204001 as tb1_J204001"
        SQL_1 += ",tb1.J204002 as tb1_J204002"
        SQL_1 += ",tb1.J204003 as tb1_J204003"
        SQL_1 += ",tb1.J204004 as tb1_J204004"
        SQL_1 += ",tb1.J204005 as tb1_J204005"
        SQL_1 += ",tb1.J204006 as tb1_J204006"
        SQL_1 += ",tb1.J204007 as tb1_J204007"
        SQL_1 += ",tb1.J204008 as tb1_J204008"
        SQL_1 += ",tb1.J204009 as tb1_J204009"

        SQL_1 += ",tb1.J204101 as tb1_J204101"
        SQL_1 += ",tb1.J204102 as tb1_J204102"
        SQL_1 += ",tb1.J204103 as tb1_J204103"
        SQL_1 += ",tb1.J204104 as tb1_J204104"
        SQL_1 += ",tb1.J204105 as tb1_J204105"
        SQL_1 += ",tb1.J204106 as tb1_J204106"
        SQL_1 += ",tb1.J204107 as tb1_J204107"
        SQL_1 += ",tb1.J204108 as tb1_J204108"
        SQL_1 += ",tb1.J204109 as tb1_J204109"

        SQL_1 += ",tb1.J204401 as tb1_J204401"
        SQL_1 += ",tb1.J204402 as tb1_J204402"
        SQL_1 += ",tb1.J204403 as tb1_J204403"
        SQL_1 += ",tb1.J204404 as tb1_J204404"
        SQL_1 += ",tb1.J204405 as tb1_J204405"
        SQL_1 += ",tb1.J204406 as tb1_J204406"
        SQL_1 += ",tb1.J204407 as tb1_J204407"
        SQL_1 += ",tb1.J204408 as tb1_J204408"
        SQL_1 += ",tb1.J204409 as tb1_J204409"

        SQL_1 += ",tb1.J204501 as tb1_J204501"
        SQL_1 += ",tb1.J204502 as tb1_J204502"
        SQL_1 += ",tb1.J204503 as tb1_J204503"
        SQL_1 += ",tb1.J204504 as tb1_J204504"
        SQL_1 += ",tb1.J204505 as tb1_J204505"
        SQL_1 += ",tb1.J204506 as tb1_J204506"
        SQL_1 += ",tb1.J204507 as tb1_J204507"
        SQL_1 += ",tb1.J204508 as tb1_J204508"
        SQL_1 += ",tb1.J204509 as tb1_J204509"

        SQL_1 += ",tb1.J2201 as tb1_J2201"
        SQL_1 += ",tb1.J2205 as tb1_J2205"
        SQL_1 += ",tb1.J2211 as tb1_J2211"
        SQL_1 += ",tb1.J2215 as tb1_J2215"
        SQL_1 += ",tb1.J2321 as tb1_J2321"
        SQL_1 += ",tb1.J2331 as tb1_J2331"

        SQL_1 += ",tb1.J234101 as tb1_J234101"
        SQL_1 += ",tb1.J234102 as tb1_J234102"
        SQL_1 += ",tb1.J234103 as tb1_J234103"
        SQL_1 += ",tb1.J234104 as tb1_J234104"
        SQL_1 += ",tb1.J234105 as tb1_J234105"
        SQL_1 += ",tb1.J234106 as tb1_J234106"
        SQL_1 += ",tb1.J234107 as tb1_J234107"
        SQL_1 += ",tb1.J234108 as tb1_J234108"
        SQL_1 += ",tb1.J234109 as tb1_J234109"

        SQL_1 += ",tb1.J234501 as tb1_J234501"
        SQL_1 += ",tb1.J234502 as tb1_J234502"
        SQL_1 += ",tb1.J234503 as tb1_J234503"
        SQL_1 += ",tb1.J234504 as tb1_J234504"
        SQL_1 += ",tb1.J234505 as tb1_J234505"
        SQL_1 += ",tb1.J234506 as tb1_J234506"
        SQL_1 += ",tb1.J234507 as tb1_J234507"
        SQL_1 += ",tb1.J234508 as tb1_J234508"
        SQL_1 += ",tb1.J234509 as tb1_J234509"

        SQL_1 += ",tb1.J2501 as tb1_J2501"
        SQL_1 += ",tb1.J2505 as tb1_J2505"
        SQL_1 += ",tb1.J2511 as tb1_J2511"
        SQL_1 += ",tb1.J2515 as tb1_J2515"
        SQL_1 += ",tb1.J2621 as tb1_J2621"
        SQL_1 += ",tb1.J2631 as tb1_J2631"

        SQL_1 += ",tb1.J264101 as tb1_J264101"
        SQL_1 += ",tb1.J264102 as tb1_J264102"
        SQL_1 += ",tb1.J264103 as tb1_J264103"
        SQL_1 += ",tb1.J264104 as tb1_J264104"
        SQL_1 += ",tb1.J264105 as tb1_J264105"
        SQL_1 += ",tb1.J264106 as tb1_J264106"
        SQL_1 += ",tb1.J264107 as tb1_J264107"
        SQL_1 += ",tb1.J264108 as tb1_J264108"
        SQL_1 += ",tb1.J264109 as tb1_J264109"

        SQL_1 += ",tb1.J264501 as tb1_J264501"
        SQL_1 += ",tb1.J264502 as tb1_J264502"
        SQL_1 += ",tb1.J264503 as tb1_J264503"
        SQL_1 += ",tb1.J264504 as tb1_J264504"
        SQL_1 += ",tb1.J264505 as tb1_J264505"
        SQL_1 += ",tb1.J264506 as tb1_J264506"
        SQL_1 += ",tb1.J264507 as tb1_J264507"
        SQL_1 += ",tb1.J264508 as tb1_J264508"
        SQL_1 += ",tb1.J264509 as tb1_J264509"

        SQL_1 += ",tb1.J2801 as tb1_J2801"
        SQL_1 += ",tb1.J2805 as tb1_J2805"
        SQL_1 += ",tb1.J2811 as tb1_J2811"
        SQL_1 += ",tb1.J2815 as tb1_J2815"

        SQL_1 += " from JISY07011 as tb1"
        ' Values are concatenated straight into the text. With gikbn1 = 0 the filter reads "(HCD =
        ' X and 0 = 0) or (SEL = 1 and 0 = 1)", so only HCD X passes; with gikbn1 = 1 the first
        ' half is false and the 保険者マスタ subquery decides. In both cases HCD must also fall in
        ' 300..887 and DIV must be 11, so an out-of-range gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ yields no rows.
        SQL_1 += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
            & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or " _
            & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" _
            & "  and  tb1.HCD between 300 and 887" _
            & "  and  tb1.DIV = 11 "

        Try
            ' Rows are streamed from this reader while each UPDATE below is sent through
            ' db.ExecuteSql, so the reader stays open across those calls.
            dRead = db.ExecuteSql2(SQL_1)

            ' With no rows the loop is skipped, and the method still reports True.
            If dRead.HasRows Then

                Do While dRead.Read()

                    Dim 更新日付 As Date
                    更新日付 = CDate(dRead.Item("tb1_NENDO"))

                    Dim wJ2021 As Decimal
                    ' Each Refer2 call receives the table name, a column expression, a condition
                    ' built from this row's NENDO, TCD and HCD plus a KBN code, and an empty
                    ' fourth argument; its result is converted to Decimal. KBN 7227 feeds the
                    ' J22xx group, 7228 the J25xx group and 7229 the J28xx group, and each group
                    ' uses the same pair of expressions.
                    wJ2021 = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dRead.Item("tb1_NENDO") & "' And TCD = " & dRead.Item("tb1_TCD") & " And HCD = " & dRead.Item("tb1_HCD") & " And KBN = '7227'", "")

                    Dim wJ2031 As Decimal
                    ' Second expression of the pair; its result becomes J2031 and is added into
                    ' both J2211 and J2215.
                    wJ2031 = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dRead.Item("tb1_NENDO") & "' And TCD = " & dRead.Item("tb1_TCD") & " And HCD = " & dRead.Item("tb1_HCD") & " And KBN = '7227'", "")

                    ' A NULL in any of these columns cannot be converted to Decimal, so it raises
                    ' an exception that ends the loop through the Catch below.
                    Dim J204101 As Decimal = dRead.Item("tb1_J204101")
                    Dim J204102 As Decimal = dRead.Item("tb1_J204102")
                    Dim J204103 As Decimal = dRead.Item("tb1_J204103")
                    Dim J204104 As Decimal = dRead.Item("tb1_J204104")
                    Dim J204105 As Decimal = dRead.Item("tb1_J204105")
                    Dim J204106 As Decimal = dRead.Item("tb1_J204106")
                    Dim J204107 As Decimal = dRead.Item("tb1_J204107")
                    Dim J204108 As Decimal = dRead.Item("tb1_J204108")
                    Dim J204109 As Decimal = dRead.Item("tb1_J204109")

                    Dim J204501 As Decimal = dRead.Item("tb1_J204501")
                    Dim J204502 As Decimal = dRead.Item("tb1_J204502")
                    Dim J204503 As Decimal = dRead.Item("tb1_J204503")
                    Dim J204504 As Decimal = dRead.Item("tb1_J204504")
                    Dim J204505 As Decimal = dRead.Item("tb1_J204505")
                    Dim J204506 As Decimal = dRead.Item("tb1_J204506")
                    Dim J204507 As Decimal = dRead.Item("tb1_J204507")
                    Dim J204508 As Decimal = dRead.Item("tb1_J204508")
                    Dim J204509 As Decimal = dRead.Item("tb1_J204509")

                    ' Nine-column sums: if J204101 to J204109 hold 1 through 9, wJ2201 = 45; the
                    ' J2045xx columns give wJ2205 in the same way.
                    Dim wJ2201 As Decimal = J204101 + J204102 + J204103 + J204104 + J204105 + J204106 + J204107 + J204108 + J204109
                    Dim wJ2205 As Decimal = J204501 + J204502 + J204503 + J204504 + J204505 + J204506 + J204507 + J204508 + J204509

                    Dim wJ2321 As Decimal
                    ' Same two expressions as for J2021 and J2031, but with KBN 7228 for the J25xx
                    ' group.
                    wJ2321 = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dRead.Item("tb1_NENDO") & "' And TCD = " & dRead.Item("tb1_TCD") & " And HCD = " & dRead.Item("tb1_HCD") & " And KBN = '7228'", "")

                    Dim wJ2331 As Decimal
                    wJ2331 = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dRead.Item("tb1_NENDO") & "' And TCD = " & dRead.Item("tb1_TCD") & " And HCD = " & dRead.Item("tb1_HCD") & " And KBN = '7228'", "")

                    Dim J234101 As Decimal = dRead.Item("tb1_J234101")
                    Dim J234102 As Decimal = dRead.Item("tb1_J234102")
                    Dim J234103 As Decimal = dRead.Item("tb1_J234103")
                    Dim J234104 As Decimal = dRead.Item("tb1_J234104")
                    Dim J234105 As Decimal = dRead.Item("tb1_J234105")
                    Dim J234106 As Decimal = dRead.Item("tb1_J234106")
                    Dim J234107 As Decimal = dRead.Item("tb1_J234107")
                    Dim J234108 As Decimal = dRead.Item("tb1_J234108")
                    Dim J234109 As Decimal = dRead.Item("tb1_J234109")

                    Dim J234501 As Decimal = dRead.Item("tb1_J234501")
                    Dim J234502 As Decimal = dRead.Item("tb1_J234502")
                    Dim J234503 As Decimal = dRead.Item("tb1_J234503")
                    Dim J234504 As Decimal = dRead.Item("tb1_J234504")
                    Dim J234505 As Decimal = dRead.Item("tb1_J234505")
                    Dim J234506 As Decimal = dRead.Item("tb1_J234506")
                    Dim J234507 As Decimal = dRead.Item("tb1_J234507")
                    Dim J234508 As Decimal = dRead.Item("tb1_J234508")
                    Dim J234509 As Decimal = dRead.Item("tb1_J234509")

                    ' Built the same way as wJ2201 and wJ2205, from the J2341xx and J2345xx
                    ' columns.
                    Dim wJ2501 As Decimal = J234101 + J234102 + J234103 + J234104 + J234105 + J234106 + J234107 + J234108 + J234109
                    Dim wJ2505 As Decimal = J234501 + J234502 + J234503 + J234504 + J234505 + J234506 + J234507 + J234508 + J234509

                    Dim wJ2621 As Decimal
                    ' KBN 7229 supplies the lookups for the J28xx group.
                    wJ2621 = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dRead.Item("tb1_NENDO") & "' And TCD = " & dRead.Item("tb1_TCD") & " And HCD = " & dRead.Item("tb1_HCD") & " And KBN = '7229'", "")

                    Dim wJ2631 As Decimal
                    wJ2631 = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dRead.Item("tb1_NENDO") & "' And TCD = " & dRead.Item("tb1_TCD") & " And HCD = " & dRead.Item("tb1_HCD") & " And KBN = '7229'", "")

                    Dim J264101 As Decimal = dRead.Item("tb1_J264101")
                    Dim J264102 As Decimal = dRead.Item("tb1_J264102")
                    Dim J264103 As Decimal = dRead.Item("tb1_J264103")
                    Dim J264104 As Decimal = dRead.Item("tb1_J264104")
                    Dim J264105 As Decimal = dRead.Item("tb1_J264105")
                    Dim J264106 As Decimal = dRead.Item("tb1_J264106")
                    Dim J264107 As Decimal = dRead.Item("tb1_J264107")
                    Dim J264108 As Decimal = dRead.Item("tb1_J264108")
                    Dim J264109 As Decimal = dRead.Item("tb1_J264109")

                    Dim J264501 As Decimal = dRead.Item("tb1_J264501")
                    Dim J264502 As Decimal = dRead.Item("tb1_J264502")
                    Dim J264503 As Decimal = dRead.Item("tb1_J264503")
                    Dim J264504 As Decimal = dRead.Item("tb1_J264504")
                    Dim J264505 As Decimal = dRead.Item("tb1_J264505")
                    Dim J264506 As Decimal = dRead.Item("tb1_J264506")
                    Dim J264507 As Decimal = dRead.Item("tb1_J264507")
                    Dim J264508 As Decimal = dRead.Item("tb1_J264508")
                    Dim J264509 As Decimal = dRead.Item("tb1_J264509")

                    ' The J2641xx and J2645xx columns are summed into wJ2801 and wJ2805.
                    Dim wJ2801 As Decimal = J264101 + J264102 + J264103 + J264104 + J264105 + J264106 + J264107 + J264108 + J264109
                    Dim wJ2805 As Decimal = J264501 + J264502 + J264503 + J264504 + J264505 + J264506 + J264507 + J264508 + J264509

                    ' SQL_2 is reassigned here rather than appended to, so nothing from the
                    ' previous row's statement carries over.
                    SQL_2 = "UPDATE " & "JISY07011 " & "SET "

                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so they keep their contents; only the J2xxx totals actually change.
                    SQL_2 += " NENDO =  " & "'" & dRead.Item("tb1_NENDO") & "'"
                    SQL_2 += ",TCD =  " & dRead.Item("tb1_TCD")
                    SQL_2 += ",HCD =  " & dRead.Item("tb1_HCD")
                    SQL_2 += ",DIV =  " & dRead.Item("tb1_DIV")
                    SQL_2 += ",CHKKEY =  " & "'" & dRead.Item("tb1_CHKKEY") & "'"

                    SQL_2 += ",J2021 =  " & wJ2021
                    SQL_2 += ",J2031 =  " & wJ2031
                    SQL_2 += ",J2201 =  " & wJ2201
                    SQL_2 += ",J2205 =  " & wJ2205
                    ' Each group writes its two lookups, its two nine-column sums and two grand
                    ' totals that share the lookups. For example, with wJ2021 = 100, wJ2031 = 50,
                    ' wJ2201 = 45 and wJ2205 = 30, J2211 = 195 and J2215 = 180.
                    SQL_2 += ",J2211 =  " & (wJ2021 + wJ2031 + wJ2201)
                    SQL_2 += ",J2215 =  " & (wJ2021 + wJ2031 + wJ2205)
                    SQL_2 += ",J2321 =  " & wJ2321
                    SQL_2 += ",J2331 =  " & wJ2331
                    SQL_2 += ",J2501 =  " & wJ2501
                    SQL_2 += ",J2505 =  " & wJ2505
                    ' Same pattern for the KBN 7228 group, using the J2341xx and J2345xx sums.
                    SQL_2 += ",J2511 =  " & (wJ2321 + wJ2331 + wJ2501)
                    SQL_2 += ",J2515 =  " & (wJ2321 + wJ2331 + wJ2505)
                    SQL_2 += ",J2621 =  " & wJ2621
                    SQL_2 += ",J2631 =  " & wJ2631
                    SQL_2 += ",J2801 =  " & wJ2801
                    SQL_2 += ",J2805 =  " & wJ2805
                    ' Same pattern for the KBN 7229 group, using the J2641xx and J2645xx sums.
                    SQL_2 += ",J2811 =  " & (wJ2621 + wJ2631 + wJ2801)
                    SQL_2 += ",J2815 =  " & (wJ2621 + wJ2631 + wJ2805)

                    ' PKSEQ from the current row makes each UPDATE touch that one row only.
                    SQL_2 += " where PKSEQ = " & dRead.Item("tb1_PKSEQ") & ";"

                    ' Issued once per row read, so a run costs one SELECT plus, for each row, six
                    ' Refer2 calls and one UPDATE.
                    db.ExecuteSql(SQL_2)

                Loop

            End If

            ' Reached only when every matching row has been processed without an exception.
            flg_ret = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers can tell which step failed.
            Throw New Exception("J060123更51 " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike, releasing the reader even when an UPDATE or a
            ' conversion throws.
            If dRead IsNot Nothing Then dRead.Dispose()
        End Try

        ' Always True at this point, because every failure leaves through the Throw above.
        Return flg_ret

    End Function

End Class
