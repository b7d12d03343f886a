' Recalculates and rewrites the derived totals on rows of the JISY07031 table for one NENDO and
' TCD, restricted to HCD 300 through 887 and DIV 00. The single function first selects every
' candidate row, then walks the reader row by row. For each row it combines J1021, J1031, J2021
' and J2031 values fetched through Refer2 from JISY07011 and JISY07021 with nine-column group sums
' taken from the row itself. It also adds figures from the sibling DIV 02 row of the same table.
' It then issues one UPDATE per row keyed by PKSEQ, all through the shared db object.
Imports System.Data.Odbc

Imports System.Data.SqlClient

Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every selected row has been rewritten, including when no row matched.
    ''' gikbn1 picks how rows are chosen: 0 means only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 means every
    ''' HCD whose 保険者マスタ entry has SEL = 1, and any other value matches nothing. Any failure is
    ''' rethrown as a new exception whose message starts with the method name. Rows already updated
    ''' before the failure keep their new values, because nothing here rolls them back.
    ''' </summary>
    Public Function J06031更51(ByVal gikbn1 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained, and
        ' dispose it only then.
        Dim OdbcDr As OdbcDataReader = Nothing
        ' Stays False unless the Try block finishes, but a failure throws before Return, so
        ' callers never actually receive False from this path.
        Dim s_ret As Boolean = False
        ' Holds the SELECT built below. It is never touched again after the reader is opened.
        Dim strsql As String = ""
        ' Rebuilt from scratch for every row read. Each loop pass starts it again with "UPDATE",
        ' so nothing carries over between rows.
        Dim strsql2 As String = ""

        ' The column list aliases every column as tb1_<name>. The reader is indexed by those alias
        ' strings below, so renaming an alias here means renaming every OdbcDr("tb1_...") lookup
        ' to match.
        strsql = "select "
        strsql &= " tb1.PKSEQ as tb1_PKSEQ"
        strsql &= ",tb1.NENDO as tb1_NENDO"
        strsql &= ",tb1.TUKI as tb1_TUKI"
        strsql &= ",tb1.TCD as tb1_TCD"
        strsql &= ",tb1.HCD as tb1_HCD"
        strsql &= ",tb1.DIV as tb1_DIV"
        strsql &= ",tb1.CHKKEY as tb1_CHKKEY"
        strsql &= ",tb1.J0011 as tb1_J0011"
        strsql &= ",tb1.J0012 as tb1_J0012"
        strsql &= ",tb1.J0015 as tb1_J0015"
        strsql &= ",tb1.J0019 as tb1_J0019"
        strsql &= ",tb1.J0020 as tb1_J0020"
        strsql &= ",tb1.J0021 as tb1_J0021"
        strsql &= ",tb1.J0024 as tb1_J0024"
        strsql &= ",tb1.J1021 as tb1_J1021"
        strsql &= ",tb1.J1031 as tb1_J1031"
        strsql &= ",tb1.J100101 as tb1_J100101"
        strsql &= ",tb1.J100102 as tb1_J100102"
        strsql &= ",tb1.J100103 as tb1_J100103"
        strsql &= ",tb1.J100104 as tb1_J100104"
        strsql &= ",tb1.J100105 as tb1_J100105"
        strsql &= ",tb1.J100106 as tb1_J100106"
        strsql &= ",tb1.J100107 as tb1_J100107"
        strsql &= ",tb1.J100108 as tb1_J100108"
        strsql &= ",tb1.J100109 as tb1_J100109"
        strsql &= ",tb1.J100201 as tb1_J100201"
        strsql &= ",tb1.J100202 as tb1_J100202"
        strsql &= ",tb1.J100203 as tb1_J100203"
        strsql &= ",tb1.J100204 as tb1_J100204"
        strsql &= ",tb1.J100205 as tb1_J100205"
        strsql &= ",tb1.J100206 as tb1_J100206"
        strsql &= ",tb1.J100207 as tb1_J100207"
        strsql &= ",tb1.J100208 as tb1_J100208"
        strsql &= ",tb1.J100209 as tb1_J100209"
        strsql &= ",tb1.J100301 as tb1_J100301"
        strsql &= ",tb1.J100302 as tb1_J100302"
        strsql &= ",tb1.J100303 as tb1_J100303"
        strsql &= ",tb1.J100304 as tb1_J100304"
        strsql &= ",tb1.J100305 as tb1_J100305"
        strsql &= ",tb1.J100306 as tb1_J100306"
        strsql &= ",tb1.J100307 as tb1_J100307"
        strsql &= ",tb1.J100308 as tb1_J100308"
        strsql &= ",tb1.J100309 as tb1_J100309"
        strsql &= ",tb1.J100401 as tb1_J100401"
        strsql &= ",tb1.J100402 as tb1_J100402"
        strsql &= ",tb1.J100403 as tb1_J100403"
        strsql &= ",tb1.J100404 as tb1_J100404"
        strsql &= ",tb1.J100405 as tb1_J100405"
        strsql &= ",tb1.J100406 as tb1_J100406"
        strsql &= ",tb1.J100407 as tb1_J100407"
        strsql &= ",tb1.J100408 as tb1_J100408"
        strsql &= ",tb1.J100409 as tb1_J100409"
        strsql &= ",tb1.J104001 as tb1_J104001"
        strsql &= ",tb1.J104002 as tb1_J104002"
        strsql &= ",tb1.J104003 as tb1_J104003"
        strsql &= ",tb1.J104004 as tb1_J104004"
        strsql &= ",tb1.J104005 as tb1_J104005"
        strsql &= ",tb1.J104006 as tb1_J104006"
        strsql &= ",tb1.J104007 as tb1_J104007"
        strsql &= ",tb1.J104008 as tb1_J104008"
        strsql &= ",tb1.J104009 as tb1_J104009"
        strsql &= ",tb1.J104101 as tb1_J104101"
        strsql &= ",tb1.J104102 as tb1_J104102"
        strsql &= ",tb1.J104103 as tb1_J104103"
        strsql &= ",tb1.J104104 as tb1_J104104"
        strsql &= ",tb1.J104105 as tb1_J104105"
        strsql &= ",tb1.J104106 as tb1_J104106"
        strsql &= ",tb1.J104107 as tb1_J104107"
        strsql &= ",tb1.J104108 as tb1_J104108"
        strsql &= ",tb1.J104109 as tb1_J104109"
        strsql &= ",tb1.J104201 as tb1_J104201"
        strsql &= ",tb1.J104202 as tb1_J104202"
        strsql &= ",tb1.J104203 as tb1_J104203"
        strsql &= ",tb1.J104204 as tb1_J104204"
        strsql &= ",tb1.J104205 as tb1_J104205"
        strsql &= ",tb1.J104206 as tb1_J104206"
        strsql &= ",tb1.J104207 as tb1_J104207"
        strsql &= ",tb1.J104208 as tb1_J104208"
        strsql &= ",tb1.J104209 as tb1_J104209"
        strsql &= ",tb1.J104701 as tb1_J104701"
        strsql &= ",tb1.J104702 as tb1_J104702"
        strsql &= ",tb1.J104703 as tb1_J104703"
        strsql &= ",tb1.J104704 as tb1_J104704"
        strsql &= ",tb1.J104705 as tb1_J104705"
        strsql &= ",tb1.J104706 as tb1_J104706"
        strsql &= ",tb1.J104707 as tb1_J104707"
        strsql &= ",tb1.J104708 as tb1_J104708"
        strsql &= ",tb1.J104709 as tb1_J104709"
        strsql &= ",tb1.J104801 as tb1_J104801"
        strsql &= ",tb1.J104802 as tb1_J104802"
        strsql &= ",tb1.J104803 as tb1_J104803"
        strsql &= ",tb1.J104804 as tb1_J104804"
        strsql &= ",tb1.J104805 as tb1_J104805"
        strsql &= ",tb1.J104806 as tb1_J104806"
        strsql &= ",tb1.J104807 as tb1_J104807"
        strsql &= ",tb1.J104808 as tb1_J104808"
        strsql &= ",tb1.J104809 as tb1_J104809"
        strsql &= ",tb1.J104401 as tb1_J104401"
        strsql &= ",tb1.J104402 as tb1_J104402"
        strsql &= ",tb1.J104403 as tb1_J104403"
        strsql &= ",tb1.J104404 as tb1_J104404"
        strsql &= ",tb1.J104405 as tb1_J104405"
        strsql &= ",tb1.J104406 as tb1_J104406"
        strsql &= ",tb1.J104407 as tb1_J104407"
        strsql &= ",tb1.J104408 as tb1_J104408"
        strsql &= ",tb1.J104409 as tb1_J104409"
        strsql &= ",tb1.J104501 as tb1_J104501"
        strsql &= ",tb1.J104502 as tb1_J104502"
        strsql &= ",tb1.J104503 as tb1_J104503"
        strsql &= ",tb1.J104504 as tb1_J104504"
        strsql &= ",tb1.J104505 as tb1_J104505"
        strsql &= ",tb1.J104506 as tb1_J104506"
        strsql &= ",tb1.J104507 as tb1_J104507"
        strsql &= ",tb1.J104508 as tb1_J104508"
        strsql &= ",tb1.J104509 as tb1_J104509"
        ' J1201 through J1215 and their J22xx counterparts are the total columns that the UPDATE
        ' below overwrites with recomputed values, or, for J1212, J1217, J1218, J2212, J2217 and
        ' J2218, writes back exactly as read.
        strsql &= ",tb1.J1201 as tb1_J1201"
        strsql &= ",tb1.J1202 as tb1_J1202"
        strsql &= ",tb1.J1207 as tb1_J1207"
        strsql &= ",tb1.J1208 as tb1_J1208"
        strsql &= ",tb1.J1205 as tb1_J1205"
        strsql &= ",tb1.J1211 as tb1_J1211"
        strsql &= ",tb1.J1212 as tb1_J1212"
        strsql &= ",tb1.J1217 as tb1_J1217"
        strsql &= ",tb1.J1218 as tb1_J1218"
        strsql &= ",tb1.J1215 as tb1_J1215"
        strsql &= ",tb1.J2021 as tb1_J2021"
        strsql &= ",tb1.J2031 as tb1_J2031"
        strsql &= ",tb1.J200101 as tb1_J200101"
        strsql &= ",tb1.J200102 as tb1_J200102"
        strsql &= ",tb1.J200103 as tb1_J200103"
        strsql &= ",tb1.J200104 as tb1_J200104"
        strsql &= ",tb1.J200105 as tb1_J200105"
        strsql &= ",tb1.J200106 as tb1_J200106"
        strsql &= ",tb1.J200107 as tb1_J200107"
        strsql &= ",tb1.J200108 as tb1_J200108"
        strsql &= ",tb1.J200109 as tb1_J200109"
        strsql &= ",tb1.J200201 as tb1_J200201"
        strsql &= ",tb1.J200202 as tb1_J200202"
        strsql &= ",tb1.J200203 as tb1_J200203"
        strsql &= ",tb1.J200204 as tb1_J200204"
        strsql &= ",tb1.J200205 as tb1_J200205"
        strsql &= ",tb1.J200206 as tb1_J200206"
        strsql &= ",tb1.J200207 as tb1_J200207"
        strsql &= ",tb1.J200208 as tb1_J200208"
        strsql &= ",tb1.J200209 as tb1_J200209"
        strsql &= ",tb1.J200301 as tb1_J200301"
        strsql &= ",tb1.J200302 as tb1_J200302"
        strsql &= ",tb1.J200303 as tb1_J200303"
        strsql &= ",tb1.J200304 as tb1_J200304"
        strsql &= ",tb1.J200305 as tb1_J200305"
        strsql &= ",tb1.J200306 as tb1_J200306"
        strsql &= ",tb1.J200307 as tb1_J200307"
        strsql &= ",tb1.J200308 as tb1_J200308"
        strsql &= ",tb1.J200309 as tb1_J200309"
        strsql &= ",tb1.J200401 as tb1_J200401"
        strsql &= ",tb1.J200402 as tb1_J200402"
        strsql &= ",tb1.J200403 as tb1_J200403"
        strsql &= ",tb1.J200404 as tb1_J200404"
        strsql &= ",tb1.J200405 as tb1_J200405"
        strsql &= ",tb1.J200406 as tb1_J200406"
        strsql &= ",tb1.J200407 as tb1_J200407"
        strsql &= ",tb1.J200408 as tb1_J200408"
        strsql &= ",tb1.J200409 as tb1_J200409"
        strsql &= ",tb1.J204001 as tb1_J204001"
        strsql &= ",tb1.J204002 as tb1_J204002"
        strsql &= ",tb1.J204003 as tb1_J204003"
        strsql &= ",tb1.J204004 as tb1_J204004"
        strsql &= ",tb1.J204005 as tb1_J204005"
        strsql &= ",tb1.J204006 as tb1_J204006"
        strsql &= ",tb1.J204007 as tb1_J204007"
        strsql &= ",tb1.J204008 as tb1_J204008"
        strsql &= ",tb1.J204009 as tb1_J204009"
        strsql &= ",tb1.J204101 as tb1_J204101"
        strsql &= ",tb1.J204102 as tb1_J204102"
        strsql &= ",tb1.J204103 as tb1_J204103"
        strsql &= ",tb1.J204104 as tb1_J204104"
        strsql &= ",tb1.J204105 as tb1_J204105"
        strsql &= ",tb1.J204106 as tb1_J204106"
        strsql &= ",tb1.J204107 as tb1_J204107"
        strsql &= ",tb1.J204108 as tb1_J204108"
        strsql &= ",tb1.J204109 as tb1_J204109"
        strsql &= ",tb1.J204201 as tb1_J204201"
        strsql &= ",tb1.J204202 as tb1_J204202"
        strsql &= ",tb1.J204203 as tb1_J204203"
        strsql &= ",tb1.J204204 as tb1_J204204"
        strsql &= ",tb1.J204205 as tb1_J204205"
        strsql &= ",tb1.J204206 as tb1_J204206"
        strsql &= ",tb1.J204207 as tb1_J204207"
        strsql &= ",tb1.J204208 as tb1_J204208"
        strsql &= ",tb1.J204209 as tb1_J204209"
        strsql &= ",tb1.J204701 as tb1_J204701"
        strsql &= ",tb1.J204702 as tb1_J204702"
        strsql &= ",tb1.J204703 as tb1_J204703"
        strsql &= ",tb1.J204704 as tb1_J204704"
        strsql &= ",tb1.J204705 as tb1_J204705"
        strsql &= ",tb1.J204706 as tb1_J204706"
        strsql &= ",tb1.J204707 as tb1_J204707"
        strsql &= ",tb1.J204708 as tb1_J204708"
        strsql &= ",tb1.J204709 as tb1_J204709"
        strsql &= ",tb1.J204801 as tb1_J204801"
        strsql &= ",tb1.J204802 as tb1_J204802"
        strsql &= ",tb1.J204803 as tb1_J204803"
        strsql &= ",tb1.J204804 as tb1_J204804"
        strsql &= ",tb1.J204805 as tb1_J204805"
        strsql &= ",tb1.J204806 as tb1_J204806"
        strsql &= ",tb1.J204807 as tb1_J204807"
        strsql &= ",tb1.J204808 as tb1_J204808"
        strsql &= ",tb1.J204809 as tb1_J204809"
        strsql &= ",tb1.J204401 as tb1_J204401"
        strsql &= ",tb1.J204402 as tb1_J204402"
        strsql &= ",tb1.J204403 as tb1_J204403"
        strsql &= ",tb1.J204404 as tb1_J204404"
        strsql &= ",tb1.J204405 as tb1_J204405"
        strsql &= ",tb1.J204406 as tb1_J204406"
        strsql &= ",tb1.J204407 as tb1_J204407"
        strsql &= ",tb1.J204408 as tb1_J204408"
        strsql &= ",tb1.J204409 as tb1_J204409"
        strsql &= ",tb1.J204501 as tb1_J204501"
        strsql &= ",tb1.J204502 as tb1_J204502"
        strsql &= ",tb1.J204503 as tb1_J204503"
        strsql &= ",tb1.J204504 as tb1_J204504"
        strsql &= ",tb1.J204505 as tb1_J204505"
        strsql &= ",tb1.J204506 as tb1_J204506"
        strsql &= ",tb1.J204507 as tb1_J204507"
        strsql &= ",tb1.J204508 as tb1_J204508"
        strsql &= ",tb1.J204509 as tb1_J204509"
        strsql &= ",tb1.J2201 as tb1_J2201"
        strsql &= ",tb1.J2202 as tb1_J2202"
        strsql &= ",tb1.J2207 as tb1_J2207"
        strsql &= ",tb1.J2208 as tb1_J2208"
        strsql &= ",tb1.J2205 as tb1_J2205"
        strsql &= ",tb1.J2211 as tb1_J2211"
        strsql &= ",tb1.J2212 as tb1_J2212"
        strsql &= ",tb1.J2217 as tb1_J2217"
        strsql &= ",tb1.J2218 as tb1_J2218"
        strsql &= ",tb1.J2215 as tb1_J2215"
        ' Only JISY07031 is read in bulk. Values from JISY07011, JISY07021 and the DIV 02 rows are
        ' fetched one at a time inside the loop.
        strsql &= " from JISY07031 as tb1"
        ' NENDO is compared as a quoted string, while TCD, HCD and DIV are compared unquoted as
        ' numbers, so "00" reaches the database as the number 0. gikbn1 is pasted in as a literal
        ' so the OR picks a branch. With gikbn1 = 0 the text reads "(tb1.HCD = 305 and 0 = 0) or
        ' ((select SEL ...) = 1 and 0= 1)", leaving only the HCD match. With gikbn1 = 1 the first
        ' branch becomes "1 = 0" and only the SEL = 1 subquery applies. The HCD range then narrows
        ' either branch.
        strsql &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " (" & "(tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " " & gikbn1.ToString & "" & " = 0) or ( " & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)" & " " & " = 1 " & " and " & " " & gikbn1.ToString & "= 1))" & " " & " and " & " tb1.HCD between 300 and 887" & " " & " and " & " tb1.DIV = " & "00" & " "

        Try
            ' ExecuteSql2 hands back a general object. The CType cast raises if it is not an
            ' OdbcDataReader, and the Catch below then wraps that exception like any other
            ' failure.
            OdbcDr = CType(db.ExecuteSql2(strsql), OdbcDataReader)
            ' With no rows the loop is skipped entirely and the method still reports success.
            If OdbcDr.HasRows Then
                ' The reader stays open while each row's UPDATE and the Refer2 lookups run. Every
                ' statement built inside this loop therefore reads its key values straight from
                ' the current reader row.
                Do While OdbcDr.Read

                    Dim ﾈﾝﾄﾞ As Date = CType(OdbcDr("tb1_NENDO"), Date)
                    ' J1021 is rebuilt as the sum of the J1021 value Refer2 gives from JISY07011
                    ' and the one from JISY07021, both filtered by this row's NENDO, TCD and HCD
                    ' with DIV 00. For example, 1200 and 300 give 1500. The value already stored
                    ' in tb1_J1021 is not used.
                    Dim J1021 As Decimal = Refer2("JISY07011", "J1021", "NENDO = " & "'" & OdbcDr("tb1_NENDO") & "'" & " And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "") + Refer2("JISY07021", "J1021", "NENDO = " & "'" & OdbcDr("tb1_NENDO") & "'" & " And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "")
                    ' J1031 is built the same way as J1021: the JISY07011 figure plus the
                    ' JISY07021 figure for the same NENDO, TCD, HCD and DIV 00.
                    Dim J1031 As Decimal = Refer2("JISY07011", "J1031", "NENDO = " & "'" & OdbcDr("tb1_NENDO") & "'" & " And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "") + Refer2("JISY07021", "J1031", "NENDO = " & "'" & OdbcDr("tb1_NENDO") & "'" & " And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "")
                    ' Each group of nine columns, numbered 01 to 09, is read into a Decimal. CType
                    ' on a DBNull raises, so a NULL in any of these columns stops the whole run
                    ' through the Catch block.
                    Dim wJ104101 As Decimal = CType(OdbcDr("tb1_J104101"), Decimal)
                    Dim wJ104102 As Decimal = CType(OdbcDr("tb1_J104102"), Decimal)
                    Dim wJ104103 As Decimal = CType(OdbcDr("tb1_J104103"), Decimal)
                    Dim wJ104104 As Decimal = CType(OdbcDr("tb1_J104104"), Decimal)
                    Dim wJ104105 As Decimal = CType(OdbcDr("tb1_J104105"), Decimal)
                    Dim wJ104106 As Decimal = CType(OdbcDr("tb1_J104106"), Decimal)
                    Dim wJ104107 As Decimal = CType(OdbcDr("tb1_J104107"), Decimal)
                    Dim wJ104108 As Decimal = CType(OdbcDr("tb1_J104108"), Decimal)
                    Dim wJ104109 As Decimal = CType(OdbcDr("tb1_J104109"), Decimal)
                    Dim wJ104201 As Decimal = CType(OdbcDr("tb1_J104201"), Decimal)
                    Dim wJ104202 As Decimal = CType(OdbcDr("tb1_J104202"), Decimal)
                    Dim wJ104203 As Decimal = CType(OdbcDr("tb1_J104203"), Decimal)
                    Dim wJ104204 As Decimal = CType(OdbcDr("tb1_J104204"), Decimal)
                    Dim wJ104205 As Decimal = CType(OdbcDr("tb1_J104205"), Decimal)
                    Dim wJ104206 As Decimal = CType(OdbcDr("tb1_J104206"), Decimal)
                    Dim wJ104207 As Decimal = CType(OdbcDr("tb1_J104207"), Decimal)
                    Dim wJ104208 As Decimal = CType(OdbcDr("tb1_J104208"), Decimal)
                    Dim wJ104209 As Decimal = CType(OdbcDr("tb1_J104209"), Decimal)
                    Dim wJ104701 As Decimal = CType(OdbcDr("tb1_J104701"), Decimal)
                    Dim wJ104702 As Decimal = CType(OdbcDr("tb1_J104702"), Decimal)
                    Dim wJ104703 As Decimal = CType(OdbcDr("tb1_J104703"), Decimal)
                    Dim wJ104704 As Decimal = CType(OdbcDr("tb1_J104704"), Decimal)
                    Dim wJ104705 As Decimal = CType(OdbcDr("tb1_J104705"), Decimal)
                    Dim wJ104706 As Decimal = CType(OdbcDr("tb1_J104706"), Decimal)
                    Dim wJ104707 As Decimal = CType(OdbcDr("tb1_J104707"), Decimal)
                    Dim wJ104708 As Decimal = CType(OdbcDr("tb1_J104708"), Decimal)
                    Dim wJ104709 As Decimal = CType(OdbcDr("tb1_J104709"), Decimal)
                    Dim wJ104801 As Decimal = CType(OdbcDr("tb1_J104801"), Decimal)
                    Dim wJ104802 As Decimal = CType(OdbcDr("tb1_J104802"), Decimal)
                    Dim wJ104803 As Decimal = CType(OdbcDr("tb1_J104803"), Decimal)
                    Dim wJ104804 As Decimal = CType(OdbcDr("tb1_J104804"), Decimal)
                    Dim wJ104805 As Decimal = CType(OdbcDr("tb1_J104805"), Decimal)
                    Dim wJ104806 As Decimal = CType(OdbcDr("tb1_J104806"), Decimal)
                    Dim wJ104807 As Decimal = CType(OdbcDr("tb1_J104807"), Decimal)
                    Dim wJ104808 As Decimal = CType(OdbcDr("tb1_J104808"), Decimal)
                    Dim wJ104809 As Decimal = CType(OdbcDr("tb1_J104809"), Decimal)
                    Dim wJ104501 As Decimal = CType(OdbcDr("tb1_J104501"), Decimal)
                    Dim wJ104502 As Decimal = CType(OdbcDr("tb1_J104502"), Decimal)
                    Dim wJ104503 As Decimal = CType(OdbcDr("tb1_J104503"), Decimal)
                    Dim wJ104504 As Decimal = CType(OdbcDr("tb1_J104504"), Decimal)
                    Dim wJ104505 As Decimal = CType(OdbcDr("tb1_J104505"), Decimal)
                    Dim wJ104506 As Decimal = CType(OdbcDr("tb1_J104506"), Decimal)
                    Dim wJ104507 As Decimal = CType(OdbcDr("tb1_J104507"), Decimal)
                    Dim wJ104508 As Decimal = CType(OdbcDr("tb1_J104508"), Decimal)
                    Dim wJ104509 As Decimal = CType(OdbcDr("tb1_J104509"), Decimal)
                    ' J1201 totals the nine J1041xx columns. Those nine columns feed only this
                    ' total and are not themselves written back.
                    Dim J1201 As Decimal = wJ104101 + wJ104102 + wJ104103 + wJ104104 + wJ104105 + wJ104106 + wJ104107 + wJ104108 + wJ104109
                    ' J1205 totals the nine J1045xx columns in the same way. It is used both as
                    ' its own column and inside J1215.
                    Dim J1205 As Decimal = wJ104501 + wJ104502 + wJ104503 + wJ104504 + wJ104505 + wJ104506 + wJ104507 + wJ104508 + wJ104509
                    ' J2021 is summed from JISY07011 and JISY07021 exactly like J1021, using the
                    ' same row filter.
                    Dim J2021 As Decimal = Refer2("JISY07011", "J2021", "NENDO = " & "'" & OdbcDr("tb1_NENDO") & "'" & " And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "") + Refer2("JISY07021", "J2021", "NENDO = " & "'" & OdbcDr("tb1_NENDO") & "'" & " And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "")
                    ' J2031 follows the same pattern, adding the J2031 values Refer2 gives for
                    ' JISY07011 and JISY07021.
                    Dim J2031 As Decimal = Refer2("JISY07011", "J2031", "NENDO = " & "'" & OdbcDr("tb1_NENDO") & "'" & " And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "") + Refer2("JISY07021", "J2031", "NENDO = " & "'" & OdbcDr("tb1_NENDO") & "'" & " And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 00", "")
                    ' The J20xxxx groups mirror the J10xxxx groups read above, column for column,
                    ' and go through the same Decimal conversion with the same behaviour on NULL.
                    Dim wJ204101 As Decimal = CType(OdbcDr("tb1_J204101"), Decimal)
                    Dim wJ204102 As Decimal = CType(OdbcDr("tb1_J204102"), Decimal)
                    Dim wJ204103 As Decimal = CType(OdbcDr("tb1_J204103"), Decimal)
                    Dim wJ204104 As Decimal = CType(OdbcDr("tb1_J204104"), Decimal)
                    Dim wJ204105 As Decimal = CType(OdbcDr("tb1_J204105"), Decimal)
                    Dim wJ204106 As Decimal = CType(OdbcDr("tb1_J204106"), Decimal)
                    Dim wJ204107 As Decimal = CType(OdbcDr("tb1_J204107"), Decimal)
                    Dim wJ204108 As Decimal = CType(OdbcDr("tb1_J204108"), Decimal)
                    Dim wJ204109 As Decimal = CType(OdbcDr("tb1_J204109"), Decimal)
                    Dim wJ204201 As Decimal = CType(OdbcDr("tb1_J204201"), Decimal)
                    Dim wJ204202 As Decimal = CType(OdbcDr("tb1_J204202"), Decimal)
                    Dim wJ204203 As Decimal = CType(OdbcDr("tb1_J204203"), Decimal)
                    Dim wJ204204 As Decimal = CType(OdbcDr("tb1_J204204"), Decimal)
                    Dim wJ204205 As Decimal = CType(OdbcDr("tb1_J204205"), Decimal)
                    Dim wJ204206 As Decimal = CType(OdbcDr("tb1_J204206"), Decimal)
                    Dim wJ204207 As Decimal = CType(OdbcDr("tb1_J204207"), Decimal)
                    Dim wJ204208 As Decimal = CType(OdbcDr("tb1_J204208"), Decimal)
                    Dim wJ204209 As Decimal = CType(OdbcDr("tb1_J204209"), Decimal)
                    Dim wJ204701 As Decimal = CType(OdbcDr("tb1_J204701"), Decimal)
                    Dim wJ204702 As Decimal = CType(OdbcDr("tb1_J204702"), Decimal)
                    Dim wJ204703 As Decimal = CType(OdbcDr("tb1_J204703"), Decimal)
                    Dim wJ204704 As Decimal = CType(OdbcDr("tb1_J204704"), Decimal)
                    Dim wJ204705 As Decimal = CType(OdbcDr("tb1_J204705"), Decimal)
                    Dim wJ204706 As Decimal = CType(OdbcDr("tb1_J204706"), Decimal)
                    Dim wJ204707 As Decimal = CType(OdbcDr("tb1_J204707"), Decimal)
                    Dim wJ204708 As Decimal = CType(OdbcDr("tb1_J204708"), Decimal)
                    Dim wJ204709 As Decimal = CType(OdbcDr("tb1_J204709"), Decimal)
                    Dim wJ204801 As Decimal = CType(OdbcDr("tb1_J204801"), Decimal)
                    Dim wJ204802 As Decimal = CType(OdbcDr("tb1_J204802"), Decimal)
                    Dim wJ204803 As Decimal = CType(OdbcDr("tb1_J204803"), Decimal)
                    Dim wJ204804 As Decimal = CType(OdbcDr("tb1_J204804"), Decimal)
                    Dim wJ204805 As Decimal = CType(OdbcDr("tb1_J204805"), Decimal)
                    Dim wJ204806 As Decimal = CType(OdbcDr("tb1_J204806"), Decimal)
                    Dim wJ204807 As Decimal = CType(OdbcDr("tb1_J204807"), Decimal)
                    Dim wJ204808 As Decimal = CType(OdbcDr("tb1_J204808"), Decimal)
                    Dim wJ204809 As Decimal = CType(OdbcDr("tb1_J204809"), Decimal)
                    Dim wJ204501 As Decimal = CType(OdbcDr("tb1_J204501"), Decimal)
                    Dim wJ204502 As Decimal = CType(OdbcDr("tb1_J204502"), Decimal)
                    Dim wJ204503 As Decimal = CType(OdbcDr("tb1_J204503"), Decimal)
                    Dim wJ204504 As Decimal = CType(OdbcDr("tb1_J204504"), Decimal)
                    Dim wJ204505 As Decimal = CType(OdbcDr("tb1_J204505"), Decimal)
                    Dim wJ204506 As Decimal = CType(OdbcDr("tb1_J204506"), Decimal)
                    Dim wJ204507 As Decimal = CType(OdbcDr("tb1_J204507"), Decimal)
                    Dim wJ204508 As Decimal = CType(OdbcDr("tb1_J204508"), Decimal)
                    Dim wJ204509 As Decimal = CType(OdbcDr("tb1_J204509"), Decimal)
                    ' J2201 and J2205 total the J2041xx and J2045xx groups. They feed the J2211
                    ' and J2215 totals below as well as their own columns.
                    Dim J2201 As Decimal = wJ204101 + wJ204102 + wJ204103 + wJ204104 + wJ204105 + wJ204106 + wJ204107 + wJ204108 + wJ204109
                    Dim J2205 As Decimal = wJ204501 + wJ204502 + wJ204503 + wJ204504 + wJ204505 + wJ204506 + wJ204507 + wJ204508 + wJ204509

                    ' The UPDATE names a fixed set of columns. Columns left out, such as J0012,
                    ' J0021 and the J1041xx and J1045xx groups, keep whatever the row already
                    ' holds.
                    strsql2 = "UPDATE " & "JISY07031" & " SET "
                    ' The key and identifying columns (NENDO, TCD, HCD, DIV, CHKKEY) and the J00xx
                    ' values are set back to the values just read. The row therefore keeps its
                    ' identity, and only the totals actually change.
                    strsql2 &= " NENDO = " & " '" & OdbcDr("tb1_NENDO") & "'"
                    strsql2 &= ",TCD = " & " " & OdbcDr("tb1_TCD")
                    strsql2 &= ",HCD = " & " " & OdbcDr("tb1_HCD")
                    strsql2 &= ",DIV = " & " " & OdbcDr("tb1_DIV")
                    strsql2 &= ",CHKKEY = " & " '" & OdbcDr("tb1_CHKKEY") & "'"
                    strsql2 &= ",J0011 = " & " " & OdbcDr("tb1_J0011")
                    strsql2 &= ",J0015 = " & " " & OdbcDr("tb1_J0015")
                    strsql2 &= ",J0019 = " & " " & OdbcDr("tb1_J0019")
                    strsql2 &= ",J0020 = " & " " & OdbcDr("tb1_J0020")
                    strsql2 &= ",J0024 = " & " " & OdbcDr("tb1_J0024")
                    ' These four summed values replace whatever the row held, so rerunning the
                    ' method after the source tables change brings this row back in line with
                    ' them.
                    strsql2 &= ",J1021 = " & " " & J1021
                    strsql2 &= ",J1031 = " & " " & J1031
                    ' The J1042xx, J1047xx and J1048xx detail columns are written back unchanged.
                    ' Only their nine-column totals further down are new.
                    strsql2 &= ",J104201 = " & " " & wJ104201
                    strsql2 &= ",J104202 = " & " " & wJ104202
                    strsql2 &= ",J104203 = " & " " & wJ104203
                    strsql2 &= ",J104204 = " & " " & wJ104204
                    strsql2 &= ",J104205 = " & " " & wJ104205
                    strsql2 &= ",J104206 = " & " " & wJ104206
                    strsql2 &= ",J104207 = " & " " & wJ104207
                    strsql2 &= ",J104208 = " & " " & wJ104208
                    strsql2 &= ",J104209 = " & " " & wJ104209
                    strsql2 &= ",J104701 = " & " " & wJ104701
                    strsql2 &= ",J104702 = " & " " & wJ104702
                    strsql2 &= ",J104703 = " & " " & wJ104703
                    strsql2 &= ",J104704 = " & " " & wJ104704
                    strsql2 &= ",J104705 = " & " " & wJ104705
                    strsql2 &= ",J104706 = " & " " & wJ104706
                    strsql2 &= ",J104707 = " & " " & wJ104707
                    strsql2 &= ",J104708 = " & " " & wJ104708
                    strsql2 &= ",J104709 = " & " " & wJ104709
                    strsql2 &= ",J104801 = " & " " & wJ104801
                    strsql2 &= ",J104802 = " & " " & wJ104802
                    strsql2 &= ",J104803 = " & " " & wJ104803
                    strsql2 &= ",J104804 = " & " " & wJ104804
                    strsql2 &= ",J104805 = " & " " & wJ104805
                    strsql2 &= ",J104806 = " & " " & wJ104806
                    strsql2 &= ",J104807 = " & " " & wJ104807
                    strsql2 &= ",J104808 = " & " " & wJ104808
                    strsql2 &= ",J104809 = " & " " & wJ104809
                    ' The remaining subtotals are summed inline. This works because VB's + binds
                    ' tighter than &, so each sum is computed before it is turned into text. With
                    ' wJ104201 to wJ104209 all equal to 10, for instance, the text becomes "J1202
                    ' =  90".
                    strsql2 &= ",J1201 = " & " " & J1201
                    strsql2 &= ",J1202 = " & " " & wJ104201 + wJ104202 + wJ104203 + wJ104204 + wJ104205 + wJ104206 + wJ104207 + wJ104208 + wJ104209
                    strsql2 &= ",J1207 = " & " " & wJ104701 + wJ104702 + wJ104703 + wJ104704 + wJ104705 + wJ104706 + wJ104707 + wJ104708 + wJ104709
                    strsql2 &= ",J1208 = " & " " & wJ104801 + wJ104802 + wJ104803 + wJ104804 + wJ104805 + wJ104806 + wJ104807 + wJ104808 + wJ104809
                    ' J1205 was summed before the UPDATE started because J1215 below needs it as
                    ' well.
                    strsql2 &= ",J1205 = " & " " & J1205
                    ' J1211 = J1021 + J1031 + J1201. Taking J1021 = 1500, J1031 = 200 and J1201 =
                    ' 90 gives 1790. The three values are added as Decimals before concatenation,
                    ' not joined as text.
                    strsql2 &= ",J1211 = " & " " & J1021 + J1031 + J1201
                    ' J1212, J1217 and J1218 are not recalculated. They are copied back as read,
                    ' so whatever another process stored there survives this update.
                    strsql2 &= ",J1212 = " & " " & OdbcDr("tb1_J1212")
                    strsql2 &= ",J1217 = " & " " & OdbcDr("tb1_J1217")
                    strsql2 &= ",J1218 = " & " " & OdbcDr("tb1_J1218")
                    ' J1215 pairs the same J1021 and J1031 with J1205 instead of J1201. It relies
                    ' on the J1045xx group, whereas J1211 relies on the J1041xx group.
                    strsql2 &= ",J1215 = " & " " & J1021 + J1031 + J1205
                    ' The second half of the UPDATE repeats the first half's layout for the J2
                    ' columns. Changes to one half usually need the same change in the other.
                    strsql2 &= ",J2021 = " & " " & J2021
                    strsql2 &= ",J2031 = " & " " & J2031
                    ' These J2 detail groups are written back unchanged, in the same way as their
                    ' J1 counterparts above.
                    strsql2 &= ",J204201 = " & " " & wJ204201
                    strsql2 &= ",J204202 = " & " " & wJ204202
                    strsql2 &= ",J204203 = " & " " & wJ204203
                    strsql2 &= ",J204204 = " & " " & wJ204204
                    strsql2 &= ",J204205 = " & " " & wJ204205
                    strsql2 &= ",J204206 = " & " " & wJ204206
                    strsql2 &= ",J204207 = " & " " & wJ204207
                    strsql2 &= ",J204208 = " & " " & wJ204208
                    strsql2 &= ",J204209 = " & " " & wJ204209
                    strsql2 &= ",J204701 = " & " " & wJ204701
                    strsql2 &= ",J204702 = " & " " & wJ204702
                    strsql2 &= ",J204703 = " & " " & wJ204703
                    strsql2 &= ",J204704 = " & " " & wJ204704
                    strsql2 &= ",J204705 = " & " " & wJ204705
                    strsql2 &= ",J204706 = " & " " & wJ204706
                    strsql2 &= ",J204707 = " & " " & wJ204707
                    strsql2 &= ",J204708 = " & " " & wJ204708
                    strsql2 &= ",J204709 = " & " " & wJ204709
                    strsql2 &= ",J204801 = " & " " & wJ204801
                    strsql2 &= ",J204802 = " & " " & wJ204802
                    strsql2 &= ",J204803 = " & " " & wJ204803
                    strsql2 &= ",J204804 = " & " " & wJ204804
                    strsql2 &= ",J204805 = " & " " & wJ204805
                    strsql2 &= ",J204806 = " & " " & wJ204806
                    strsql2 &= ",J204807 = " & " " & wJ204807
                    strsql2 &= ",J204808 = " & " " & wJ204808
                    strsql2 &= ",J204809 = " & " " & wJ204809
                    ' J2201 and J2205 carry the precomputed nine-column totals. J2202, J2207 and
                    ' J2208 are summed inline in the same way as their J1 counterparts.
                    strsql2 &= ",J2201 = " & " " & J2201
                    strsql2 &= ",J2202 = " & " " & wJ204201 + wJ204202 + wJ204203 + wJ204204 + wJ204205 + wJ204206 + wJ204207 + wJ204208 + wJ204209
                    strsql2 &= ",J2207 = " & " " & wJ204701 + wJ204702 + wJ204703 + wJ204704 + wJ204705 + wJ204706 + wJ204707 + wJ204708 + wJ204709
                    strsql2 &= ",J2208 = " & " " & wJ204801 + wJ204802 + wJ204803 + wJ204804 + wJ204805 + wJ204806 + wJ204807 + wJ204808 + wJ204809
                    strsql2 &= ",J2205 = " & " " & J2205
                    ' Unlike J1211, J2211 also adds the J2201 that Refer2 gives for the DIV 02 row
                    ' sharing this NENDO, TCD and HCD in JISY07031 itself. For example, J2021 =
                    ' 800, J2031 = 100, J2201 = 60 and a DIV 02 J2201 of 40 give 1000. The + chain
                    ' again finishes before the & turns it into text.
                    strsql2 &= ",J2211 = " & " " & J2021 + J2031 + J2201 + Refer2("JISY07031", "J2201", "NENDO = " & "'" & OdbcDr("tb1_NENDO") & "'" & " And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 02", "")
                    ' J2212, J2217 and J2218 pass through unchanged, like J1212, J1217 and J1218.
                    strsql2 &= ",J2212 = " & " " & OdbcDr("tb1_J2212")
                    strsql2 &= ",J2217 = " & " " & OdbcDr("tb1_J2217")
                    strsql2 &= ",J2218 = " & " " & OdbcDr("tb1_J2218")
                    ' J2215 adds J2021, J2031 and this row's J2205, plus the DIV 02 row's J2205
                    ' read from the same table with the same NENDO, TCD and HCD filter.
                    strsql2 &= ",J2215 = " & " " & J2021 + J2031 + J2205 + Refer2("JISY07031", "J2205", "NENDO = " & "'" & OdbcDr("tb1_NENDO") & "'" & " And TCD = " & OdbcDr("tb1_TCD") & " And HCD = " & OdbcDr("tb1_HCD") & " And DIV = 02", "")
                    ' PKSEQ alone picks the row to update, so each UPDATE touches exactly the row
                    ' the reader is currently on.
                    strsql2 &= " where PKSEQ = " & OdbcDr("tb1_PKSEQ") & ";"

                    ' Each row is written as soon as it is computed. A failure on a later row
                    ' leaves the earlier rows already updated.
                    db.ExecuteSql(strsql2)

                Loop
            End If

            ' This is reached only after the loop has run to the end, or has been skipped because
            ' no rows matched.
            s_ret = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException, so callers can tell which update step failed and why.
            Throw New Exception("J06031更51" & " " & ex.Message, ex)
        Finally
            ' The reader is released whether the loop completed or threw. The guard covers a
            ' failure inside ExecuteSql2 or the cast, when no reader was ever assigned.
            If OdbcDr IsNot Nothing Then
                OdbcDr.Dispose()
            End If
        End Try

        ' Returns True after a normal finish. Failures never reach this line because the Catch
        ' always rethrows.
        Return (s_ret)

    End Function


End Class
