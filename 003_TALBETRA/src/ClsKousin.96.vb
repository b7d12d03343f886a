' Resets stored result columns in JISY07001 through two SQL steps that run in order. First, a
' select built from the fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is read through an
' OdbcDataReader. Then, for each row read, an UPDATE keyed on that row's PKSEQ is issued while the
' reader stays open. The only parameter is the scope flag, so those three fields must hold the
' intended year, prefecture and insurer before the call. Every row is handled inside one Try, and
' the reader is released in Finally whichever way the method leaves.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Blanks the text result columns and zeroes the numeric result columns of JISY07001. It
    ''' affects rows for the year gﾈﾝﾄﾞ and prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ with DIV 00, for one insurer
    ''' or for all selected insurers as chosen by gikbn1.
    ''' </summary>
    Public Function J06001更22(ByVal gikbn1 As Integer) As Boolean
        ' Starting as Nothing lets Finally tell whether a reader was ever obtained, since rs1 is
        ' assigned only once the select text has been executed.
        Dim rs1 As OdbcDataReader = Nothing

        ' The method ends in only two ways: it returns True, or it throws. False is never returned
        ' to the caller, so callers must handle the exception rather than test for False.
        J06001更22 = False

        ' Every selected column carries a tb1_ alias, and the loop reads the row key only through
        ' the alias tb1_PKSEQ, so that alias has to stay if this list is reordered or trimmed.
        ' Each appended piece starts with a space or a comma, and that is what keeps the joined
        ' text valid SQL. The list holds 7 key columns plus 11 groups of 15, 172 columns in all.
        Dim strSQL1 As String = "select "
        ' PKSEQ is the one value taken from each row to address its update.
        strSQL1 += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL1 += ",tb1.NENDO as tb1_NENDO"
        ' TUKI is neither filtered nor grouped, so every row for the year that passes the where
        ' clause is reset, whatever its TUKI. For example, twelve rows for one insurer that differ
        ' only in TUKI lead to twelve separate updates.
        strSQL1 += ",tb1.TUKI as tb1_TUKI"
        strSQL1 += ",tb1.TCD as tb1_TCD"
        ' HCD serves twice in the where clause, as the single-insurer match and as the key into
        ' 保険者マスタ for the SEL lookup. If 保険者マスタ has no row for a TCD and HCD pair, the subquery
        ' yields NULL, and NULL = 1 is not true, so that row is excluded when gikbn1 is 1.
        strSQL1 += ",tb1.HCD as tb1_HCD"
        ' The where clause keeps only DIV 00, so rows with any other DIV are never touched by this
        ' method.
        strSQL1 += ",tb1.DIV as tb1_DIV"
        ' CHKKEY plays no part in the filter, so rows are reset whatever it holds.
        strSQL1 += ",tb1.CHKKEY as tb1_CHKKEY"
        ' Groups follow in the order J2001, J2002, J2003, J2004, J2040, J2041, J2042, J2044,
        ' J2045, J2047, J2048, each with suffixes 01 through 15, in the same order the update uses
        ' for the groups it changes.
        strSQL1 += ",tb1.J200101 as tb1_J200101"
        strSQL1 += ",tb1.J200102 as tb1_J200102"
        strSQL1 += ",tb1.J200103 as tb1_J200103"
        strSQL1 += ",tb1.J200104 as tb1_J200104"
        strSQL1 += ",tb1.J200105 as tb1_J200105"
        strSQL1 += ",tb1.J200106 as tb1_J200106"
        strSQL1 += ",tb1.J200107 as tb1_J200107"
        strSQL1 += ",tb1.J200108 as tb1_J200108"
        strSQL1 += ",tb1.J200109 as tb1_J200109"
        strSQL1 += ",tb1.J200110 as tb1_J200110"
        strSQL1 += ",tb1.J200111 as tb1_J200111"
        strSQL1 += ",tb1.J200112 as tb1_J200112"
        strSQL1 += ",tb1.J200113 as tb1_J200113"
        strSQL1 += ",tb1.J200114 as tb1_J200114"
        strSQL1 += ",tb1.J200115 as tb1_J200115"
        strSQL1 += ",tb1.J200201 as tb1_J200201"
        strSQL1 += ",tb1.J200202 as tb1_J200202"
        strSQL1 += ",tb1.J200203 as tb1_J200203"
        strSQL1 += ",tb1.J200204 as tb1_J200204"
        strSQL1 += ",tb1.J200205 as tb1_J200205"
        strSQL1 += ",tb1.J200206 as tb1_J200206"
        strSQL1 += ",tb1.J200207 as tb1_J200207"
        strSQL1 += ",tb1.J200208 as tb1_J200208"
        strSQL1 += ",tb1.J200209 as tb1_J200209"
        strSQL1 += ",tb1.J200210 as tb1_J200210"
        strSQL1 += ",tb1.J200211 as tb1_J200211"
        strSQL1 += ",tb1.J200212 as tb1_J200212"
        strSQL1 += ",tb1.J200213 as tb1_J200213"
        strSQL1 += ",tb1.J200214 as tb1_J200214"
        strSQL1 += ",tb1.J200215 as tb1_J200215"
        strSQL1 += ",tb1.J200301 as tb1_J200301"
        strSQL1 += ",tb1.J200302 as tb1_J200302"
        strSQL1 += ",tb1.J200303 as tb1_J200303"
        strSQL1 += ",tb1.J200304 as tb1_J200304"
        strSQL1 += ",tb1.J200305 as tb1_J200305"
        strSQL1 += ",tb1.J200306 as tb1_J200306"
        strSQL1 += ",tb1.J200307 as tb1_J200307"
        strSQL1 += ",tb1.J200308 as tb1_J200308"
        strSQL1 += ",tb1.J200309 as tb1_J200309"
        strSQL1 += ",tb1.J200310 as tb1_J200310"
        strSQL1 += ",tb1.J200311 as tb1_J200311"
        strSQL1 += ",tb1.J200312 as tb1_J200312"
        strSQL1 += ",tb1.J200313 as tb1_J200313"
        strSQL1 += ",tb1.J200314 as tb1_J200314"
        strSQL1 += ",tb1.J200315 as tb1_J200315"
        strSQL1 += ",tb1.J200401 as tb1_J200401"
        strSQL1 += ",tb1.J200402 as tb1_J200402"
        strSQL1 += ",tb1.J200403 as tb1_J200403"
        strSQL1 += ",tb1.J200404 as tb1_J200404"
        strSQL1 += ",tb1.J200405 as tb1_J200405"
        strSQL1 += ",tb1.J200406 as tb1_J200406"
        strSQL1 += ",tb1.J200407 as tb1_J200407"
        strSQL1 += ",tb1.J200408 as tb1_J200408"
        strSQL1 += ",tb1.J200409 as tb1_J200409"
        strSQL1 += ",tb1.J200410 as tb1_J200410"
        strSQL1 += ",tb1.J200411 as tb1_J200411"
        strSQL1 += ",tb1.J200412 as tb1_J200412"
        strSQL1 += ",tb1.J200413 as tb1_J200413"
        strSQL1 += ",tb1.J200414 as tb1_J200414"
        strSQL1 += ",tb1.J200415 as tb1_J200415"
        ' J2040 is the last group that the update blanks with ''.
        strSQL1 += ",tb1.J204001 as tb1_J204001"
        strSQL1 += ",tb1.J204002 as tb1_J204002"
        strSQL1 += ",tb1.J204003 as tb1_J204003"
        strSQL1 += ",tb1.J204004 as tb1_J204004"
        strSQL1 += ",tb1.J204005 as tb1_J204005"
        strSQL1 += ",tb1.J204006 as tb1_J204006"
        strSQL1 += ",tb1.J204007 as tb1_J204007"
        strSQL1 += ",tb1.J204008 as tb1_J204008"
        strSQL1 += ",tb1.J204009 as tb1_J204009"
        strSQL1 += ",tb1.J204010 as tb1_J204010"
        strSQL1 += ",tb1.J204011 as tb1_J204011"
        strSQL1 += ",tb1.J204012 as tb1_J204012"
        strSQL1 += ",tb1.J204013 as tb1_J204013"
        strSQL1 += ",tb1.J204014 as tb1_J204014"
        strSQL1 += ",tb1.J204015 as tb1_J204015"
        ' J2041 is the first group that the update writes as numeric zero.
        strSQL1 += ",tb1.J204101 as tb1_J204101"
        strSQL1 += ",tb1.J204102 as tb1_J204102"
        strSQL1 += ",tb1.J204103 as tb1_J204103"
        strSQL1 += ",tb1.J204104 as tb1_J204104"
        strSQL1 += ",tb1.J204105 as tb1_J204105"
        strSQL1 += ",tb1.J204106 as tb1_J204106"
        strSQL1 += ",tb1.J204107 as tb1_J204107"
        strSQL1 += ",tb1.J204108 as tb1_J204108"
        strSQL1 += ",tb1.J204109 as tb1_J204109"
        strSQL1 += ",tb1.J204110 as tb1_J204110"
        strSQL1 += ",tb1.J204111 as tb1_J204111"
        strSQL1 += ",tb1.J204112 as tb1_J204112"
        strSQL1 += ",tb1.J204113 as tb1_J204113"
        strSQL1 += ",tb1.J204114 as tb1_J204114"
        strSQL1 += ",tb1.J204115 as tb1_J204115"
        ' The J2042 columns are read here, but the update has no assignment for them, so their
        ' values stay as they were, just like those of J2047 and J2048.
        strSQL1 += ",tb1.J204201 as tb1_J204201"
        strSQL1 += ",tb1.J204202 as tb1_J204202"
        strSQL1 += ",tb1.J204203 as tb1_J204203"
        strSQL1 += ",tb1.J204204 as tb1_J204204"
        strSQL1 += ",tb1.J204205 as tb1_J204205"
        strSQL1 += ",tb1.J204206 as tb1_J204206"
        strSQL1 += ",tb1.J204207 as tb1_J204207"
        strSQL1 += ",tb1.J204208 as tb1_J204208"
        strSQL1 += ",tb1.J204209 as tb1_J204209"
        strSQL1 += ",tb1.J204210 as tb1_J204210"
        strSQL1 += ",tb1.J204211 as tb1_J204211"
        strSQL1 += ",tb1.J204212 as tb1_J204212"
        strSQL1 += ",tb1.J204213 as tb1_J204213"
        strSQL1 += ",tb1.J204214 as tb1_J204214"
        strSQL1 += ",tb1.J204215 as tb1_J204215"
        ' J2044 and J2045 are the other two groups that are zeroed, after J2041.
        strSQL1 += ",tb1.J204401 as tb1_J204401"
        strSQL1 += ",tb1.J204402 as tb1_J204402"
        strSQL1 += ",tb1.J204403 as tb1_J204403"
        strSQL1 += ",tb1.J204404 as tb1_J204404"
        strSQL1 += ",tb1.J204405 as tb1_J204405"
        strSQL1 += ",tb1.J204406 as tb1_J204406"
        strSQL1 += ",tb1.J204407 as tb1_J204407"
        strSQL1 += ",tb1.J204408 as tb1_J204408"
        strSQL1 += ",tb1.J204409 as tb1_J204409"
        strSQL1 += ",tb1.J204410 as tb1_J204410"
        strSQL1 += ",tb1.J204411 as tb1_J204411"
        strSQL1 += ",tb1.J204412 as tb1_J204412"
        strSQL1 += ",tb1.J204413 as tb1_J204413"
        strSQL1 += ",tb1.J204414 as tb1_J204414"
        strSQL1 += ",tb1.J204415 as tb1_J204415"
        strSQL1 += ",tb1.J204501 as tb1_J204501"
        strSQL1 += ",tb1.J204502 as tb1_J204502"
        strSQL1 += ",tb1.J204503 as tb1_J204503"
        strSQL1 += ",tb1.J204504 as tb1_J204504"
        strSQL1 += ",tb1.J204505 as tb1_J204505"
        strSQL1 += ",tb1.J204506 as tb1_J204506"
        strSQL1 += ",tb1.J204507 as tb1_J204507"
        strSQL1 += ",tb1.J204508 as tb1_J204508"
        strSQL1 += ",tb1.J204509 as tb1_J204509"
        strSQL1 += ",tb1.J204510 as tb1_J204510"
        strSQL1 += ",tb1.J204511 as tb1_J204511"
        strSQL1 += ",tb1.J204512 as tb1_J204512"
        strSQL1 += ",tb1.J204513 as tb1_J204513"
        strSQL1 += ",tb1.J204514 as tb1_J204514"
        strSQL1 += ",tb1.J204515 as tb1_J204515"
        strSQL1 += ",tb1.J204701 as tb1_J204701"
        strSQL1 += ",tb1.J204702 as tb1_J204702"
        strSQL1 += ",tb1.J204703 as tb1_J204703"
        strSQL1 += ",tb1.J204704 as tb1_J204704"
        strSQL1 += ",tb1.J204705 as tb1_J204705"
        strSQL1 += ",tb1.J204706 as tb1_J204706"
        strSQL1 += ",tb1.J204707 as tb1_J204707"
        strSQL1 += ",tb1.J204708 as tb1_J204708"
        strSQL1 += ",tb1.J204709 as tb1_J204709"
        strSQL1 += ",tb1.J204710 as tb1_J204710"
        strSQL1 += ",tb1.J204711 as tb1_J204711"
        strSQL1 += ",tb1.J204712 as tb1_J204712"
        strSQL1 += ",tb1.J204713 as tb1_J204713"
        strSQL1 += ",tb1.J204714 as tb1_J204714"
        strSQL1 += ",tb1.J204715 as tb1_J204715"
        strSQL1 += ",tb1.J204801 as tb1_J204801"
        strSQL1 += ",tb1.J204802 as tb1_J204802"
        strSQL1 += ",tb1.J204803 as tb1_J204803"
        strSQL1 += ",tb1.J204804 as tb1_J204804"
        strSQL1 += ",tb1.J204805 as tb1_J204805"
        strSQL1 += ",tb1.J204806 as tb1_J204806"
        strSQL1 += ",tb1.J204807 as tb1_J204807"
        strSQL1 += ",tb1.J204808 as tb1_J204808"
        strSQL1 += ",tb1.J204809 as tb1_J204809"
        strSQL1 += ",tb1.J204810 as tb1_J204810"
        strSQL1 += ",tb1.J204811 as tb1_J204811"
        strSQL1 += ",tb1.J204812 as tb1_J204812"
        strSQL1 += ",tb1.J204813 as tb1_J204813"
        strSQL1 += ",tb1.J204814 as tb1_J204814"
        strSQL1 += ",tb1.J204815 as tb1_J204815"
        ' The from clause begins with a space so it does not merge with the last alias. In the
        ' where clause that follows, gikbn1 is written into the text as a literal. With 0, the two
        ' branches read "0 = 0" and "0= 1", so only the HCD match can succeed. With 1, they read
        ' "1 = 0" and "1= 1", so only the SEL test can. NENDO is compared against a quoted
        ' literal, while TCD and HCD are inserted as unquoted numbers from ToString.
        strSQL1 += " from JISY07001 as tb1"
        ' gikbn1 picks the scope. With 0, only rows for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match. With 1, every row
        ' whose insurer has SEL = 1 in 保険者マスタ for the same TCD and HCD matches, and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' is ignored. Any other value matches nothing, so the method returns True without changing
        ' anything.
        strSQL1 += "  where tb1.NENDO = " _
                & " '" & Me.gﾈﾝﾄﾞ & "' " _
                & " and " _
                & " tb1.TCD =  " & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                & "  and " _
                & " ((tb1.HCD =  " & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " _
                & gikbn1.ToString() & " = " & "0) " _
                & "or ( " _
                & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " _
                & " and   " _
                & gikbn1.ToString() & "= " & "1" _
                & ")" _
                & ")" _
                & "  and" _
                & "  tb1.DIV = " & "00 "

        ' A single Try covers the select and every update. If one update throws partway, the loop
        ' stops there and the remaining rows keep their old values. Rows updated before the
        ' failure stay changed, because nothing here rolls them back.
        Try


            ' The select text goes to ExecuteSql2, and its result is held in rs1, which is both
            ' tested for rows and read by the loop below.
            rs1 = db.ExecuteSql2(strSQL1)

            ' An empty result skips the loop and still reports success.
            If rs1.HasRows = True Then


                ' Each pass declares a fresh strSQL2 with its own initial text, so nothing from
                ' one row's statement carries over into the next.
                While (rs1.Read)
                    ' Each group from J2001 through J2040 is blanked and each group from J2041
                    ' through J2045 is zeroed. Each group has 15 columns, suffixed 01 to 15. That
                    ' makes 5 x 15 = 75 text columns and 3 x 15 = 45 numeric columns per row.
                    ' J2047xx and J2048xx are selected but not listed here, so their values are
                    ' kept.
                    Dim strSQL2 As String = "UPDATE JISY07001 SET "
                    ' The first assignment has no leading comma and each later one starts with
                    ' one, so entries can be appended at the end. A new first entry would have to
                    ' take over this shape. Blanks are written as the SQL literal '' rather than
                    ' NULL.
                    strSQL2 += " J200101 = " & "''"
                    strSQL2 += ",J200102 = " & "''"
                    strSQL2 += ",J200103 = " & "''"
                    strSQL2 += ",J200104 = " & "''"
                    strSQL2 += ",J200105 = " & "''"
                    strSQL2 += ",J200106 = " & "''"
                    strSQL2 += ",J200107 = " & "''"
                    strSQL2 += ",J200108 = " & "''"
                    strSQL2 += ",J200109 = " & "''"
                    strSQL2 += ",J200110 = " & "''"
                    strSQL2 += ",J200111 = " & "''"
                    strSQL2 += ",J200112 = " & "''"
                    strSQL2 += ",J200113 = " & "''"
                    strSQL2 += ",J200114 = " & "''"
                    strSQL2 += ",J200115 = " & "''"
                    strSQL2 += ",J200201 = " & "''"
                    strSQL2 += ",J200202 = " & "''"
                    strSQL2 += ",J200203 = " & "''"
                    strSQL2 += ",J200204 = " & "''"
                    strSQL2 += ",J200205 = " & "''"
                    strSQL2 += ",J200206 = " & "''"
                    strSQL2 += ",J200207 = " & "''"
                    strSQL2 += ",J200208 = " & "''"
                    strSQL2 += ",J200209 = " & "''"
                    strSQL2 += ",J200210 = " & "''"
                    strSQL2 += ",J200211 = " & "''"
                    strSQL2 += ",J200212 = " & "''"
                    strSQL2 += ",J200213 = " & "''"
                    strSQL2 += ",J200214 = " & "''"
                    strSQL2 += ",J200215 = " & "''"
                    strSQL2 += ",J200301 = " & "''"
                    strSQL2 += ",J200302 = " & "''"
                    strSQL2 += ",J200303 = " & "''"
                    strSQL2 += ",J200304 = " & "''"
                    strSQL2 += ",J200305 = " & "''"
                    strSQL2 += ",J200306 = " & "''"
                    strSQL2 += ",J200307 = " & "''"
                    strSQL2 += ",J200308 = " & "''"
                    strSQL2 += ",J200309 = " & "''"
                    strSQL2 += ",J200310 = " & "''"
                    strSQL2 += ",J200311 = " & "''"
                    strSQL2 += ",J200312 = " & "''"
                    strSQL2 += ",J200313 = " & "''"
                    strSQL2 += ",J200314 = " & "''"
                    strSQL2 += ",J200315 = " & "''"
                    strSQL2 += ",J200401 = " & "''"
                    strSQL2 += ",J200402 = " & "''"
                    strSQL2 += ",J200403 = " & "''"
                    strSQL2 += ",J200404 = " & "''"
                    strSQL2 += ",J200405 = " & "''"
                    strSQL2 += ",J200406 = " & "''"
                    strSQL2 += ",J200407 = " & "''"
                    strSQL2 += ",J200408 = " & "''"
                    strSQL2 += ",J200409 = " & "''"
                    strSQL2 += ",J200410 = " & "''"
                    strSQL2 += ",J200411 = " & "''"
                    strSQL2 += ",J200412 = " & "''"
                    strSQL2 += ",J200413 = " & "''"
                    strSQL2 += ",J200414 = " & "''"
                    strSQL2 += ",J200415 = " & "''"
                    strSQL2 += ",J204001 = " & "''"
                    strSQL2 += ",J204002 = " & "''"
                    strSQL2 += ",J204003 = " & "''"
                    strSQL2 += ",J204004 = " & "''"
                    strSQL2 += ",J204005 = " & "''"
                    strSQL2 += ",J204006 = " & "''"
                    strSQL2 += ",J204007 = " & "''"
                    strSQL2 += ",J204008 = " & "''"
                    strSQL2 += ",J204009 = " & "''"
                    strSQL2 += ",J204010 = " & "''"
                    strSQL2 += ",J204011 = " & "''"
                    strSQL2 += ",J204012 = " & "''"
                    strSQL2 += ",J204013 = " & "''"
                    strSQL2 += ",J204014 = " & "''"
                    strSQL2 += ",J204015 = " & "''"
                    ' Concatenating the Integer 0 yields the digit "0", so these columns get a
                    ' numeric zero rather than an empty string.
                    strSQL2 += ",J204101 =  " & 0
                    strSQL2 += ",J204102 =  " & 0
                    strSQL2 += ",J204103 =  " & 0
                    strSQL2 += ",J204104 =  " & 0
                    strSQL2 += ",J204105 =  " & 0
                    strSQL2 += ",J204106 =  " & 0
                    strSQL2 += ",J204107 =  " & 0
                    strSQL2 += ",J204108 =  " & 0
                    strSQL2 += ",J204109 =  " & 0
                    strSQL2 += ",J204110 =  " & 0
                    strSQL2 += ",J204111 =  " & 0
                    strSQL2 += ",J204112 =  " & 0
                    strSQL2 += ",J204113 =  " & 0
                    strSQL2 += ",J204114 =  " & 0
                    strSQL2 += ",J204115 =  " & 0
                    strSQL2 += ",J204401 =  " & 0
                    strSQL2 += ",J204402 =  " & 0
                    strSQL2 += ",J204403 =  " & 0
                    strSQL2 += ",J204404 =  " & 0
                    strSQL2 += ",J204405 =  " & 0
                    strSQL2 += ",J204406 =  " & 0
                    strSQL2 += ",J204407 =  " & 0
                    strSQL2 += ",J204408 =  " & 0
                    strSQL2 += ",J204409 =  " & 0
                    strSQL2 += ",J204410 =  " & 0
                    strSQL2 += ",J204411 =  " & 0
                    strSQL2 += ",J204412 =  " & 0
                    strSQL2 += ",J204413 =  " & 0
                    strSQL2 += ",J204414 =  " & 0
                    strSQL2 += ",J204415 =  " & 0
                    strSQL2 += ",J204501 =  " & 0
                    strSQL2 += ",J204502 =  " & 0
                    strSQL2 += ",J204503 =  " & 0
                    strSQL2 += ",J204504 =  " & 0
                    strSQL2 += ",J204505 =  " & 0
                    strSQL2 += ",J204506 =  " & 0
                    strSQL2 += ",J204507 =  " & 0
                    strSQL2 += ",J204508 =  " & 0
                    strSQL2 += ",J204509 =  " & 0
                    strSQL2 += ",J204510 =  " & 0
                    strSQL2 += ",J204511 =  " & 0
                    strSQL2 += ",J204512 =  " & 0
                    strSQL2 += ",J204513 =  " & 0
                    strSQL2 += ",J204514 =  " & 0
                    ' J204515 is the last assignment, and the where clause on PKSEQ is appended
                    ' directly after it with a leading space.
                    strSQL2 += ",J204515 =  " & 0
                    ' The row is addressed only by PKSEQ taken from the reader. The NENDO, TCD,
                    ' HCD and DIV filters apply only through the select above.
                    strSQL2 += " where PKSEQ = " & rs1("tb1_PKSEQ") & ";"

                    ' The update runs while rs1 is still open on the same db. db must allow a
                    ' second command while a reader is in progress.
                    db.ExecuteSql(strSQL2)


                End While


            End If

            ' Success is set only after every row has been updated.
            J06001更22 = True

            ' Leaving here still runs Finally, so the reader is disposed on success as well as on
            ' failure.
            Exit Function

        Catch ex As Exception

            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException. No partial-success state is reported.
            Throw New Exception("J06001更22 " & ex.Message, ex)

        Finally
            ' rs1 stays Nothing if ExecuteSql2 throws, so the check avoids a second exception that
            ' would hide the wrapped one.
            If rs1 IsNot Nothing Then
                ' Dispose releases the reader whether the loop ran to the end or was cut short by
                ' an exception from a failing update.
                rs1.Dispose()
            End If

        End Try

    End Function

End Class
