' Walks the DIV 09 rows of JISY07011 that match the globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and rebuilds their total columns. Everything happens in one pass. A select sent
' through the shared db object opens a reader. Each row's key columns then feed Refer2 lookups
' into JISY08K7 and into the DIV 10 row with the same key, and the row's nine-column groups are
' summed. An UPDATE keyed by PKSEQ goes through db.ExecuteSql before the next row is read. The
' globals and db are read at call time, and the reader stays open while the updates run;
' System.Data.Odbc supplies the OdbcDataReader type.
Imports System.Data.Odbc

Partial Public Class ClsKousin


    '------------------------------------------------------------------------------
    '機能：年度更新処理
    '
    '引数：なし 
    '
    '戻値：True:成功、False:失敗
    '
    '備考：
    '------------------------------------------------------------------------------
    Public Function J060113更51(ByVal gikbn1 As Integer) As Boolean
        ' Recomputes the yearly totals of every DIV 09 record in JISY07011 for the current fiscal
        ' year and prefecture, and writes each record back by PKSEQ. gikbn1 chooses the insurers:
        ' 0 takes only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every insurer whose 保険者マスタ row has SEL = 1. Any
        ' other value matches no rows, so nothing is updated and True is returned. The function
        ' either returns True or throws; it never returns False.
        Dim dReader As OdbcDataReader = Nothing
        ' Holds the result. It changes to True only after the whole loop has finished, and the
        ' Catch leaves by Throw, so the initial False never reaches the Return.
        Dim blnRtn As Boolean = False

        '更新SQL
        Dim SQL As String

        ' Receives each row's NENDO through an implicit conversion to DateTime. The assignment
        ' throws if the text cannot be converted, and that sends control to the Catch.
        Dim dKAISHI As DateTime    '年度開始日

        ' Every column is aliased with a tb1_ prefix, and the reads below use those alias names.
        ' Renaming a column or alias means changing the matching dReader call as well.
        SQL = "select "
        ' PKSEQ is the only column the UPDATE's where clause uses to find the row it rewrites.
        SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"
        ' NENDO, TCD and HCD are read back per row to build every Refer2 condition and the key
        ' part of the UPDATE, so they must stay in this select.
        SQL = SQL & ",tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TUKI as tb1_TUKI"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        ' DIV and CHKKEY are selected so they can be copied back unchanged into the UPDATE's SET
        ' list.
        SQL = SQL & ",tb1.DIV as tb1_DIV"
        SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"
        ' J1021 and J1031 are among the columns the UPDATE overwrites with values taken from the
        ' JISY08K7 lookups.
        SQL = SQL & ",tb1.J1021 as tb1_J1021"
        SQL = SQL & ",tb1.J1031 as tb1_J1031"
        ' The J1001nn to J1004nn columns come in groups of nine, with suffixes 01 through 09.
        SQL = SQL & ",tb1.J100101 as tb1_J100101"
        SQL = SQL & ",tb1.J100102 as tb1_J100102"
        SQL = SQL & ",tb1.J100103 as tb1_J100103"
        SQL = SQL & ",tb1.J100104 as tb1_J100104"
        SQL = SQL & ",tb1.J100105 as tb1_J100105"
        SQL = SQL & ",tb1.J100106 as tb1_J100106"
        SQL = SQL & ",tb1.J100107 as tb1_J100107"
        SQL = SQL & ",tb1.J100108 as tb1_J100108"
        SQL = SQL & ",tb1.J100109 as tb1_J100109"
        SQL = SQL & ",tb1.J100201 as tb1_J100201"
        SQL = SQL & ",tb1.J100202 as tb1_J100202"
        SQL = SQL & ",tb1.J100203 as tb1_J100203"
        SQL = SQL & ",tb1.J100204 as tb1_J100204"
        SQL = SQL & ",tb1.J100205 as tb1_J100205"
        SQL = SQL & ",tb1.J100206 as tb1_J100206"
        SQL = SQL & ",tb1.J100207 as tb1_J100207"
        SQL = SQL & ",tb1.J100208 as tb1_J100208"
        SQL = SQL & ",tb1.J100209 as tb1_J100209"
        SQL = SQL & ",tb1.J100301 as tb1_J100301"
        SQL = SQL & ",tb1.J100302 as tb1_J100302"
        SQL = SQL & ",tb1.J100303 as tb1_J100303"
        SQL = SQL & ",tb1.J100304 as tb1_J100304"
        SQL = SQL & ",tb1.J100305 as tb1_J100305"
        SQL = SQL & ",tb1.J100306 as tb1_J100306"
        SQL = SQL & ",tb1.J100307 as tb1_J100307"
        SQL = SQL & ",tb1.J100308 as tb1_J100308"
        SQL = SQL & ",tb1.J100309 as tb1_J100309"
        SQL = SQL & ",tb1.J100401 as tb1_J100401"
        SQL = SQL & ",tb1.J100402 as tb1_J100402"
        SQL = SQL & ",tb1.J100403 as tb1_J100403"
        SQL = SQL & ",tb1.J100404 as tb1_J100404"
        SQL = SQL & ",tb1.J100405 as tb1_J100405"
        SQL = SQL & ",tb1.J100406 as tb1_J100406"
        SQL = SQL & ",tb1.J100407 as tb1_J100407"
        SQL = SQL & ",tb1.J100408 as tb1_J100408"
        SQL = SQL & ",tb1.J100409 as tb1_J100409"
        ' The J1040nn to J1045nn groups also have nine columns each. The J1041nn and J1045nn
        ' groups are read in the loop and summed into J1201 and J1205.
        SQL = SQL & ",tb1.J104001 as tb1_J104001"
        SQL = SQL & ",tb1.J104002 as tb1_J104002"
        SQL = SQL & ",tb1.J104003 as tb1_J104003"
        SQL = SQL & ",tb1.J104004 as tb1_J104004"
        SQL = SQL & ",tb1.J104005 as tb1_J104005"
        SQL = SQL & ",tb1.J104006 as tb1_J104006"
        SQL = SQL & ",tb1.J104007 as tb1_J104007"
        SQL = SQL & ",tb1.J104008 as tb1_J104008"
        SQL = SQL & ",tb1.J104009 as tb1_J104009"
        SQL = SQL & ",tb1.J104101 as tb1_J104101"
        SQL = SQL & ",tb1.J104102 as tb1_J104102"
        SQL = SQL & ",tb1.J104103 as tb1_J104103"
        SQL = SQL & ",tb1.J104104 as tb1_J104104"
        SQL = SQL & ",tb1.J104105 as tb1_J104105"
        SQL = SQL & ",tb1.J104106 as tb1_J104106"
        SQL = SQL & ",tb1.J104107 as tb1_J104107"
        SQL = SQL & ",tb1.J104108 as tb1_J104108"
        SQL = SQL & ",tb1.J104109 as tb1_J104109"
        SQL = SQL & ",tb1.J104401 as tb1_J104401"
        SQL = SQL & ",tb1.J104402 as tb1_J104402"
        SQL = SQL & ",tb1.J104403 as tb1_J104403"
        SQL = SQL & ",tb1.J104404 as tb1_J104404"
        SQL = SQL & ",tb1.J104405 as tb1_J104405"
        SQL = SQL & ",tb1.J104406 as tb1_J104406"
        SQL = SQL & ",tb1.J104407 as tb1_J104407"
        SQL = SQL & ",tb1.J104408 as tb1_J104408"
        SQL = SQL & ",tb1.J104409 as tb1_J104409"
        SQL = SQL & ",tb1.J104501 as tb1_J104501"
        SQL = SQL & ",tb1.J104502 as tb1_J104502"
        SQL = SQL & ",tb1.J104503 as tb1_J104503"
        SQL = SQL & ",tb1.J104504 as tb1_J104504"
        SQL = SQL & ",tb1.J104505 as tb1_J104505"
        SQL = SQL & ",tb1.J104506 as tb1_J104506"
        SQL = SQL & ",tb1.J104507 as tb1_J104507"
        SQL = SQL & ",tb1.J104508 as tb1_J104508"
        SQL = SQL & ",tb1.J104509 as tb1_J104509"
        ' J1201, J1205, J1211 and J1215 are all recomputed in the UPDATE from the J1041nn and
        ' J1045nn sums and the KBN 7117 lookups.
        SQL = SQL & ",tb1.J1201 as tb1_J1201"
        SQL = SQL & ",tb1.J1205 as tb1_J1205"
        SQL = SQL & ",tb1.J1211 as tb1_J1211"
        SQL = SQL & ",tb1.J1215 as tb1_J1215"
        ' J1321 and J1331 receive the KBN 7118 lookups. The J1341nn and J1345nn groups selected
        ' below feed J1501 and J1505.
        SQL = SQL & ",tb1.J1321 as tb1_J1321"
        SQL = SQL & ",tb1.J1331 as tb1_J1331"
        SQL = SQL & ",tb1.J134101 as tb1_J134101"
        SQL = SQL & ",tb1.J134102 as tb1_J134102"
        SQL = SQL & ",tb1.J134103 as tb1_J134103"
        SQL = SQL & ",tb1.J134104 as tb1_J134104"
        SQL = SQL & ",tb1.J134105 as tb1_J134105"
        SQL = SQL & ",tb1.J134106 as tb1_J134106"
        SQL = SQL & ",tb1.J134107 as tb1_J134107"
        SQL = SQL & ",tb1.J134108 as tb1_J134108"
        SQL = SQL & ",tb1.J134109 as tb1_J134109"
        SQL = SQL & ",tb1.J134501 as tb1_J134501"
        SQL = SQL & ",tb1.J134502 as tb1_J134502"
        SQL = SQL & ",tb1.J134503 as tb1_J134503"
        SQL = SQL & ",tb1.J134504 as tb1_J134504"
        SQL = SQL & ",tb1.J134505 as tb1_J134505"
        SQL = SQL & ",tb1.J134506 as tb1_J134506"
        SQL = SQL & ",tb1.J134507 as tb1_J134507"
        SQL = SQL & ",tb1.J134508 as tb1_J134508"
        SQL = SQL & ",tb1.J134509 as tb1_J134509"
        ' J1501 to J1515 are rewritten from the J1341nn and J1345nn sums plus the KBN 7118
        ' lookups.
        SQL = SQL & ",tb1.J1501 as tb1_J1501"
        SQL = SQL & ",tb1.J1505 as tb1_J1505"
        SQL = SQL & ",tb1.J1511 as tb1_J1511"
        SQL = SQL & ",tb1.J1515 as tb1_J1515"
        ' J1621 and J1631 take the KBN 7119 lookups. The J1641nn and J1645nn groups feed J1801 and
        ' J1805.
        SQL = SQL & ",tb1.J1621 as tb1_J1621"
        SQL = SQL & ",tb1.J1631 as tb1_J1631"
        SQL = SQL & ",tb1.J164101 as tb1_J164101"
        SQL = SQL & ",tb1.J164102 as tb1_J164102"
        SQL = SQL & ",tb1.J164103 as tb1_J164103"
        SQL = SQL & ",tb1.J164104 as tb1_J164104"
        SQL = SQL & ",tb1.J164105 as tb1_J164105"
        SQL = SQL & ",tb1.J164106 as tb1_J164106"
        SQL = SQL & ",tb1.J164107 as tb1_J164107"
        SQL = SQL & ",tb1.J164108 as tb1_J164108"
        SQL = SQL & ",tb1.J164109 as tb1_J164109"
        SQL = SQL & ",tb1.J164501 as tb1_J164501"
        SQL = SQL & ",tb1.J164502 as tb1_J164502"
        SQL = SQL & ",tb1.J164503 as tb1_J164503"
        SQL = SQL & ",tb1.J164504 as tb1_J164504"
        SQL = SQL & ",tb1.J164505 as tb1_J164505"
        SQL = SQL & ",tb1.J164506 as tb1_J164506"
        SQL = SQL & ",tb1.J164507 as tb1_J164507"
        SQL = SQL & ",tb1.J164508 as tb1_J164508"
        SQL = SQL & ",tb1.J164509 as tb1_J164509"
        ' J1801 to J1815 are rebuilt from the J1641nn and J1645nn sums and the KBN 7119 lookups.
        SQL = SQL & ",tb1.J1801 as tb1_J1801"
        SQL = SQL & ",tb1.J1805 as tb1_J1805"
        SQL = SQL & ",tb1.J1811 as tb1_J1811"
        SQL = SQL & ",tb1.J1815 as tb1_J1815"
        ' The J20xxxx block repeats the J10xxxx layout, and its totals are filled from the 72xx
        ' KBN codes rather than the 71xx codes.
        SQL = SQL & ",tb1.J2021 as tb1_J2021"
        SQL = SQL & ",tb1.J2031 as tb1_J2031"
        SQL = SQL & ",tb1.J200101 as tb1_J200101"
        SQL = SQL & ",tb1.J200102 as tb1_J200102"
        SQL = SQL & ",tb1.J200103 as tb1_J200103"
        SQL = SQL & ",tb1.J200104 as tb1_J200104"
        SQL = SQL & ",tb1.J200105 as tb1_J200105"
        SQL = SQL & ",tb1.J200106 as tb1_J200106"
        SQL = SQL & ",tb1.J200107 as tb1_J200107"
        SQL = SQL & ",tb1.J200108 as tb1_J200108"
        SQL = SQL & ",tb1.J200109 as tb1_J200109"
        SQL = SQL & ",tb1.J200201 as tb1_J200201"
        SQL = SQL & ",tb1.J200202 as tb1_J200202"
        SQL = SQL & ",tb1.J200203 as tb1_J200203"
        SQL = SQL & ",tb1.J200204 as tb1_J200204"
        SQL = SQL & ",tb1.J200205 as tb1_J200205"
        SQL = SQL & ",tb1.J200206 as tb1_J200206"
        SQL = SQL & ",tb1.J200207 as tb1_J200207"
        SQL = SQL & ",tb1.J200208 as tb1_J200208"
        SQL = SQL & ",tb1.J200209 as tb1_J200209"
        SQL = SQL & ",tb1.J200301 as tb1_J200301"
        SQL = SQL & ",tb1.J200302 as tb1_J200302"
        SQL = SQL & ",tb1.J200303 as tb1_J200303"
        SQL = SQL & ",tb1.J200304 as tb1_J200304"
        SQL = SQL & ",tb1.J200305 as tb1_J200305"
        SQL = SQL & ",tb1.J200306 as tb1_J200306"
        SQL = SQL & ",tb1.J200307 as tb1_J200307"
        SQL = SQL & ",tb1.J200308 as tb1_J200308"
        SQL = SQL & ",tb1.J200309 as tb1_J200309"
        SQL = SQL & ",tb1.J200401 as tb1_J200401"
        SQL = SQL & ",tb1.J200402 as tb1_J200402"
        SQL = SQL & ",tb1.J200403 as tb1_J200403"
        SQL = SQL & ",tb1.J200404 as tb1_J200404"
        SQL = SQL & ",tb1.J200405 as tb1_J200405"
        SQL = SQL & ",tb1.J200406 as tb1_J200406"
        SQL = SQL & ",tb1.J200407 as tb1_J200407"
        SQL = SQL & ",tb1.J200408 as tb1_J200408"
        SQL = SQL & ",tb1.J200409 as tb1_J200409"
        ' The J2041nn and J2045nn groups are summed into J2201 and J2205. Those sums, together
        ' with the DIV 10 row's stored values, make up J2211 and J2215.
        SQL = SQL & ",tb1.J204001 as tb1_J204001"
        SQL = SQL & ",tb1.J204002 as tb1_J204002"
        SQL = SQL & ",tb1.J204003 as tb1_J204003"
        SQL = SQL & ",tb1.J204004 as tb1_J204004"
        SQL = SQL & ",tb1.J204005 as tb1_J204005"
        SQL = SQL & ",tb1.J204006 as tb1_J204006"
        SQL = SQL & ",tb1.J204007 as tb1_J204007"
        SQL = SQL & ",tb1.J204008 as tb1_J204008"
        SQL = SQL & ",tb1.J204009 as tb1_J204009"
        SQL = SQL & ",tb1.J204101 as tb1_J204101"
        SQL = SQL & ",tb1.J204102 as tb1_J204102"
        SQL = SQL & ",tb1.J204103 as tb1_J204103"
        SQL = SQL & ",tb1.J204104 as tb1_J204104"
        SQL = SQL & ",tb1.J204105 as tb1_J204105"
        SQL = SQL & ",tb1.J204106 as tb1_J204106"
        SQL = SQL & ",tb1.J204107 as tb1_J204107"
        SQL = SQL & ",tb1.J204108 as tb1_J204108"
        SQL = SQL & ",tb1.J204109 as tb1_J204109"
        SQL = SQL & ",tb1.J204401 as tb1_J204401"
        SQL = SQL & ",tb1.J204402 as tb1_J204402"
        SQL = SQL & ",tb1.J204403 as tb1_J204403"
        SQL = SQL & ",tb1.J204404 as tb1_J204404"
        SQL = SQL & ",tb1.J204405 as tb1_J204405"
        SQL = SQL & ",tb1.J204406 as tb1_J204406"
        SQL = SQL & ",tb1.J204407 as tb1_J204407"
        SQL = SQL & ",tb1.J204408 as tb1_J204408"
        SQL = SQL & ",tb1.J204409 as tb1_J204409"
        SQL = SQL & ",tb1.J204501 as tb1_J204501"
        SQL = SQL & ",tb1.J204502 as tb1_J204502"
        SQL = SQL & ",tb1.J204503 as tb1_J204503"
        SQL = SQL & ",tb1.J204504 as tb1_J204504"
        SQL = SQL & ",tb1.J204505 as tb1_J204505"
        SQL = SQL & ",tb1.J204506 as tb1_J204506"
        SQL = SQL & ",tb1.J204507 as tb1_J204507"
        SQL = SQL & ",tb1.J204508 as tb1_J204508"
        SQL = SQL & ",tb1.J204509 as tb1_J204509"
        ' J2201 to J2215 are selected here, but the UPDATE recomputes each of them from the groups
        ' above and from DIV 10 lookups.
        SQL = SQL & ",tb1.J2201 as tb1_J2201"
        SQL = SQL & ",tb1.J2205 as tb1_J2205"
        SQL = SQL & ",tb1.J2211 as tb1_J2211"
        SQL = SQL & ",tb1.J2215 as tb1_J2215"
        ' J2321 and J2331 take the KBN 7218 lookups, and the J2341nn and J2345nn groups feed J2501
        ' and J2505.
        SQL = SQL & ",tb1.J2321 as tb1_J2321"
        SQL = SQL & ",tb1.J2331 as tb1_J2331"
        SQL = SQL & ",tb1.J234101 as tb1_J234101"
        SQL = SQL & ",tb1.J234102 as tb1_J234102"
        SQL = SQL & ",tb1.J234103 as tb1_J234103"
        SQL = SQL & ",tb1.J234104 as tb1_J234104"
        SQL = SQL & ",tb1.J234105 as tb1_J234105"
        SQL = SQL & ",tb1.J234106 as tb1_J234106"
        SQL = SQL & ",tb1.J234107 as tb1_J234107"
        SQL = SQL & ",tb1.J234108 as tb1_J234108"
        SQL = SQL & ",tb1.J234109 as tb1_J234109"
        SQL = SQL & ",tb1.J234501 as tb1_J234501"
        SQL = SQL & ",tb1.J234502 as tb1_J234502"
        SQL = SQL & ",tb1.J234503 as tb1_J234503"
        SQL = SQL & ",tb1.J234504 as tb1_J234504"
        SQL = SQL & ",tb1.J234505 as tb1_J234505"
        SQL = SQL & ",tb1.J234506 as tb1_J234506"
        SQL = SQL & ",tb1.J234507 as tb1_J234507"
        SQL = SQL & ",tb1.J234508 as tb1_J234508"
        SQL = SQL & ",tb1.J234509 as tb1_J234509"
        SQL = SQL & ",tb1.J2501 as tb1_J2501"
        SQL = SQL & ",tb1.J2505 as tb1_J2505"
        SQL = SQL & ",tb1.J2511 as tb1_J2511"
        SQL = SQL & ",tb1.J2515 as tb1_J2515"
        ' J2621 and J2631 take the KBN 7219 lookups, and the J2641nn and J2645nn groups feed J2801
        ' and J2805.
        SQL = SQL & ",tb1.J2621 as tb1_J2621"
        SQL = SQL & ",tb1.J2631 as tb1_J2631"
        SQL = SQL & ",tb1.J264101 as tb1_J264101"
        SQL = SQL & ",tb1.J264102 as tb1_J264102"
        SQL = SQL & ",tb1.J264103 as tb1_J264103"
        SQL = SQL & ",tb1.J264104 as tb1_J264104"
        SQL = SQL & ",tb1.J264105 as tb1_J264105"
        SQL = SQL & ",tb1.J264106 as tb1_J264106"
        SQL = SQL & ",tb1.J264107 as tb1_J264107"
        SQL = SQL & ",tb1.J264108 as tb1_J264108"
        SQL = SQL & ",tb1.J264109 as tb1_J264109"
        SQL = SQL & ",tb1.J264501 as tb1_J264501"
        SQL = SQL & ",tb1.J264502 as tb1_J264502"
        SQL = SQL & ",tb1.J264503 as tb1_J264503"
        SQL = SQL & ",tb1.J264504 as tb1_J264504"
        SQL = SQL & ",tb1.J264505 as tb1_J264505"
        SQL = SQL & ",tb1.J264506 as tb1_J264506"
        SQL = SQL & ",tb1.J264507 as tb1_J264507"
        SQL = SQL & ",tb1.J264508 as tb1_J264508"
        SQL = SQL & ",tb1.J264509 as tb1_J264509"
        ' The last four columns close the select list, and the from clause is appended straight
        ' after them.
        SQL = SQL & ",tb1.J2801 as tb1_J2801"
        SQL = SQL & ",tb1.J2805 as tb1_J2805"
        SQL = SQL & ",tb1.J2811 as tb1_J2811"
        SQL = SQL & ",tb1.J2815 as tb1_J2815"

        ''ベース表
        SQL = SQL & " from JISY07011 as tb1"

        ' The two gikbn1 branches exclude each other, so the insurer number is ignored when gikbn1
        ' is 1. If an insurer has no 保険者マスタ row, the subquery yields NULL and the comparison with
        ' 1 is not true, so that insurer is skipped. The subquery must return at most one row per
        ' TCD and HCD. BETWEEN includes both ends, so HCD 300 and 887 are selected. NENDO is
        ' compared as a quoted string, while TCD, HCD and DIV are compared unquoted.
        SQL = SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " _
            & gikbn1.ToString & " = 0) or ( " _
            & "(select SEL from 保険者マスタ where " _
            & " TCD = tb1.TCD " _
            & " and  HCD = tb1.HCD) " _
            & " = 1 " _
            & " and   " & gikbn1.ToString & "= 1" _
            & ")) " _
            & " and  tb1.HCD between 300 and 887 " _
            & " and  tb1.DIV = " & "09" & " "

        ' The Try covers both running the select and every per-row update, so a failure at any
        ' point reaches the same Catch.
        Try
            '年度更新処理
            dReader = db.ExecuteSql2(SQL)

            ' An empty result skips the loop, and the method still returns True.
            If dReader.HasRows = True Then

                ' Each pass reuses the SQL variable for that row's UPDATE text. The select text is
                ' no longer needed once ExecuteSql2 has returned the reader.
                While dReader.Read()


                    ' The column is read by its tb1_ alias. Every later dReader access in this
                    ' loop reads the same current row until Read is called again.
                    dKAISHI = dReader("tb1_NENDO")
                    ' Each record costs 18 single-value lookups: 12 in JISY08K7 and 6 in
                    ' JISY07011. All of them are keyed on this record's NENDO, TCD and HCD. The
                    ' first expression nets J0011, J0071 and J0171 against their 5-suffixed
                    ' counterparts; the second does the same for five column pairs. Each KBN code
                    ' is queried with both expressions.
                    Dim J0011 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And KBN = '7117'", "")
                    ' Example for the five-pair expression: J0031 = 10, J0035 = 2 and every other
                    ' pair at 0 gives 8. The condition quotes NENDO and KBN and leaves TCD and HCD
                    ' unquoted, the same way the select compares them.
                    Dim J0031 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And KBN = '7117'", "")

                    ' Each column value is converted implicitly from Object to Decimal. A NULL in
                    ' any of these columns cannot be converted and throws, which ends the loop and
                    ' rethrows from the Catch.
                    Dim J104101 As Decimal = dReader("tb1_J104101")
                    ' The remaining J1041nn columns follow the same pattern. Their order matters
                    ' only for readability, because they are all added together.
                    Dim J104102 As Decimal = dReader("tb1_J104102")
                    Dim J104103 As Decimal = dReader("tb1_J104103")
                    Dim J104104 As Decimal = dReader("tb1_J104104")
                    Dim J104105 As Decimal = dReader("tb1_J104105")
                    Dim J104106 As Decimal = dReader("tb1_J104106")
                    Dim J104107 As Decimal = dReader("tb1_J104107")
                    Dim J104108 As Decimal = dReader("tb1_J104108")
                    Dim J104109 As Decimal = dReader("tb1_J104109")
                    ' The J1045nn group is kept apart from J1041nn because the two sums go to
                    ' separate columns, J1201 and J1205.
                    Dim J104501 As Decimal = dReader("tb1_J104501")
                    Dim J104502 As Decimal = dReader("tb1_J104502")
                    Dim J104503 As Decimal = dReader("tb1_J104503")
                    Dim J104504 As Decimal = dReader("tb1_J104504")
                    Dim J104505 As Decimal = dReader("tb1_J104505")
                    Dim J104506 As Decimal = dReader("tb1_J104506")
                    Dim J104507 As Decimal = dReader("tb1_J104507")
                    Dim J104508 As Decimal = dReader("tb1_J104508")
                    Dim J104509 As Decimal = dReader("tb1_J104509")

                    ' J1201 is the sum of the nine J1041nn columns, and J1205 is the sum of the
                    ' nine J1045nn columns. Example: nine values of 100 give 900. The later
                    ' nine-column totals follow the same layout.
                    Dim J1201 As Decimal = J104101 + J104102 + J104103 + J104104 + J104105 + J104106 + J104107 + J104108 + J104109
                    Dim J1205 As Decimal = J104501 + J104502 + J104503 + J104504 + J104505 + J104506 + J104507 + J104508 + J104509
                    ' KBN 7217 is queried with the same two expressions as 7117 and the same key.
                    ' Only the KBN literal differs between the two lookups.
                    Dim J1011 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And KBN = '7217'", "")
                    Dim J1031 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And KBN = '7217'", "")

                    ' The J2041nn and J2045nn columns are read and converted just like the J1041nn
                    ' group. A NULL in any of them throws in the same way.
                    Dim J204101 As Decimal = dReader("tb1_J204101")
                    Dim J204102 As Decimal = dReader("tb1_J204102")
                    Dim J204103 As Decimal = dReader("tb1_J204103")
                    Dim J204104 As Decimal = dReader("tb1_J204104")
                    Dim J204105 As Decimal = dReader("tb1_J204105")
                    Dim J204106 As Decimal = dReader("tb1_J204106")
                    Dim J204107 As Decimal = dReader("tb1_J204107")
                    Dim J204108 As Decimal = dReader("tb1_J204108")
                    Dim J204109 As Decimal = dReader("tb1_J204109")
                    ' The J2045nn group is summed into J2205, which J2215 later combines with the
                    ' DIV 10 J2205.
                    Dim J204501 As Decimal = dReader("tb1_J204501")
                    Dim J204502 As Decimal = dReader("tb1_J204502")
                    Dim J204503 As Decimal = dReader("tb1_J204503")
                    Dim J204504 As Decimal = dReader("tb1_J204504")
                    Dim J204505 As Decimal = dReader("tb1_J204505")
                    Dim J204506 As Decimal = dReader("tb1_J204506")
                    Dim J204507 As Decimal = dReader("tb1_J204507")
                    Dim J204508 As Decimal = dReader("tb1_J204508")
                    Dim J204509 As Decimal = dReader("tb1_J204509")


                    ' J2201 goes into the UPDATE twice: once on its own as J2201, and once inside
                    ' the J2211 total.
                    Dim J2201 As Decimal = J204101 + J204102 + J204103 + J204104 + J204105 + J204106 + J204107 + J204108 + J204109
                    Dim J2205 As Decimal = J204501 + J204502 + J204503 + J204504 + J204505 + J204506 + J204507 + J204508 + J204509


                    ' Both the J1021 and J1041 locals come from KBN 7118 and are written to J1321
                    ' and J1331, not to the columns named J1021 or J1041. They also feed J1511 and
                    ' J1515.
                    Dim J1021 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And KBN = '7118'", "")
                    Dim J1041 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And KBN = '7118'", "")


                    ' The J1341nn and J1345nn groups are read from the current row with the same
                    ' implicit Decimal conversion.
                    Dim J134101 As Decimal = dReader("tb1_J134101")
                    Dim J134102 As Decimal = dReader("tb1_J134102")
                    Dim J134103 As Decimal = dReader("tb1_J134103")
                    Dim J134104 As Decimal = dReader("tb1_J134104")
                    Dim J134105 As Decimal = dReader("tb1_J134105")
                    Dim J134106 As Decimal = dReader("tb1_J134106")
                    Dim J134107 As Decimal = dReader("tb1_J134107")
                    Dim J134108 As Decimal = dReader("tb1_J134108")
                    Dim J134109 As Decimal = dReader("tb1_J134109")
                    Dim J134501 As Decimal = dReader("tb1_J134501")
                    Dim J134502 As Decimal = dReader("tb1_J134502")
                    Dim J134503 As Decimal = dReader("tb1_J134503")
                    Dim J134504 As Decimal = dReader("tb1_J134504")
                    Dim J134505 As Decimal = dReader("tb1_J134505")
                    Dim J134506 As Decimal = dReader("tb1_J134506")
                    Dim J134507 As Decimal = dReader("tb1_J134507")
                    Dim J134508 As Decimal = dReader("tb1_J134508")
                    Dim J134509 As Decimal = dReader("tb1_J134509")

                    ' Example: J1021 = 400, J1041 = 100 and J1501 = 900 give J1511 = 1400 in the
                    ' UPDATE.
                    Dim J1501 As Decimal = J134101 + J134102 + J134103 + J134104 + J134105 + J134106 + J134107 + J134108 + J134109
                    Dim J1505 As Decimal = J134501 + J134502 + J134503 + J134504 + J134505 + J134506 + J134507 + J134508 + J134509


                    ' The J1211 and J1231 locals hold the KBN 7218 results. They are written to
                    ' J2321 and J2331, and they also start the J2511 and J2515 totals.
                    Dim J1211 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And KBN = '7218'", "")
                    Dim J1231 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And KBN = '7218'", "")

                    ' The J2341nn and J2345nn groups become J2501 and J2505. Each sum is then
                    ' added to the DIV 10 row's stored value of the same name.
                    Dim J234101 As Decimal = dReader("tb1_J234101")
                    Dim J234102 As Decimal = dReader("tb1_J234102")
                    Dim J234103 As Decimal = dReader("tb1_J234103")
                    Dim J234104 As Decimal = dReader("tb1_J234104")
                    Dim J234105 As Decimal = dReader("tb1_J234105")
                    Dim J234106 As Decimal = dReader("tb1_J234106")
                    Dim J234107 As Decimal = dReader("tb1_J234107")
                    Dim J234108 As Decimal = dReader("tb1_J234108")
                    Dim J234109 As Decimal = dReader("tb1_J234109")
                    Dim J234501 As Decimal = dReader("tb1_J234501")
                    Dim J234502 As Decimal = dReader("tb1_J234502")
                    Dim J234503 As Decimal = dReader("tb1_J234503")
                    Dim J234504 As Decimal = dReader("tb1_J234504")
                    Dim J234505 As Decimal = dReader("tb1_J234505")
                    Dim J234506 As Decimal = dReader("tb1_J234506")
                    Dim J234507 As Decimal = dReader("tb1_J234507")
                    Dim J234508 As Decimal = dReader("tb1_J234508")
                    Dim J234509 As Decimal = dReader("tb1_J234509")

                    ' J2501 sums the nine J2341nn columns. For example, nine values of 50 give
                    ' 450.
                    Dim J2501 As Decimal = J234101 + J234102 + J234103 + J234104 + J234105 + J234106 + J234107 + J234108 + J234109
                    Dim J2505 As Decimal = J234501 + J234502 + J234503 + J234504 + J234505 + J234506 + J234507 + J234508 + J234509

                    ' The J1411 and J1431 locals hold the KBN 7119 results. They are written to
                    ' J1621 and J1631 and also start the J1811 and J1815 totals.
                    Dim J1411 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And KBN = '7119'", "")
                    Dim J1431 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And KBN = '7119'", "")

                    ' The J1641nn and J1645nn groups are read here and summed into J1801 and
                    ' J1805.
                    Dim J164101 As Decimal = dReader("tb1_J164101")
                    Dim J164102 As Decimal = dReader("tb1_J164102")
                    Dim J164103 As Decimal = dReader("tb1_J164103")
                    Dim J164104 As Decimal = dReader("tb1_J164104")
                    Dim J164105 As Decimal = dReader("tb1_J164105")
                    Dim J164106 As Decimal = dReader("tb1_J164106")
                    Dim J164107 As Decimal = dReader("tb1_J164107")
                    Dim J164108 As Decimal = dReader("tb1_J164108")
                    Dim J164109 As Decimal = dReader("tb1_J164109")
                    Dim J164501 As Decimal = dReader("tb1_J164501")
                    Dim J164502 As Decimal = dReader("tb1_J164502")
                    Dim J164503 As Decimal = dReader("tb1_J164503")
                    Dim J164504 As Decimal = dReader("tb1_J164504")
                    Dim J164505 As Decimal = dReader("tb1_J164505")
                    Dim J164506 As Decimal = dReader("tb1_J164506")
                    Dim J164507 As Decimal = dReader("tb1_J164507")
                    Dim J164508 As Decimal = dReader("tb1_J164508")
                    Dim J164509 As Decimal = dReader("tb1_J164509")


                    ' J1801 is both written on its own and added into J1811, and J1805 is used the
                    ' same way in J1815.
                    Dim J1801 As Decimal = J164101 + J164102 + J164103 + J164104 + J164105 + J164106 + J164107 + J164108 + J164109
                    Dim J1805 As Decimal = J164501 + J164502 + J164503 + J164504 + J164505 + J164506 + J164507 + J164508 + J164509


                    ' The J1611 and J1631 locals hold the KBN 7219 results. They go to J2621 and
                    ' J2631 and start the J2811 and J2815 totals.
                    Dim J1611 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And KBN = '7219'", "")
                    Dim J1631 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And KBN = '7219'", "")

                    ' The J2641nn and J2645nn groups are the last ones read from the row before
                    ' the UPDATE text is built.
                    Dim J264101 As Decimal = dReader("tb1_J264101")
                    Dim J264102 As Decimal = dReader("tb1_J264102")
                    Dim J264103 As Decimal = dReader("tb1_J264103")
                    Dim J264104 As Decimal = dReader("tb1_J264104")
                    Dim J264105 As Decimal = dReader("tb1_J264105")
                    Dim J264106 As Decimal = dReader("tb1_J264106")
                    Dim J264107 As Decimal = dReader("tb1_J264107")
                    Dim J264108 As Decimal = dReader("tb1_J264108")
                    Dim J264109 As Decimal = dReader("tb1_J264109")
                    Dim J264501 As Decimal = dReader("tb1_J264501")
                    Dim J264502 As Decimal = dReader("tb1_J264502")
                    Dim J264503 As Decimal = dReader("tb1_J264503")
                    Dim J264504 As Decimal = dReader("tb1_J264504")
                    Dim J264505 As Decimal = dReader("tb1_J264505")
                    Dim J264506 As Decimal = dReader("tb1_J264506")
                    Dim J264507 As Decimal = dReader("tb1_J264507")
                    Dim J264508 As Decimal = dReader("tb1_J264508")
                    Dim J264509 As Decimal = dReader("tb1_J264509")

                    ' J2801 and J2805 are the final group sums. They are used both as plain
                    ' columns and inside J2811 and J2815.
                    Dim J2801 As Decimal = J264101 + J264102 + J264103 + J264104 + J264105 + J264106 + J264107 + J264108 + J264109
                    Dim J2805 As Decimal = J264501 + J264502 + J264503 + J264504 + J264505 + J264506 + J264507 + J264508 + J264509

                    ' The key columns are written back with the values just read, so only the J
                    ' columns actually change. The record is found by PKSEQ alone.
                    SQL = "UPDATE JISY07011 SET "
                    ' The reader value is concatenated as text, so NENDO is written back in single
                    ' quotes exactly as it was read.
                    SQL = SQL & " NENDO =  '" & dReader("tb1_NENDO") & "'"
                    ' TCD and HCD are written unquoted, which matches the numeric comparisons in
                    ' the select's where clause.
                    SQL = SQL & ",TCD =  " & dReader("tb1_TCD")
                    SQL = SQL & ",HCD =  " & dReader("tb1_HCD")
                    ' DIV is written unquoted, just as it is compared in the select.
                    SQL = SQL & ",DIV =  " & dReader("tb1_DIV")
                    ' CHKKEY is copied back in quotes without change, so running the method again
                    ' leaves it the same.
                    SQL = SQL & ",CHKKEY =  '" & dReader("tb1_CHKKEY") & "'"
                    ' The local names do not match the columns they fill. The SET clause decides
                    ' the target: the KBN 7117 results go to J1021 and J1031, 7118 to J1321 and
                    ' J1331, 7119 to J1621 and J1631, 7217 to J2021 and J2031, 7218 to J2321 and
                    ' J2331, and 7219 to J2621 and J2631.
                    SQL = SQL & ",J1021 =  " & J0011.ToString   '国保応益負担額
                    ' The KBN 7117 five-pair result goes into J1031, and J1211 and J1215 build on
                    ' it together with J1021.
                    SQL = SQL & ",J1031 =  " & J0031.ToString   '後期応益負担額
                    ' J1201 and J1205 store the two nine-column sums directly, and the next two
                    ' columns reuse them.
                    SQL = SQL & ",J1201 =  " & J1201.ToString   '国保介護納付計
                    SQL = SQL & ",J1205 =  " & J1205.ToString   '後期介護納付計
                    ' J1211 and J1215 share J0011 + J0031 and differ only in J1201 versus J1205.
                    ' Example: 1000 + 2000 + 900 = 3900.
                    SQL = SQL & ",J1211 =  " & (J0011 + J0031 + J1201).ToString   '介護給付費合計額
                    ' J1215 uses the same J0011 + J0031 base as J1211 but adds J1205 in place of
                    ' J1201.
                    SQL = SQL & ",J1215 =  " & (J0011 + J0031 + J1205).ToString   '介護給付費合計額
                    ' This column gets the KBN 7118 net from the J0011-style expression, held in
                    ' the local called J1021.
                    SQL = SQL & ",J1321 =  " & J1021.ToString   '国保被用者保険等支援
                    SQL = SQL & ",J1331 =  " & J1041.ToString   '後期被用者保険等支援
                    ' J1501 and J1505 store the J1341nn and J1345nn sums, which the next two
                    ' columns reuse.
                    SQL = SQL & ",J1501 =  " & J1501.ToString   '国保公費負担額
                    SQL = SQL & ",J1505 =  " & J1505.ToString   '後期公費負担額
                    ' J1511 and J1515 share J1021 + J1041 and differ only in adding J1501 or
                    ' J1505.
                    SQL = SQL & ",J1511 =  " & (J1021 + J1041 + J1501).ToString   '公費負担額合計
                    SQL = SQL & ",J1515 =  " & (J1021 + J1041 + J1505).ToString   '公費負担額合計
                    ' These two columns receive the KBN 7119 results held in the J1411 and J1431
                    ' locals.
                    SQL = SQL & ",J1621 =  " & J1411.ToString   '国保普通徴収額
                    SQL = SQL & ",J1631 =  " & J1431.ToString   '後期普通徴収額
                    SQL = SQL & ",J1801 =  " & J1801.ToString   '国保特別徴収額
                    SQL = SQL & ",J1805 =  " & J1805.ToString   '後期特別徴収額
                    ' Example: J1411 = 300, J1431 = 200 and J1801 = 900 give J1811 = 1400. J1815
                    ' swaps J1801 for J1805.
                    SQL = SQL & ",J1811 =  " & (J1411 + J1431 + J1801).ToString   '保険料徴収額(収納必要額)
                    SQL = SQL & ",J1815 =  " & (J1411 + J1431 + J1805).ToString   '保険料徴収額(収納必要額)
                    ' These two columns receive the KBN 7217 results, held in the J1011 and J1031
                    ' locals.
                    SQL = SQL & ",J2021 =  " & J1011.ToString   '国保納付金負担
                    SQL = SQL & ",J2031 =  " & J1031.ToString   '後期納付金負担
                    ' J2201 and J2205 are this row's fresh sums. The totals below add them to the
                    ' DIV 10 row's stored values of the same names.
                    SQL = SQL & ",J2201 =  " & J2201.ToString   '国保基金充当額
                    SQL = SQL & ",J2205 =  " & J2205.ToString   '後期基金充当額

                    ' J2211 adds the J2201 stored on the DIV = 10 record of the same year,
                    ' prefecture and insurer to this record's fresh J2201. The DIV 10 record is
                    ' only read here, because the select takes DIV 09 rows only. Example: J1011 =
                    ' 500, J1031 = 300, J2201 = 900 and a DIV 10 J2201 of 200 give 1900.
                    SQL = SQL & ",J2211 =  " & (J1011 + J1031 + J2201 + Refer2("JISY07011", "J2201", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And DIV = 10", "")).ToString  '差引過不足額(決算額)
                    ' J2215 mirrors J2211. It takes J1011 + J1031 plus this row's J2205, plus the
                    ' J2205 stored on the DIV 10 row with the same NENDO, TCD and HCD.
                    SQL = SQL & ",J2215 =  " & (J1011 + J1031 + J2205 + Refer2("JISY07011", "J2205", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And DIV = 10", "")).ToString   '差引過不足額(決算額)
                    ' The KBN 7218 results, held in the J1211 and J1231 locals, are stored in
                    ' J2321 and J2331.
                    SQL = SQL & ",J2321 =  " & J1211.ToString        '国保被用者保険等支援
                    SQL = SQL & ",J2331 =  " & J1231.ToString        '後期被用者保険等支援
                    ' J2501 and J2505 are written from this row's J2341nn and J2345nn sums before
                    ' being combined with DIV 10 values.
                    SQL = SQL & ",J2501 =  " & J2501.ToString        '国保保険給付費
                    SQL = SQL & ",J2505 =  " & J2505.ToString        '後期保険給付費
                    ' Uses the same pattern as J2211: the 7218 lookups plus this record's J2501,
                    ' plus the J2501 stored on the DIV 10 record.
                    SQL = SQL & ",J2511 =  " & (J1211 + J1231 + J2501 + Refer2("JISY07011", "J2501", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And DIV = 10", "")).ToString   '保険給付費
                    SQL = SQL & ",J2515 =  " & (J1211 + J1231 + J2505 + Refer2("JISY07011", "J2505", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And DIV = 10", "")).ToString   '保険給付費
                    ' The KBN 7219 results, held in the J1611 and J1631 locals, are stored in
                    ' J2621 and J2631.
                    SQL = SQL & ",J2621 =  " & J1611.ToString          '国保直診勘定繰出金
                    SQL = SQL & ",J2631 =  " & J1631.ToString          '後期直診勘定繰出金
                    ' J2801 and J2805 are the J2641nn and J2645nn sums. They also feed J2811 and
                    ' J2815.
                    SQL = SQL & ",J2801 =  " & J2801.ToString          '国保条例
                    SQL = SQL & ",J2805 =  " & J2805.ToString          '後期条例
                    ' Uses the same pattern again: the 7219 lookups plus this record's J2801, plus
                    ' the J2801 stored on the DIV 10 record.
                    SQL = SQL & ",J2811 =  " & (J1611 + J1631 + J2801 + Refer2("JISY07011", "J2801", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And DIV = 10", "")).ToString '繰出金合計
                    ' J2815 mirrors J2811, adding this row's J2805 and the DIV 10 row's J2805 to
                    ' the same 7219 pair.
                    SQL = SQL & ",J2815 =  " & (J1611 + J1631 + J2805 + Refer2("JISY07011", "J2805", "NENDO = '" & dReader("tb1_NENDO") & "' And TCD = " & dReader("tb1_TCD") & " And HCD = " & dReader("tb1_HCD") & " And DIV = 10", "")).ToString '繰出金合計

                    ' PKSEQ is concatenated unquoted, and the statement ends with a semicolon
                    ' before it is sent.
                    SQL = SQL & " where PKSEQ = " & dReader("tb1_PKSEQ") & ";"

                    ' Each UPDATE runs while the reader is still open on the select. Records
                    ' updated before a failure on a later record are not undone by this method.
                    db.ExecuteSql(SQL)

                End While

            End If

            ' This is reached only when every record has been updated without an exception.
            blnRtn = True

        Catch ex As Exception

            ' MsgBox is modal, so the wrapped exception is only thrown after the message box has
            ' been closed.
            MsgBox(ex.Message)

            ' The exception is wrapped with the method name prefixed to the message, and the
            ' original is kept as InnerException. Callers see an exception, not a False result.
            Throw New Exception("J060113更51 " & ex.Message, ex)

        Finally
            ' The reader is disposed on both the success path and the failure path.
            If dReader IsNot Nothing Then
                ' Disposing the reader releases the select's result set, including when the method
                ' exits by the rethrow.
                dReader.Dispose()
            End If

        End Try

        ' The Catch always throws, so control only arrives here through the Finally after the
        ' normal path, which has already set the value to True.
        Return blnRtn

    End Function


End Class
