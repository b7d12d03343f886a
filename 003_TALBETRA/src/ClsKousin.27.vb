' Recomputes the derived total columns on the DIV 06 rows of JISY07011 for the current NENDO and
' TCD. Depending on gikbn1, it covers either one HCD or every HCD flagged SEL = 1 in 保険者マスタ. For
' each matching row it takes twelve values through Refer2 from JISY08K7 (two expressions for each
' of six KBN codes) and sums nine stored columns into each of twelve subtotals. From these it
' builds the paired ...11 and ...15 totals; the three J2x pairs also add the matching column of
' the DIV 07 row with the same NENDO, TCD and HCD. Each row is written back by its own UPDATE
' keyed on PKSEQ while the reader is still open, and any failure is shown and rethrown.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 picks which HCD rows take part. 0 limits the run to the single HCD held in
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every HCD whose 保険者マスタ row has SEL = 1. Any other value matches no
    ''' rows. The result is True on every normal return, because all failures leave through the
    ''' Throw in the Catch block.
    ''' </summary>
    Public Function J060112更51(gikbn1 As Integer) As Boolean

        '更新用

        Dim rtn As Boolean = False

        ' Declared outside the Try so the Finally block can see it. It stays Nothing if
        ' ExecuteSql2 fails, and the Finally test relies on that.
        Dim dr51 As OdbcDataReader = Nothing


        ' The SELECT text is assembled piece by piece. Every column gets a tb1_ alias, and the
        ' loop reads the reader only by those aliases.
        Dim SQL51 As String

        ' If a column is taken out of this list while the loop still reads its alias, the lookup
        ' by name fails at run time. The Catch then ends the whole run.
        SQL51 = "select "


        ' PKSEQ is the only column the UPDATE's where clause uses, so it must stay in this list.
        SQL51 += " tb1.PKSEQ as tb1_PKSEQ"
        SQL51 += ",tb1.NENDO as tb1_NENDO"
        SQL51 += ",tb1.TUKI as tb1_TUKI"
        SQL51 += ",tb1.TCD as tb1_TCD"
        SQL51 += ",tb1.HCD as tb1_HCD"
        SQL51 += ",tb1.DIV as tb1_DIV"
        SQL51 += ",tb1.CHKKEY as tb1_CHKKEY"
        ' The stored totals such as J1021, J1211 and J2815 are selected here, but the loop
        ' recomputes each of them. The UPDATE then overwrites them, so their current values have
        ' no influence on the result.
        SQL51 += ",tb1.J1021 as tb1_J1021"
        SQL51 += ",tb1.J1031 as tb1_J1031"
        SQL51 += ",tb1.J100101 as tb1_J100101"
        SQL51 += ",tb1.J100102 as tb1_J100102"
        SQL51 += ",tb1.J100103 as tb1_J100103"
        SQL51 += ",tb1.J100104 as tb1_J100104"
        SQL51 += ",tb1.J100105 as tb1_J100105"
        SQL51 += ",tb1.J100106 as tb1_J100106"
        SQL51 += ",tb1.J100107 as tb1_J100107"
        SQL51 += ",tb1.J100108 as tb1_J100108"
        SQL51 += ",tb1.J100109 as tb1_J100109"
        SQL51 += ",tb1.J100201 as tb1_J100201"
        SQL51 += ",tb1.J100202 as tb1_J100202"
        SQL51 += ",tb1.J100203 as tb1_J100203"
        SQL51 += ",tb1.J100204 as tb1_J100204"
        SQL51 += ",tb1.J100205 as tb1_J100205"
        SQL51 += ",tb1.J100206 as tb1_J100206"
        SQL51 += ",tb1.J100207 as tb1_J100207"
        SQL51 += ",tb1.J100208 as tb1_J100208"
        SQL51 += ",tb1.J100209 as tb1_J100209"
        SQL51 += ",tb1.J100301 as tb1_J100301"
        SQL51 += ",tb1.J100302 as tb1_J100302"
        SQL51 += ",tb1.J100303 as tb1_J100303"
        SQL51 += ",tb1.J100304 as tb1_J100304"
        SQL51 += ",tb1.J100305 as tb1_J100305"
        SQL51 += ",tb1.J100306 as tb1_J100306"
        SQL51 += ",tb1.J100307 as tb1_J100307"
        SQL51 += ",tb1.J100308 as tb1_J100308"
        SQL51 += ",tb1.J100309 as tb1_J100309"
        SQL51 += ",tb1.J100401 as tb1_J100401"
        SQL51 += ",tb1.J100402 as tb1_J100402"
        SQL51 += ",tb1.J100403 as tb1_J100403"
        SQL51 += ",tb1.J100404 as tb1_J100404"
        SQL51 += ",tb1.J100405 as tb1_J100405"
        SQL51 += ",tb1.J100406 as tb1_J100406"
        SQL51 += ",tb1.J100407 as tb1_J100407"
        SQL51 += ",tb1.J100408 as tb1_J100408"
        SQL51 += ",tb1.J100409 as tb1_J100409"
        SQL51 += ",tb1.J104001 as tb1_J104001"
        SQL51 += ",tb1.J104002 as tb1_J104002"
        SQL51 += ",tb1.J104003 as tb1_J104003"
        SQL51 += ",tb1.J104004 as tb1_J104004"
        SQL51 += ",tb1.J104005 as tb1_J104005"
        SQL51 += ",tb1.J104006 as tb1_J104006"
        SQL51 += ",tb1.J104007 as tb1_J104007"
        SQL51 += ",tb1.J104008 as tb1_J104008"
        SQL51 += ",tb1.J104009 as tb1_J104009"
        SQL51 += ",tb1.J104101 as tb1_J104101"
        SQL51 += ",tb1.J104102 as tb1_J104102"
        SQL51 += ",tb1.J104103 as tb1_J104103"
        SQL51 += ",tb1.J104104 as tb1_J104104"
        SQL51 += ",tb1.J104105 as tb1_J104105"
        SQL51 += ",tb1.J104106 as tb1_J104106"
        SQL51 += ",tb1.J104107 as tb1_J104107"
        SQL51 += ",tb1.J104108 as tb1_J104108"
        SQL51 += ",tb1.J104109 as tb1_J104109"
        SQL51 += ",tb1.J104401 as tb1_J104401"
        SQL51 += ",tb1.J104402 as tb1_J104402"
        SQL51 += ",tb1.J104403 as tb1_J104403"
        SQL51 += ",tb1.J104404 as tb1_J104404"
        SQL51 += ",tb1.J104405 as tb1_J104405"
        SQL51 += ",tb1.J104406 as tb1_J104406"
        SQL51 += ",tb1.J104407 as tb1_J104407"
        SQL51 += ",tb1.J104408 as tb1_J104408"
        SQL51 += ",tb1.J104409 as tb1_J104409"
        SQL51 += ",tb1.J104501 as tb1_J104501"
        SQL51 += ",tb1.J104502 as tb1_J104502"
        SQL51 += ",tb1.J104503 as tb1_J104503"
        SQL51 += ",tb1.J104504 as tb1_J104504"
        SQL51 += ",tb1.J104505 as tb1_J104505"
        SQL51 += ",tb1.J104506 as tb1_J104506"
        SQL51 += ",tb1.J104507 as tb1_J104507"
        SQL51 += ",tb1.J104508 as tb1_J104508"
        SQL51 += ",tb1.J104509 as tb1_J104509"
        ' J1201 and J1205 are the subtotals the loop rebuilds from the J104101..J104109 and
        ' J104501..J104509 blocks below. J1211 and J1215 are the totals built on top of them.
        SQL51 += ",tb1.J1201 as tb1_J1201"
        SQL51 += ",tb1.J1205 as tb1_J1205"
        SQL51 += ",tb1.J1211 as tb1_J1211"
        SQL51 += ",tb1.J1215 as tb1_J1215"
        SQL51 += ",tb1.J1321 as tb1_J1321"
        SQL51 += ",tb1.J1331 as tb1_J1331"
        SQL51 += ",tb1.J134101 as tb1_J134101"
        SQL51 += ",tb1.J134102 as tb1_J134102"
        SQL51 += ",tb1.J134103 as tb1_J134103"
        SQL51 += ",tb1.J134104 as tb1_J134104"
        SQL51 += ",tb1.J134105 as tb1_J134105"
        SQL51 += ",tb1.J134106 as tb1_J134106"
        SQL51 += ",tb1.J134107 as tb1_J134107"
        SQL51 += ",tb1.J134108 as tb1_J134108"
        SQL51 += ",tb1.J134109 as tb1_J134109"
        SQL51 += ",tb1.J134501 as tb1_J134501"
        SQL51 += ",tb1.J134502 as tb1_J134502"
        SQL51 += ",tb1.J134503 as tb1_J134503"
        SQL51 += ",tb1.J134504 as tb1_J134504"
        SQL51 += ",tb1.J134505 as tb1_J134505"
        SQL51 += ",tb1.J134506 as tb1_J134506"
        SQL51 += ",tb1.J134507 as tb1_J134507"
        SQL51 += ",tb1.J134508 as tb1_J134508"
        SQL51 += ",tb1.J134509 as tb1_J134509"
        SQL51 += ",tb1.J1501 as tb1_J1501"
        SQL51 += ",tb1.J1505 as tb1_J1505"
        SQL51 += ",tb1.J1511 as tb1_J1511"
        SQL51 += ",tb1.J1515 as tb1_J1515"
        SQL51 += ",tb1.J1621 as tb1_J1621"
        SQL51 += ",tb1.J1631 as tb1_J1631"
        SQL51 += ",tb1.J164101 as tb1_J164101"
        SQL51 += ",tb1.J164102 as tb1_J164102"
        SQL51 += ",tb1.J164103 as tb1_J164103"
        SQL51 += ",tb1.J164104 as tb1_J164104"
        SQL51 += ",tb1.J164105 as tb1_J164105"
        SQL51 += ",tb1.J164106 as tb1_J164106"
        SQL51 += ",tb1.J164107 as tb1_J164107"
        SQL51 += ",tb1.J164108 as tb1_J164108"
        SQL51 += ",tb1.J164109 as tb1_J164109"
        SQL51 += ",tb1.J164501 as tb1_J164501"
        SQL51 += ",tb1.J164502 as tb1_J164502"
        SQL51 += ",tb1.J164503 as tb1_J164503"
        SQL51 += ",tb1.J164504 as tb1_J164504"
        SQL51 += ",tb1.J164505 as tb1_J164505"
        SQL51 += ",tb1.J164506 as tb1_J164506"
        SQL51 += ",tb1.J164507 as tb1_J164507"
        SQL51 += ",tb1.J164508 as tb1_J164508"
        SQL51 += ",tb1.J164509 as tb1_J164509"
        SQL51 += ",tb1.J1801 as tb1_J1801"
        SQL51 += ",tb1.J1805 as tb1_J1805"
        SQL51 += ",tb1.J1811 as tb1_J1811"
        SQL51 += ",tb1.J1815 as tb1_J1815"
        ' The J20xx..J28xx columns mirror the J10xx..J18xx layout for the KBN codes 7214, 7215 and
        ' 7216. The only difference is that their totals also take in the DIV 07 row.
        SQL51 += ",tb1.J2021 as tb1_J2021"
        SQL51 += ",tb1.J2031 as tb1_J2031"
        SQL51 += ",tb1.J200101 as tb1_J200101"
        SQL51 += ",tb1.J200102 as tb1_J200102"
        SQL51 += ",tb1.J200103 as tb1_J200103"
        SQL51 += ",tb1.J200104 as tb1_J200104"
        SQL51 += ",tb1.J200105 as tb1_J200105"
        SQL51 += ",tb1.J200106 as tb1_J200106"
        SQL51 += ",tb1.J200107 as tb1_J200107"
        SQL51 += ",tb1.J200108 as tb1_J200108"
        SQL51 += ",tb1.J200109 as tb1_J200109"
        SQL51 += ",tb1.J200201 as tb1_J200201"
        SQL51 += ",tb1.J200202 as tb1_J200202"
        SQL51 += ",tb1.J200203 as tb1_J200203"
        SQL51 += ",tb1.J200204 as tb1_J200204"
        SQL51 += ",tb1.J200205 as tb1_J200205"
        SQL51 += ",tb1.J200206 as tb1_J200206"
        SQL51 += ",tb1.J200207 as tb1_J200207"
        SQL51 += ",tb1.J200208 as tb1_J200208"
        SQL51 += ",tb1.J200209 as tb1_J200209"
        SQL51 += ",tb1.J200301 as tb1_J200301"
        SQL51 += ",tb1.J200302 as tb1_J200302"
        SQL51 += ",tb1.J200303 as tb1_J200303"
        SQL51 += ",tb1.J200304 as tb1_J200304"
        SQL51 += ",tb1.J200305 as tb1_J200305"
        SQL51 += ",tb1.J200306 as tb1_J200306"
        SQL51 += ",tb1.J200307 as tb1_J200307"
        SQL51 += ",tb1.J200308 as tb1_J200308"
        SQL51 += ",tb1.J200309 as tb1_J200309"
        SQL51 += ",tb1.J200401 as tb1_J200401"
        SQL51 += ",tb1.J200402 as tb1_J200402"
        SQL51 += ",tb1.J200403 as tb1_J200403"
        SQL51 += ",tb1.J200404 as tb1_J200404"
        SQL51 += ",tb1.J200405 as tb1_J200405"
        SQL51 += ",tb1.J200406 as tb1_J200406"
        SQL51 += ",tb1.J200407 as tb1_J200407"
        SQL51 += ",tb1.J200408 as tb1_J200408"
        SQL51 += ",tb1.J200409 as tb1_J200409"
        SQL51 += ",tb1.J204001 as tb1_J204001"
        SQL51 += ",tb1.J204002 as tb1_J204002"
        SQL51 += ",tb1.J204003 as tb1_J204003"
        SQL51 += ",tb1.J204004 as tb1_J204004"
        SQL51 += ",tb1.J204005 as tb1_J204005"
        SQL51 += ",tb1.J204006 as tb1_J204006"
        SQL51 += ",tb1.J204007 as tb1_J204007"
        SQL51 += ",tb1.J204008 as tb1_J204008"
        SQL51 += ",tb1.J204009 as tb1_J204009"
        SQL51 += ",tb1.J204101 as tb1_J204101"
        SQL51 += ",tb1.J204102 as tb1_J204102"
        SQL51 += ",tb1.J204103 as tb1_J204103"
        SQL51 += ",tb1.J204104 as tb1_J204104"
        SQL51 += ",tb1.J204105 as tb1_J204105"
        SQL51 += ",tb1.J204106 as tb1_J204106"
        SQL51 += ",tb1.J204107 as tb1_J204107"
        SQL51 += ",tb1.J204108 as tb1_J204108"
        SQL51 += ",tb1.J204109 as tb1_J204109"
        SQL51 += ",tb1.J204401 as tb1_J204401"
        SQL51 += ",tb1.J204402 as tb1_J204402"
        SQL51 += ",tb1.J204403 as tb1_J204403"
        SQL51 += ",tb1.J204404 as tb1_J204404"
        SQL51 += ",tb1.J204405 as tb1_J204405"
        SQL51 += ",tb1.J204406 as tb1_J204406"
        SQL51 += ",tb1.J204407 as tb1_J204407"
        SQL51 += ",tb1.J204408 as tb1_J204408"
        SQL51 += ",tb1.J204409 as tb1_J204409"
        SQL51 += ",tb1.J204501 as tb1_J204501"
        SQL51 += ",tb1.J204502 as tb1_J204502"
        SQL51 += ",tb1.J204503 as tb1_J204503"
        SQL51 += ",tb1.J204504 as tb1_J204504"
        SQL51 += ",tb1.J204505 as tb1_J204505"
        SQL51 += ",tb1.J204506 as tb1_J204506"
        SQL51 += ",tb1.J204507 as tb1_J204507"
        SQL51 += ",tb1.J204508 as tb1_J204508"
        SQL51 += ",tb1.J204509 as tb1_J204509"
        SQL51 += ",tb1.J2201 as tb1_J2201"
        SQL51 += ",tb1.J2205 as tb1_J2205"
        SQL51 += ",tb1.J2211 as tb1_J2211"
        SQL51 += ",tb1.J2215 as tb1_J2215"
        SQL51 += ",tb1.J2321 as tb1_J2321"
        SQL51 += ",tb1.J2331 as tb1_J2331"
        SQL51 += ",tb1.J234101 as tb1_J234101"
        SQL51 += ",tb1.J234102 as tb1_J234102"
        SQL51 += ",tb1.J234103 as tb1_J234103"
        SQL51 += ",tb1.J234104 as tb1_J234104"
        SQL51 += ",tb1.J234105 as tb1_J234105"
        SQL51 += ",tb1.J234106 as tb1_J234106"
        SQL51 += ",tb1.J234107 as tb1_J234107"
        SQL51 += ",tb1.J234108 as tb1_J234108"
        SQL51 += ",tb1.J234109 as tb1_J234109"
        SQL51 += ",tb1.J234501 as tb1_J234501"
        SQL51 += ",tb1.J234502 as tb1_J234502"
        SQL51 += ",tb1.J234503 as tb1_J234503"
        SQL51 += ",tb1.J234504 as tb1_J234504"
        SQL51 += ",tb1.J234505 as tb1_J234505"
        SQL51 += ",tb1.J234506 as tb1_J234506"
        SQL51 += ",tb1.J234507 as tb1_J234507"
        SQL51 += ",tb1.J234508 as tb1_J234508"
        SQL51 += ",tb1.J234509 as tb1_J234509"
        SQL51 += ",tb1.J2501 as tb1_J2501"
        SQL51 += ",tb1.J2505 as tb1_J2505"
        SQL51 += ",tb1.J2511 as tb1_J2511"
        SQL51 += ",tb1.J2515 as tb1_J2515"
        SQL51 += ",tb1.J2621 as tb1_J2621"
        SQL51 += ",tb1.J2631 as tb1_J2631"
        SQL51 += ",tb1.J264101 as tb1_J264101"
        SQL51 += ",tb1.J264102 as tb1_J264102"
        SQL51 += ",tb1.J264103 as tb1_J264103"
        SQL51 += ",tb1.J264104 as tb1_J264104"
        SQL51 += ",tb1.J264105 as tb1_J264105"
        SQL51 += ",tb1.J264106 as tb1_J264106"
        SQL51 += ",tb1.J264107 as tb1_J264107"
        SQL51 += ",tb1.J264108 as tb1_J264108"
        SQL51 += ",tb1.J264109 as tb1_J264109"
        SQL51 += ",tb1.J264501 as tb1_J264501"
        SQL51 += ",tb1.J264502 as tb1_J264502"
        SQL51 += ",tb1.J264503 as tb1_J264503"
        SQL51 += ",tb1.J264504 as tb1_J264504"
        SQL51 += ",tb1.J264505 as tb1_J264505"
        SQL51 += ",tb1.J264506 as tb1_J264506"
        SQL51 += ",tb1.J264507 as tb1_J264507"
        SQL51 += ",tb1.J264508 as tb1_J264508"
        SQL51 += ",tb1.J264509 as tb1_J264509"
        SQL51 += ",tb1.J2801 as tb1_J2801"
        SQL51 += ",tb1.J2805 as tb1_J2805"
        SQL51 += ",tb1.J2811 as tb1_J2811"
        SQL51 += ",tb1.J2815 as tb1_J2815"

        ' Only JISY07011 is read in the main query. JISY08K7 and the DIV 07 rows of JISY07011 are
        ' reached later, row by row, through Refer2.
        SQL51 += " from JISY07011 as tb1"

        ' The row must match gﾈﾝﾄﾞ as a quoted NENDO and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as TCD, with HCD between
        ' 300 and 887 and DIV 06. With gikbn1 = 0 the first branch also requires HCD =
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With gikbn1 = 1 the second branch instead requires SEL = 1 in the 保険者マスタ
        ' row for the same TCD and HCD. With gikbn1 = 2 both branches are false and nothing is
        ' updated. A subquery used as a value must return at most one row, so duplicate 保険者マスタ
        ' rows for one TCD and HCD make the statement fail.
        SQL51 += "  where tb1.NENDO =  '" + gﾈﾝﾄﾞ + "'  and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + "  and  ((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + "  and   " + gikbn1.ToString + " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " + gikbn1.ToString + "= 1))  and  tb1.HCD between 300 and 887  and  tb1.DIV = 06 "

        ' Everything from the query to the last UPDATE sits inside one Try, so the first error
        ' anywhere ends the run for all remaining rows.
        Try

            ' The reader is opened here and stays open for the whole loop. Refer2 and
            ' db.ExecuteSql are called while it is still being read.
            dr51 = db.ExecuteSql2(SQL51)

            ' When no row matches, the loop is skipped and the function still returns True. An
            ' empty selection is therefore not treated as an error.
            If dr51.HasRows Then


                '各テーブル更新ループ 
                Do Until dr51.Read = False

                    Dim V_NENDO As Date = dr51("tb1_NENDO")

                    'J1021
                    Dim J1021 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And KBN = '7114'", "")
                    'J1031
                    Dim J1031 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And KBN = '7114'", "")

                    'J1201
                    Dim J104101 As Decimal = dr51("tb1_J104101")
                    ' Each stored column is converted implicitly to Decimal as it is read. A NULL
                    ' in any of these eighteen columns cannot convert to Decimal, which ends the
                    ' run through the Catch.
                    Dim J104102 As Decimal = dr51("tb1_J104102")
                    Dim J104103 As Decimal = dr51("tb1_J104103")
                    Dim J104104 As Decimal = dr51("tb1_J104104")
                    Dim J104105 As Decimal = dr51("tb1_J104105")
                    Dim J104106 As Decimal = dr51("tb1_J104106")
                    Dim J104107 As Decimal = dr51("tb1_J104107")
                    Dim J104108 As Decimal = dr51("tb1_J104108")
                    Dim J104109 As Decimal = dr51("tb1_J104109")
                    Dim J104501 As Decimal = dr51("tb1_J104501")
                    Dim J104502 As Decimal = dr51("tb1_J104502")
                    Dim J104503 As Decimal = dr51("tb1_J104503")
                    Dim J104504 As Decimal = dr51("tb1_J104504")
                    Dim J104505 As Decimal = dr51("tb1_J104505")
                    Dim J104506 As Decimal = dr51("tb1_J104506")
                    Dim J104507 As Decimal = dr51("tb1_J104507")
                    Dim J104508 As Decimal = dr51("tb1_J104508")
                    Dim J104509 As Decimal = dr51("tb1_J104509")

                    ' Each subtotal is the plain sum of a nine-column block in the same row. For
                    ' example, J104101..J104109 = 1, 2, 0, 0, 0, 0, 0, 0, 4 gives J1201 = 7.
                    Dim J1201 As Decimal = J104101 + J104102 + J104103 + J104104 + J104105 + J104106 + J104107 + J104108 + J104109
                    ' J1205 follows the same rule over the J1045xx block. Its only use is to feed
                    ' J1215, in the same way that J1201 feeds J1211.
                    Dim J1205 As Decimal = J104501 + J104502 + J104503 + J104504 + J104505 + J104506 + J104507 + J104508 + J104509

                    'J2021
                    Dim J2021 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And KBN = '7214'", "")
                    'J2031
                    Dim J2031 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And KBN = '7214'", "")

                    'J2201
                    Dim J204101 As Decimal = dr51("tb1_J204101")
                    ' This block is summed into J2201 below. That sum is written as J2201 and also
                    ' feeds J2211 together with the DIV 07 row's stored J2201.
                    Dim J204102 As Decimal = dr51("tb1_J204102")
                    Dim J204103 As Decimal = dr51("tb1_J204103")
                    Dim J204104 As Decimal = dr51("tb1_J204104")
                    Dim J204105 As Decimal = dr51("tb1_J204105")
                    Dim J204106 As Decimal = dr51("tb1_J204106")
                    Dim J204107 As Decimal = dr51("tb1_J204107")
                    Dim J204108 As Decimal = dr51("tb1_J204108")
                    Dim J204109 As Decimal = dr51("tb1_J204109")

                    ' This block is summed into J2205 below. J2205 feeds J2215 in the same way
                    ' that J2201 feeds J2211.
                    Dim J204501 As Decimal = dr51("tb1_J204501")
                    Dim J204502 As Decimal = dr51("tb1_J204502")
                    Dim J204503 As Decimal = dr51("tb1_J204503")
                    Dim J204504 As Decimal = dr51("tb1_J204504")
                    Dim J204505 As Decimal = dr51("tb1_J204505")
                    Dim J204506 As Decimal = dr51("tb1_J204506")
                    Dim J204507 As Decimal = dr51("tb1_J204507")
                    Dim J204508 As Decimal = dr51("tb1_J204508")
                    Dim J204509 As Decimal = dr51("tb1_J204509")

                    ' These are built only from this DIV 06 row. The DIV 07 share is added later,
                    ' inside the UPDATE text, and only to the ...11 and ...15 totals.
                    Dim J2201 As Decimal = J204101 + J204102 + J204103 + J204104 + J204105 + J204106 + J204107 + J204108 + J204109
                    Dim J2205 As Decimal = J204501 + J204502 + J204503 + J204504 + J204505 + J204506 + J204507 + J204508 + J204509

                    'J1321
                    Dim J1321 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And KBN = '7115'", "")
                    'J1331
                    Dim J1331 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And KBN = '7115'", "")

                    ' The KBN '7115' values above are paired with this J1341xx/J1345xx block, just
                    ' as KBN '7114' was paired with the J1041xx/J1045xx block.
                    Dim J134101 As Decimal = dr51("tb1_J134101")
                    Dim J134102 As Decimal = dr51("tb1_J134102")
                    Dim J134103 As Decimal = dr51("tb1_J134103")
                    Dim J134104 As Decimal = dr51("tb1_J134104")
                    Dim J134105 As Decimal = dr51("tb1_J134105")
                    Dim J134106 As Decimal = dr51("tb1_J134106")
                    Dim J134107 As Decimal = dr51("tb1_J134107")
                    Dim J134108 As Decimal = dr51("tb1_J134108")
                    Dim J134109 As Decimal = dr51("tb1_J134109")
                    Dim J134501 As Decimal = dr51("tb1_J134501")
                    Dim J134502 As Decimal = dr51("tb1_J134502")
                    Dim J134503 As Decimal = dr51("tb1_J134503")
                    Dim J134504 As Decimal = dr51("tb1_J134504")
                    Dim J134505 As Decimal = dr51("tb1_J134505")
                    Dim J134506 As Decimal = dr51("tb1_J134506")
                    Dim J134507 As Decimal = dr51("tb1_J134507")
                    Dim J134508 As Decimal = dr51("tb1_J134508")
                    Dim J134509 As Decimal = dr51("tb1_J134509")

                    ' J1501 and J1505 feed J1511 and J1515, using the same nine-column sum as
                    ' J1201 and J1205.
                    Dim J1501 As Decimal = J134101 + J134102 + J134103 + J134104 + J134105 + J134106 + J134107 + J134108 + J134109
                    Dim J1505 As Decimal = J134501 + J134502 + J134503 + J134504 + J134505 + J134506 + J134507 + J134508 + J134509

                    'J2321
                    Dim J2321 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And KBN = '7215'", "")
                    'J2331
                    Dim J2331 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And KBN = '7215'", "")

                    ' Paired with KBN '7215'. The J2501/J2505 sums built from this block are later
                    ' combined with the DIV 07 row's stored J2501 and J2505.
                    Dim J234101 As Decimal = dr51("tb1_J234101")
                    Dim J234102 As Decimal = dr51("tb1_J234102")
                    Dim J234103 As Decimal = dr51("tb1_J234103")
                    Dim J234104 As Decimal = dr51("tb1_J234104")
                    Dim J234105 As Decimal = dr51("tb1_J234105")
                    Dim J234106 As Decimal = dr51("tb1_J234106")
                    Dim J234107 As Decimal = dr51("tb1_J234107")
                    Dim J234108 As Decimal = dr51("tb1_J234108")
                    Dim J234109 As Decimal = dr51("tb1_J234109")
                    Dim J234501 As Decimal = dr51("tb1_J234501")
                    Dim J234502 As Decimal = dr51("tb1_J234502")
                    Dim J234503 As Decimal = dr51("tb1_J234503")
                    Dim J234504 As Decimal = dr51("tb1_J234504")
                    Dim J234505 As Decimal = dr51("tb1_J234505")
                    Dim J234506 As Decimal = dr51("tb1_J234506")
                    Dim J234507 As Decimal = dr51("tb1_J234507")
                    Dim J234508 As Decimal = dr51("tb1_J234508")
                    Dim J234509 As Decimal = dr51("tb1_J234509")

                    ' J2501 and J2505 are written unchanged, but J2511 and J2515 also take in the
                    ' DIV 07 row.
                    Dim J2501 As Decimal = J234101 + J234102 + J234103 + J234104 + J234105 + J234106 + J234107 + J234108 + J234109
                    Dim J2505 As Decimal = J234501 + J234502 + J234503 + J234504 + J234505 + J234506 + J234507 + J234508 + J234509

                    'J1621
                    Dim J1621 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And KBN = '7116'", "")
                    'J1631
                    Dim J1631 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And KBN = '7116'", "")

                    ' Paired with KBN '7116', following the same pattern as the 7114 and 7115
                    ' groups.
                    Dim J164101 As Decimal = dr51("tb1_J164101")
                    Dim J164102 As Decimal = dr51("tb1_J164102")
                    Dim J164103 As Decimal = dr51("tb1_J164103")
                    Dim J164104 As Decimal = dr51("tb1_J164104")
                    Dim J164105 As Decimal = dr51("tb1_J164105")
                    Dim J164106 As Decimal = dr51("tb1_J164106")
                    Dim J164107 As Decimal = dr51("tb1_J164107")
                    Dim J164108 As Decimal = dr51("tb1_J164108")
                    Dim J164109 As Decimal = dr51("tb1_J164109")
                    Dim J164501 As Decimal = dr51("tb1_J164501")
                    Dim J164502 As Decimal = dr51("tb1_J164502")
                    Dim J164503 As Decimal = dr51("tb1_J164503")
                    Dim J164504 As Decimal = dr51("tb1_J164504")
                    Dim J164505 As Decimal = dr51("tb1_J164505")
                    Dim J164506 As Decimal = dr51("tb1_J164506")
                    Dim J164507 As Decimal = dr51("tb1_J164507")
                    Dim J164508 As Decimal = dr51("tb1_J164508")
                    Dim J164509 As Decimal = dr51("tb1_J164509")

                    ' J1801 and J1805 complete the J1x groups. None of the J1x totals looks at the
                    ' DIV 07 row.
                    Dim J1801 As Decimal = J164101 + J164102 + J164103 + J164104 + J164105 + J164106 + J164107 + J164108 + J164109
                    Dim J1805 As Decimal = J164501 + J164502 + J164503 + J164504 + J164505 + J164506 + J164507 + J164508 + J164509

                    'J2621
                    Dim J2621 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And KBN = '7216'", "")
                    'J2631
                    Dim J2631 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And KBN = '7216'", "")

                    ' Paired with KBN '7216'. This is the last of the three groups whose totals
                    ' also take in the DIV 07 row.
                    Dim J264101 As Decimal = dr51("tb1_J264101")
                    Dim J264102 As Decimal = dr51("tb1_J264102")
                    Dim J264103 As Decimal = dr51("tb1_J264103")
                    Dim J264104 As Decimal = dr51("tb1_J264104")
                    Dim J264105 As Decimal = dr51("tb1_J264105")
                    Dim J264106 As Decimal = dr51("tb1_J264106")
                    Dim J264107 As Decimal = dr51("tb1_J264107")
                    Dim J264108 As Decimal = dr51("tb1_J264108")
                    Dim J264109 As Decimal = dr51("tb1_J264109")
                    Dim J264501 As Decimal = dr51("tb1_J264501")
                    Dim J264502 As Decimal = dr51("tb1_J264502")
                    Dim J264503 As Decimal = dr51("tb1_J264503")
                    Dim J264504 As Decimal = dr51("tb1_J264504")
                    Dim J264505 As Decimal = dr51("tb1_J264505")
                    Dim J264506 As Decimal = dr51("tb1_J264506")
                    Dim J264507 As Decimal = dr51("tb1_J264507")
                    Dim J264508 As Decimal = dr51("tb1_J264508")
                    Dim J264509 As Decimal = dr51("tb1_J264509")

                    ' Once these twelve sums exist, every value the UPDATE needs is ready except
                    ' the six DIV 07 lookups. Those lookups are made while the statement text is
                    ' being built.
                    Dim J2801 As Decimal = J264101 + J264102 + J264103 + J264104 + J264105 + J264106 + J264107 + J264108 + J264109
                    Dim J2805 As Decimal = J264501 + J264502 + J264503 + J264504 + J264505 + J264506 + J264507 + J264508 + J264509

                    ' The UPDATE statement is built fresh for each row that is read, and it is
                    ' sent before the next row is read.
                    Dim SQLU1 As String
                    SQLU1 = "UPDATE JISY07011 SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so the statement leaves them as they were. NENDO and CHKKEY are quoted,
                    ' while TCD, HCD and DIV are not.
                    SQLU1 += " NENDO =  '" & dr51("tb1_NENDO") & "'"
                    SQLU1 += ",TCD =  " & dr51("tb1_TCD")
                    SQLU1 += ",HCD =  " & dr51("tb1_HCD")
                    SQLU1 += ",DIV =  " & dr51("tb1_DIV")
                    SQLU1 += ",CHKKEY =  '" & dr51("tb1_CHKKEY") & "'"
                    ' The twelve values from JISY08K7 are stored as they are. They also serve as
                    ' the first two terms of each total pair.
                    SQLU1 += ",J1021 =  " & J1021
                    SQLU1 += ",J1031 =  " & J1031
                    SQLU1 += ",J1201 =  " & J1201
                    SQLU1 += ",J1205 =  " & J1205
                    ' Each ...11 total adds the two JISY08K7 values to the 01 subtotal, and each
                    ' ...15 total adds them to the 05 subtotal. For example, J1021 = 100, J1031 =
                    ' 20 and J1201 = 7 give J1211 = 127.
                    SQLU1 += ",J1211 =  " & (J1021 + J1031 + J1201)
                    SQLU1 += ",J1215 =  " & (J1021 + J1031 + J1205)
                    SQLU1 += ",J1321 =  " & J1321
                    SQLU1 += ",J1331 =  " & J1331
                    SQLU1 += ",J1501 =  " & J1501
                    SQLU1 += ",J1505 =  " & J1505
                    ' This follows the same three-term rule as J1211, using the KBN '7115' values
                    ' and the J1501/J1505 subtotals.
                    SQLU1 += ",J1511 =  " & (J1321 + J1331 + J1501)
                    SQLU1 += ",J1515 =  " & (J1321 + J1331 + J1505)
                    SQLU1 += ",J1621 =  " & J1621
                    SQLU1 += ",J1631 =  " & J1631
                    SQLU1 += ",J1801 =  " & J1801
                    SQLU1 += ",J1805 =  " & J1805
                    ' This is the last J1x pair. Like the others, it does not include the DIV 07
                    ' row.
                    SQLU1 += ",J1811 =  " & (J1621 + J1631 + J1801)
                    SQLU1 += ",J1815 =  " & (J1621 + J1631 + J1805)
                    SQLU1 += ",J2021 =  " & J2021
                    SQLU1 += ",J2031 =  " & J2031
                    SQLU1 += ",J2201 =  " & J2201
                    SQLU1 += ",J2205 =  " & J2205
                    ' The J2x totals add a fourth term, which is the same subtotal column as
                    ' stored in the DIV 07 row for this NENDO, TCD and HCD. For example, 100 + 20
                    ' + 7 + 5 from DIV 07 gives J2211 = 132. That term is whatever the DIV 07 row
                    ' holds when this line runs, so any step that updates it must run first for
                    ' the new value to appear here.
                    SQLU1 += ",J2211 =  " & (J2021 + J2031 + J2201 + Refer2("JISY07011", "J2201", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And DIV = 07", ""))
                    SQLU1 += ",J2215 =  " & (J2021 + J2031 + J2205 + Refer2("JISY07011", "J2205", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And DIV = 07", ""))
                    SQLU1 += ",J2321 =  " & J2321
                    SQLU1 += ",J2331 =  " & J2331
                    SQLU1 += ",J2501 =  " & J2501
                    SQLU1 += ",J2505 =  " & J2505
                    ' This follows the same four-term rule as J2211. The DIV 07 row's stored J2501
                    ' and J2505 supply the fourth term for this pair.
                    SQLU1 += ",J2511 =  " & (J2321 + J2331 + J2501 + Refer2("JISY07011", "J2501", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And DIV = 07", ""))
                    SQLU1 += ",J2515 =  " & (J2321 + J2331 + J2505 + Refer2("JISY07011", "J2505", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And DIV = 07", ""))
                    SQLU1 += ",J2621 =  " & J2621
                    SQLU1 += ",J2631 =  " & J2631
                    SQLU1 += ",J2801 =  " & J2801
                    SQLU1 += ",J2805 =  " & J2805
                    ' This follows the same four-term rule as J2211. The DIV 07 row's stored J2801
                    ' and J2805 supply the fourth term for this pair.
                    SQLU1 += ",J2811 =  " & (J2621 + J2631 + J2801 + Refer2("JISY07011", "J2801", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And DIV = 07", ""))
                    SQLU1 += ",J2815 =  " & (J2621 + J2631 + J2805 + Refer2("JISY07011", "J2805", "NENDO = '" & dr51("tb1_NENDO") & "' And TCD = " & dr51("tb1_TCD") & " And HCD = " & dr51("tb1_HCD") & " And DIV = 07", ""))

                    ' Keying on PKSEQ limits the change to the row just read. The DIV 07 row that
                    ' the J2x totals read is never written by this method.
                    SQLU1 += " where PKSEQ = " & dr51("tb1_PKSEQ") & ";"


                    ' Each row's UPDATE runs on its own as the loop proceeds. If a later row
                    ' fails, the rows before it have already been sent.
                    db.ExecuteSql(SQLU1)

                Loop

            End If

            ' This is reached only after every selected row has been updated, or when none
            ' matched.
            rtn = True

        Catch ex As Exception
            ' The message is shown before the exception is rethrown, so the user sees it even if
            ' the caller also reports the failure.
            MsgBox(ex.Message)
            ' The new exception puts the method name in front of the original message and keeps
            ' the original exception as its inner exception, so the caller can still reach the
            ' first error.
            Throw New Exception("J060112更51 " & ex.Message, ex)
        Finally

            ' This runs on both success and failure, and it only disposes the reader if
            ' ExecuteSql2 actually returned one.
            If dr51 IsNot Nothing Then dr51.Dispose()

        End Try

        ' Because the Catch always throws, this line only ever returns True.
        Return rtn
    End Function
End Class
