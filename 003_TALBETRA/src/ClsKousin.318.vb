' Picks rows of JISY07031 that match NENDO, TCD, an HCD rule and DIV. For each match it sends an
' UPDATE keyed on PKSEQ that blanks some nine-column groups, zeroes others and writes the rest
' back with the values just read. The filter values come from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which are not declared here, plus the gikbn1 argument. Both statements run through
' the db object. The updates are built and sent one row at a time while the select's reader is
' still open, and the reader is disposed in the Finally block on every path.
Imports Microsoft.VisualBasic
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 selects the HCD rule. With 0 only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies.
    ''' With 1 every HCD whose 保険者マスタ row has SEL = 1 qualifies. With any other value neither branch
    ''' of the OR can be true, so nothing is updated and the method still returns True.
    ''' </summary>
    Public Function J06032更CL1(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so that the Finally block can dispose it even when the select
        ' or an update throws; it stays Nothing if ExecuteSql2 fails before returning.
        Dim Reader As OdbcDataReader = Nothing
        ' Stays False until the whole loop finishes, but any failure leaves by the rethrow in the
        ' Catch, so a caller sees either True or an exception.
        Dim res As Boolean = False
        Dim strSQL As String = ""

        ' The column list is built one column per line and aliased with a tb1_ prefix; the loop
        ' below reads values back by these alias names, so renaming an alias here means changing
        ' the matching Reader(...) lookup as well.
        strSQL = "select "
        ' PKSEQ is the key the per-row UPDATE uses in its WHERE clause, so it must stay in the
        ' select list.
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        ' NENDO, TCD, HCD, DIV and CHKKEY are read back and written into the UPDATE unchanged, so
        ' those five columns keep their values.
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J100101 as tb1_J100101"
        strSQL &= ",tb1.J100102 as tb1_J100102"
        strSQL &= ",tb1.J100103 as tb1_J100103"
        strSQL &= ",tb1.J100104 as tb1_J100104"
        strSQL &= ",tb1.J100105 as tb1_J100105"
        strSQL &= ",tb1.J100106 as tb1_J100106"
        strSQL &= ",tb1.J100107 as tb1_J100107"
        strSQL &= ",tb1.J100108 as tb1_J100108"
        strSQL &= ",tb1.J100109 as tb1_J100109"
        strSQL &= ",tb1.J100201 as tb1_J100201"
        strSQL &= ",tb1.J100202 as tb1_J100202"
        strSQL &= ",tb1.J100203 as tb1_J100203"
        strSQL &= ",tb1.J100204 as tb1_J100204"
        strSQL &= ",tb1.J100205 as tb1_J100205"
        strSQL &= ",tb1.J100206 as tb1_J100206"
        strSQL &= ",tb1.J100207 as tb1_J100207"
        strSQL &= ",tb1.J100208 as tb1_J100208"
        strSQL &= ",tb1.J100209 as tb1_J100209"
        strSQL &= ",tb1.J100301 as tb1_J100301"
        strSQL &= ",tb1.J100302 as tb1_J100302"
        strSQL &= ",tb1.J100303 as tb1_J100303"
        strSQL &= ",tb1.J100304 as tb1_J100304"
        strSQL &= ",tb1.J100305 as tb1_J100305"
        strSQL &= ",tb1.J100306 as tb1_J100306"
        strSQL &= ",tb1.J100307 as tb1_J100307"
        strSQL &= ",tb1.J100308 as tb1_J100308"
        strSQL &= ",tb1.J100309 as tb1_J100309"
        strSQL &= ",tb1.J100401 as tb1_J100401"
        strSQL &= ",tb1.J100402 as tb1_J100402"
        strSQL &= ",tb1.J100403 as tb1_J100403"
        strSQL &= ",tb1.J100404 as tb1_J100404"
        strSQL &= ",tb1.J100405 as tb1_J100405"
        strSQL &= ",tb1.J100406 as tb1_J100406"
        strSQL &= ",tb1.J100407 as tb1_J100407"
        strSQL &= ",tb1.J100408 as tb1_J100408"
        strSQL &= ",tb1.J100409 as tb1_J100409"
        ' Columns run in groups of nine, suffixes 01 to 09, and the groups are listed in the same
        ' order the UPDATE below assigns them; keeping the two lists aligned makes it easier to
        ' see which group is cleared, zeroed or kept.
        strSQL &= ",tb1.J104001 as tb1_J104001"
        strSQL &= ",tb1.J104002 as tb1_J104002"
        strSQL &= ",tb1.J104003 as tb1_J104003"
        strSQL &= ",tb1.J104004 as tb1_J104004"
        strSQL &= ",tb1.J104005 as tb1_J104005"
        strSQL &= ",tb1.J104006 as tb1_J104006"
        strSQL &= ",tb1.J104007 as tb1_J104007"
        strSQL &= ",tb1.J104008 as tb1_J104008"
        strSQL &= ",tb1.J104009 as tb1_J104009"
        strSQL &= ",tb1.J104101 as tb1_J104101"
        strSQL &= ",tb1.J104102 as tb1_J104102"
        strSQL &= ",tb1.J104103 as tb1_J104103"
        strSQL &= ",tb1.J104104 as tb1_J104104"
        strSQL &= ",tb1.J104105 as tb1_J104105"
        strSQL &= ",tb1.J104106 as tb1_J104106"
        strSQL &= ",tb1.J104107 as tb1_J104107"
        strSQL &= ",tb1.J104108 as tb1_J104108"
        strSQL &= ",tb1.J104109 as tb1_J104109"
        strSQL &= ",tb1.J104201 as tb1_J104201"
        strSQL &= ",tb1.J104202 as tb1_J104202"
        strSQL &= ",tb1.J104203 as tb1_J104203"
        strSQL &= ",tb1.J104204 as tb1_J104204"
        strSQL &= ",tb1.J104205 as tb1_J104205"
        strSQL &= ",tb1.J104206 as tb1_J104206"
        strSQL &= ",tb1.J104207 as tb1_J104207"
        strSQL &= ",tb1.J104208 as tb1_J104208"
        strSQL &= ",tb1.J104209 as tb1_J104209"
        strSQL &= ",tb1.J104701 as tb1_J104701"
        strSQL &= ",tb1.J104702 as tb1_J104702"
        strSQL &= ",tb1.J104703 as tb1_J104703"
        strSQL &= ",tb1.J104704 as tb1_J104704"
        strSQL &= ",tb1.J104705 as tb1_J104705"
        strSQL &= ",tb1.J104706 as tb1_J104706"
        strSQL &= ",tb1.J104707 as tb1_J104707"
        strSQL &= ",tb1.J104708 as tb1_J104708"
        strSQL &= ",tb1.J104709 as tb1_J104709"
        strSQL &= ",tb1.J104801 as tb1_J104801"
        strSQL &= ",tb1.J104802 as tb1_J104802"
        strSQL &= ",tb1.J104803 as tb1_J104803"
        strSQL &= ",tb1.J104804 as tb1_J104804"
        strSQL &= ",tb1.J104805 as tb1_J104805"
        strSQL &= ",tb1.J104806 as tb1_J104806"
        strSQL &= ",tb1.J104807 as tb1_J104807"
        strSQL &= ",tb1.J104808 as tb1_J104808"
        strSQL &= ",tb1.J104809 as tb1_J104809"
        strSQL &= ",tb1.J104401 as tb1_J104401"
        strSQL &= ",tb1.J104402 as tb1_J104402"
        strSQL &= ",tb1.J104403 as tb1_J104403"
        strSQL &= ",tb1.J104404 as tb1_J104404"
        strSQL &= ",tb1.J104405 as tb1_J104405"
        strSQL &= ",tb1.J104406 as tb1_J104406"
        strSQL &= ",tb1.J104407 as tb1_J104407"
        strSQL &= ",tb1.J104408 as tb1_J104408"
        strSQL &= ",tb1.J104409 as tb1_J104409"
        strSQL &= ",tb1.J104501 as tb1_J104501"
        strSQL &= ",tb1.J104502 as tb1_J104502"
        strSQL &= ",tb1.J104503 as tb1_J104503"
        strSQL &= ",tb1.J104504 as tb1_J104504"
        strSQL &= ",tb1.J104505 as tb1_J104505"
        strSQL &= ",tb1.J104506 as tb1_J104506"
        strSQL &= ",tb1.J104507 as tb1_J104507"
        strSQL &= ",tb1.J104508 as tb1_J104508"
        strSQL &= ",tb1.J104509 as tb1_J104509"
        ' The J2 groups mirror the J1 groups one for one, and the UPDATE treats each J2 group the
        ' same way as its J1 counterpart.
        strSQL &= ",tb1.J200101 as tb1_J200101"
        strSQL &= ",tb1.J200102 as tb1_J200102"
        strSQL &= ",tb1.J200103 as tb1_J200103"
        strSQL &= ",tb1.J200104 as tb1_J200104"
        strSQL &= ",tb1.J200105 as tb1_J200105"
        strSQL &= ",tb1.J200106 as tb1_J200106"
        strSQL &= ",tb1.J200107 as tb1_J200107"
        strSQL &= ",tb1.J200108 as tb1_J200108"
        strSQL &= ",tb1.J200109 as tb1_J200109"
        strSQL &= ",tb1.J200201 as tb1_J200201"
        strSQL &= ",tb1.J200202 as tb1_J200202"
        strSQL &= ",tb1.J200203 as tb1_J200203"
        strSQL &= ",tb1.J200204 as tb1_J200204"
        strSQL &= ",tb1.J200205 as tb1_J200205"
        strSQL &= ",tb1.J200206 as tb1_J200206"
        strSQL &= ",tb1.J200207 as tb1_J200207"
        strSQL &= ",tb1.J200208 as tb1_J200208"
        strSQL &= ",tb1.J200209 as tb1_J200209"
        strSQL &= ",tb1.J200301 as tb1_J200301"
        strSQL &= ",tb1.J200302 as tb1_J200302"
        strSQL &= ",tb1.J200303 as tb1_J200303"
        strSQL &= ",tb1.J200304 as tb1_J200304"
        strSQL &= ",tb1.J200305 as tb1_J200305"
        strSQL &= ",tb1.J200306 as tb1_J200306"
        strSQL &= ",tb1.J200307 as tb1_J200307"
        strSQL &= ",tb1.J200308 as tb1_J200308"
        strSQL &= ",tb1.J200309 as tb1_J200309"
        strSQL &= ",tb1.J200401 as tb1_J200401"
        strSQL &= ",tb1.J200402 as tb1_J200402"
        strSQL &= ",tb1.J200403 as tb1_J200403"
        strSQL &= ",tb1.J200404 as tb1_J200404"
        strSQL &= ",tb1.J200405 as tb1_J200405"
        strSQL &= ",tb1.J200406 as tb1_J200406"
        strSQL &= ",tb1.J200407 as tb1_J200407"
        strSQL &= ",tb1.J200408 as tb1_J200408"
        strSQL &= ",tb1.J200409 as tb1_J200409"
        strSQL &= ",tb1.J204001 as tb1_J204001"
        strSQL &= ",tb1.J204002 as tb1_J204002"
        strSQL &= ",tb1.J204003 as tb1_J204003"
        strSQL &= ",tb1.J204004 as tb1_J204004"
        strSQL &= ",tb1.J204005 as tb1_J204005"
        strSQL &= ",tb1.J204006 as tb1_J204006"
        strSQL &= ",tb1.J204007 as tb1_J204007"
        strSQL &= ",tb1.J204008 as tb1_J204008"
        strSQL &= ",tb1.J204009 as tb1_J204009"
        strSQL &= ",tb1.J204101 as tb1_J204101"
        strSQL &= ",tb1.J204102 as tb1_J204102"
        strSQL &= ",tb1.J204103 as tb1_J204103"
        strSQL &= ",tb1.J204104 as tb1_J204104"
        strSQL &= ",tb1.J204105 as tb1_J204105"
        strSQL &= ",tb1.J204106 as tb1_J204106"
        strSQL &= ",tb1.J204107 as tb1_J204107"
        strSQL &= ",tb1.J204108 as tb1_J204108"
        strSQL &= ",tb1.J204109 as tb1_J204109"
        strSQL &= ",tb1.J204201 as tb1_J204201"
        strSQL &= ",tb1.J204202 as tb1_J204202"
        strSQL &= ",tb1.J204203 as tb1_J204203"
        strSQL &= ",tb1.J204204 as tb1_J204204"
        strSQL &= ",tb1.J204205 as tb1_J204205"
        strSQL &= ",tb1.J204206 as tb1_J204206"
        strSQL &= ",tb1.J204207 as tb1_J204207"
        strSQL &= ",tb1.J204208 as tb1_J204208"
        strSQL &= ",tb1.J204209 as tb1_J204209"
        strSQL &= ",tb1.J204701 as tb1_J204701"
        strSQL &= ",tb1.J204702 as tb1_J204702"
        strSQL &= ",tb1.J204703 as tb1_J204703"
        strSQL &= ",tb1.J204704 as tb1_J204704"
        strSQL &= ",tb1.J204705 as tb1_J204705"
        strSQL &= ",tb1.J204706 as tb1_J204706"
        strSQL &= ",tb1.J204707 as tb1_J204707"
        strSQL &= ",tb1.J204708 as tb1_J204708"
        strSQL &= ",tb1.J204709 as tb1_J204709"
        strSQL &= ",tb1.J204801 as tb1_J204801"
        strSQL &= ",tb1.J204802 as tb1_J204802"
        strSQL &= ",tb1.J204803 as tb1_J204803"
        strSQL &= ",tb1.J204804 as tb1_J204804"
        strSQL &= ",tb1.J204805 as tb1_J204805"
        strSQL &= ",tb1.J204806 as tb1_J204806"
        strSQL &= ",tb1.J204807 as tb1_J204807"
        strSQL &= ",tb1.J204808 as tb1_J204808"
        strSQL &= ",tb1.J204809 as tb1_J204809"
        strSQL &= ",tb1.J204401 as tb1_J204401"
        strSQL &= ",tb1.J204402 as tb1_J204402"
        strSQL &= ",tb1.J204403 as tb1_J204403"
        strSQL &= ",tb1.J204404 as tb1_J204404"
        strSQL &= ",tb1.J204405 as tb1_J204405"
        strSQL &= ",tb1.J204406 as tb1_J204406"
        strSQL &= ",tb1.J204407 as tb1_J204407"
        strSQL &= ",tb1.J204408 as tb1_J204408"
        strSQL &= ",tb1.J204409 as tb1_J204409"
        strSQL &= ",tb1.J204501 as tb1_J204501"
        strSQL &= ",tb1.J204502 as tb1_J204502"
        strSQL &= ",tb1.J204503 as tb1_J204503"
        strSQL &= ",tb1.J204504 as tb1_J204504"
        strSQL &= ",tb1.J204505 as tb1_J204505"
        strSQL &= ",tb1.J204506 as tb1_J204506"
        strSQL &= ",tb1.J204507 as tb1_J204507"
        strSQL &= ",tb1.J204508 as tb1_J204508"
        strSQL &= ",tb1.J204509 as tb1_J204509"
        ' Every selected column comes from this one table, and the UPDATE writes back to the same
        ' table by PKSEQ.
        strSQL &= " from JISY07031 as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD are compared as bare numbers.
        ' Example with gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 350: the clause becomes "(tb1.HCD = 350 and 0
        ' = 0) or (... and 0= 1)", so only HCD 350 is kept. With gikbn1 = 1 the first branch reads
        ' "1 = 0" and only the master SEL test decides. A row with no master entry yields NULL
        ' from the subquery and is excluded. The subquery expects at most one master row per TCD
        ' and HCD. The range test still applies afterwards, so an HCD of 100 finds nothing even
        ' when gikbn1 is 0. DIV = 01 is a numeric literal, not a quoted string.
        strSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                 " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                 " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or " & _
                 "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " & _
                 " and  tb1.HCD between 300 and 887 " & _
                 " and  tb1.DIV = 01 "

        Try


            ' ExecuteSql2 returns an open reader over the selected rows, and the updates below are
            ' issued through db while this reader is still being read.
            Reader = db.ExecuteSql2(strSQL)

            Dim strSQL02 As String = ""
            ' When nothing matches, the loop is skipped and the method returns True having changed
            ' no rows.
            If Reader.HasRows Then

                ' Each row gets its own UPDATE sent immediately. If one of them fails, the loop
                ' stops there, and this method issues nothing to undo rows already updated.
                While Reader.Read

                    ' The statement is reassigned, not appended, at the start of each row, so no
                    ' text from the previous row's UPDATE carries over.
                    strSQL02 = "UPDATE JISY07031 SET "


                    ' Quotes inside NENDO and CHKKEY are doubled so that the value stays inside
                    ' its SQL string literal. For example, a value of ab'c is written as 'ab''c'.
                    strSQL02 += " NENDO =  '" & Reader("tb1_NENDO").ToString().Replace("'", "''") & "'"
                    ' TCD, HCD and DIV are inserted unquoted in their text form, so the SET clause
                    ' is valid only while these columns hold numeric values.
                    strSQL02 += ",TCD =  " & Reader("tb1_TCD")
                    strSQL02 += ",HCD =  " & Reader("tb1_HCD")
                    strSQL02 += ",DIV =  " & Reader("tb1_DIV")
                    strSQL02 += ",CHKKEY =  '" & Reader("tb1_CHKKEY").ToString().Replace("'", "''") & "'"
                    ' Every column in the J1001xx to J1004xx groups and the J1040xx group is set
                    ' to an empty string instead of keeping its value.
                    strSQL02 += ",J100101 =  ''"
                    strSQL02 += ",J100102 =  ''"
                    strSQL02 += ",J100103 =  ''"
                    strSQL02 += ",J100104 =  ''"
                    strSQL02 += ",J100105 =  ''"
                    strSQL02 += ",J100106 =  ''"
                    strSQL02 += ",J100107 =  ''"
                    strSQL02 += ",J100108 =  ''"
                    strSQL02 += ",J100109 =  ''"
                    strSQL02 += ",J100201 =  ''"
                    strSQL02 += ",J100202 =  ''"
                    strSQL02 += ",J100203 =  ''"
                    strSQL02 += ",J100204 =  ''"
                    strSQL02 += ",J100205 =  ''"
                    strSQL02 += ",J100206 =  ''"
                    strSQL02 += ",J100207 =  ''"
                    strSQL02 += ",J100208 =  ''"
                    strSQL02 += ",J100209 =  ''"
                    strSQL02 += ",J100301 =  ''"
                    strSQL02 += ",J100302 =  ''"
                    strSQL02 += ",J100303 =  ''"
                    strSQL02 += ",J100304 =  ''"
                    strSQL02 += ",J100305 =  ''"
                    strSQL02 += ",J100306 =  ''"
                    strSQL02 += ",J100307 =  ''"
                    strSQL02 += ",J100308 =  ''"
                    strSQL02 += ",J100309 =  ''"
                    strSQL02 += ",J100401 =  ''"
                    strSQL02 += ",J100402 =  ''"
                    strSQL02 += ",J100403 =  ''"
                    strSQL02 += ",J100404 =  ''"
                    strSQL02 += ",J100405 =  ''"
                    strSQL02 += ",J100406 =  ''"
                    strSQL02 += ",J100407 =  ''"
                    strSQL02 += ",J100408 =  ''"
                    strSQL02 += ",J100409 =  ''"
                    strSQL02 += ",J104001 =  ''"
                    strSQL02 += ",J104002 =  ''"
                    strSQL02 += ",J104003 =  ''"
                    strSQL02 += ",J104004 =  ''"
                    strSQL02 += ",J104005 =  ''"
                    strSQL02 += ",J104006 =  ''"
                    strSQL02 += ",J104007 =  ''"
                    strSQL02 += ",J104008 =  ''"
                    strSQL02 += ",J104009 =  ''"
                    ' The J1041xx group is set to zero. Concatenating the Integer 0 yields the
                    ' literal text "J104101 =  0".
                    strSQL02 += ",J104101 =  " & 0
                    strSQL02 += ",J104102 =  " & 0
                    strSQL02 += ",J104103 =  " & 0
                    strSQL02 += ",J104104 =  " & 0
                    strSQL02 += ",J104105 =  " & 0
                    strSQL02 += ",J104106 =  " & 0
                    strSQL02 += ",J104107 =  " & 0
                    strSQL02 += ",J104108 =  " & 0
                    strSQL02 += ",J104109 =  " & 0
                    ' The J1042xx, J1047xx and J1048xx groups are written back unquoted with the
                    ' values just read. Their contents survive the reset only if they render as
                    ' valid numeric SQL text.
                    strSQL02 += ",J104201 =  " & Reader("tb1_J104201")
                    strSQL02 += ",J104202 =  " & Reader("tb1_J104202")
                    strSQL02 += ",J104203 =  " & Reader("tb1_J104203")
                    strSQL02 += ",J104204 =  " & Reader("tb1_J104204")
                    strSQL02 += ",J104205 =  " & Reader("tb1_J104205")
                    strSQL02 += ",J104206 =  " & Reader("tb1_J104206")
                    strSQL02 += ",J104207 =  " & Reader("tb1_J104207")
                    strSQL02 += ",J104208 =  " & Reader("tb1_J104208")
                    strSQL02 += ",J104209 =  " & Reader("tb1_J104209")
                    strSQL02 += ",J104701 =  " & Reader("tb1_J104701")
                    strSQL02 += ",J104702 =  " & Reader("tb1_J104702")
                    strSQL02 += ",J104703 =  " & Reader("tb1_J104703")
                    strSQL02 += ",J104704 =  " & Reader("tb1_J104704")
                    strSQL02 += ",J104705 =  " & Reader("tb1_J104705")
                    strSQL02 += ",J104706 =  " & Reader("tb1_J104706")
                    strSQL02 += ",J104707 =  " & Reader("tb1_J104707")
                    strSQL02 += ",J104708 =  " & Reader("tb1_J104708")
                    strSQL02 += ",J104709 =  " & Reader("tb1_J104709")
                    strSQL02 += ",J104801 =  " & Reader("tb1_J104801")
                    strSQL02 += ",J104802 =  " & Reader("tb1_J104802")
                    strSQL02 += ",J104803 =  " & Reader("tb1_J104803")
                    strSQL02 += ",J104804 =  " & Reader("tb1_J104804")
                    strSQL02 += ",J104805 =  " & Reader("tb1_J104805")
                    strSQL02 += ",J104806 =  " & Reader("tb1_J104806")
                    strSQL02 += ",J104807 =  " & Reader("tb1_J104807")
                    strSQL02 += ",J104808 =  " & Reader("tb1_J104808")
                    strSQL02 += ",J104809 =  " & Reader("tb1_J104809")
                    ' The J1044xx and J1045xx groups are zeroed like J1041xx, even though the
                    ' select list placed them after the groups that are kept.
                    strSQL02 += ",J104401 =  " & 0
                    strSQL02 += ",J104402 =  " & 0
                    strSQL02 += ",J104403 =  " & 0
                    strSQL02 += ",J104404 =  " & 0
                    strSQL02 += ",J104405 =  " & 0
                    strSQL02 += ",J104406 =  " & 0
                    strSQL02 += ",J104407 =  " & 0
                    strSQL02 += ",J104408 =  " & 0
                    strSQL02 += ",J104409 =  " & 0
                    strSQL02 += ",J104501 =  " & 0
                    strSQL02 += ",J104502 =  " & 0
                    strSQL02 += ",J104503 =  " & 0
                    strSQL02 += ",J104504 =  " & 0
                    strSQL02 += ",J104505 =  " & 0
                    strSQL02 += ",J104506 =  " & 0
                    strSQL02 += ",J104507 =  " & 0
                    strSQL02 += ",J104508 =  " & 0
                    strSQL02 += ",J104509 =  " & 0
                    ' The J2 side repeats the J1 pattern exactly: the J2001xx to J2004xx groups
                    ' and the J2040xx group are blanked here.
                    strSQL02 += ",J200101 =  ''"
                    strSQL02 += ",J200102 =  ''"
                    strSQL02 += ",J200103 =  ''"
                    strSQL02 += ",J200104 =  ''"
                    strSQL02 += ",J200105 =  ''"
                    strSQL02 += ",J200106 =  ''"
                    strSQL02 += ",J200107 =  ''"
                    strSQL02 += ",J200108 =  ''"
                    strSQL02 += ",J200109 =  ''"
                    strSQL02 += ",J200201 =  ''"
                    strSQL02 += ",J200202 =  ''"
                    strSQL02 += ",J200203 =  ''"
                    strSQL02 += ",J200204 =  ''"
                    strSQL02 += ",J200205 =  ''"
                    strSQL02 += ",J200206 =  ''"
                    strSQL02 += ",J200207 =  ''"
                    strSQL02 += ",J200208 =  ''"
                    strSQL02 += ",J200209 =  ''"
                    strSQL02 += ",J200301 =  ''"
                    strSQL02 += ",J200302 =  ''"
                    strSQL02 += ",J200303 =  ''"
                    strSQL02 += ",J200304 =  ''"
                    strSQL02 += ",J200305 =  ''"
                    strSQL02 += ",J200306 =  ''"
                    strSQL02 += ",J200307 =  ''"
                    strSQL02 += ",J200308 =  ''"
                    strSQL02 += ",J200309 =  ''"
                    strSQL02 += ",J200401 =  ''"
                    strSQL02 += ",J200402 =  ''"
                    strSQL02 += ",J200403 =  ''"
                    strSQL02 += ",J200404 =  ''"
                    strSQL02 += ",J200405 =  ''"
                    strSQL02 += ",J200406 =  ''"
                    strSQL02 += ",J200407 =  ''"
                    strSQL02 += ",J200408 =  ''"
                    strSQL02 += ",J200409 =  ''"
                    strSQL02 += ",J204001 =  ''"
                    strSQL02 += ",J204002 =  ''"
                    strSQL02 += ",J204003 =  ''"
                    strSQL02 += ",J204004 =  ''"
                    strSQL02 += ",J204005 =  ''"
                    strSQL02 += ",J204006 =  ''"
                    strSQL02 += ",J204007 =  ''"
                    strSQL02 += ",J204008 =  ''"
                    strSQL02 += ",J204009 =  ''"
                    ' The J2041xx group is zeroed, matching J1041xx.
                    strSQL02 += ",J204101 =  " & 0
                    strSQL02 += ",J204102 =  " & 0
                    strSQL02 += ",J204103 =  " & 0
                    strSQL02 += ",J204104 =  " & 0
                    strSQL02 += ",J204105 =  " & 0
                    strSQL02 += ",J204106 =  " & 0
                    strSQL02 += ",J204107 =  " & 0
                    strSQL02 += ",J204108 =  " & 0
                    strSQL02 += ",J204109 =  " & 0
                    ' The J2042xx, J2047xx and J2048xx groups keep their read values, written back
                    ' unquoted as on the J1 side.
                    strSQL02 += ",J204201 =  " & Reader("tb1_J204201")
                    strSQL02 += ",J204202 =  " & Reader("tb1_J204202")
                    strSQL02 += ",J204203 =  " & Reader("tb1_J204203")
                    strSQL02 += ",J204204 =  " & Reader("tb1_J204204")
                    strSQL02 += ",J204205 =  " & Reader("tb1_J204205")
                    strSQL02 += ",J204206 =  " & Reader("tb1_J204206")
                    strSQL02 += ",J204207 =  " & Reader("tb1_J204207")
                    strSQL02 += ",J204208 =  " & Reader("tb1_J204208")
                    strSQL02 += ",J204209 =  " & Reader("tb1_J204209")
                    strSQL02 += ",J204701 =  " & Reader("tb1_J204701")
                    strSQL02 += ",J204702 =  " & Reader("tb1_J204702")
                    strSQL02 += ",J204703 =  " & Reader("tb1_J204703")
                    strSQL02 += ",J204704 =  " & Reader("tb1_J204704")
                    strSQL02 += ",J204705 =  " & Reader("tb1_J204705")
                    strSQL02 += ",J204706 =  " & Reader("tb1_J204706")
                    strSQL02 += ",J204707 =  " & Reader("tb1_J204707")
                    strSQL02 += ",J204708 =  " & Reader("tb1_J204708")
                    strSQL02 += ",J204709 =  " & Reader("tb1_J204709")
                    strSQL02 += ",J204801 =  " & Reader("tb1_J204801")
                    strSQL02 += ",J204802 =  " & Reader("tb1_J204802")
                    strSQL02 += ",J204803 =  " & Reader("tb1_J204803")
                    strSQL02 += ",J204804 =  " & Reader("tb1_J204804")
                    strSQL02 += ",J204805 =  " & Reader("tb1_J204805")
                    strSQL02 += ",J204806 =  " & Reader("tb1_J204806")
                    strSQL02 += ",J204807 =  " & Reader("tb1_J204807")
                    strSQL02 += ",J204808 =  " & Reader("tb1_J204808")
                    strSQL02 += ",J204809 =  " & Reader("tb1_J204809")
                    ' The J2044xx and J2045xx groups are zeroed, completing the same split of
                    ' blanked, zeroed and kept groups as on the J1 side.
                    strSQL02 += ",J204401 =  " & 0
                    strSQL02 += ",J204402 =  " & 0
                    strSQL02 += ",J204403 =  " & 0
                    strSQL02 += ",J204404 =  " & 0
                    strSQL02 += ",J204405 =  " & 0
                    strSQL02 += ",J204406 =  " & 0
                    strSQL02 += ",J204407 =  " & 0
                    strSQL02 += ",J204408 =  " & 0
                    strSQL02 += ",J204409 =  " & 0
                    strSQL02 += ",J204501 =  " & 0
                    strSQL02 += ",J204502 =  " & 0
                    strSQL02 += ",J204503 =  " & 0
                    strSQL02 += ",J204504 =  " & 0
                    strSQL02 += ",J204505 =  " & 0
                    strSQL02 += ",J204506 =  " & 0
                    strSQL02 += ",J204507 =  " & 0
                    strSQL02 += ",J204508 =  " & 0
                    strSQL02 += ",J204509 =  " & 0
                    ' The WHERE clause targets only the row just read, through its PKSEQ value
                    ' inserted unquoted; the trailing semicolon ends the single statement.
                    strSQL02 += " where PKSEQ = " & Reader("tb1_PKSEQ") & ";"


                    ' Runs this row's UPDATE before the reader advances, so each row is changed
                    ' before the next one is read.
                    db.ExecuteSql(strSQL02)
                End While
            End If


            ' Reached only after every matching row has been updated without an exception, or when
            ' no row matched at all.
            res = True

        Catch ex As Exception
            ' The message gains the method name as a prefix, and the original exception is kept as
            ' InnerException so its stack trace stays available to the caller.
            Throw New Exception("J06032更CL1 " & ex.Message, ex)
        Finally
            ' The reader is closed here on success and on failure alike. The check for Nothing
            ' covers the case where ExecuteSql2 threw before a reader was assigned.
            If Reader IsNot Nothing Then
                Reader.Dispose()
            End If
        End Try

        ' Only the success path reaches this line, so the value returned here is always True.
        Return res

    End Function

End Class
