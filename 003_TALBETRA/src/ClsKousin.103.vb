' Blanks out a fixed set of value columns in the JISY07001 rows for one NENDO and TCD, limited to
' HCD 1–299 and DIV 0, and marks them as either a single HCD or every HCD flagged in 保険者マスタ. A
' select first collects the matching rows into a reader. Then each row gets its own UPDATE keyed
' on PKSEQ, setting text columns to '' and numeric columns to 0. The filter reads the class's db
' member and the values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these must be set before the
' call. Any failure is rethrown with the method name in front of the message.
Option Strict Off
Imports System
Imports System.Data.Odbc
Partial Public Class ClsKousin

#Region "J06001更CL1"
    ''' <summary>
    ''' gikbn1 chooses the row scope: 0 clears only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1
    ''' clears every HCD whose 保険者マスタ row has SEL = 1 for the same TCD. Any other value, such as 2,
    ''' makes both OR branches false, so no rows are selected and the function still returns True.
    ''' The function either returns True or throws, because the only path that leaves blnReturn
    ''' False ends in the Throw inside Catch.
    ''' </summary>
    Public Function J06001更CL1(ByVal gikbn1 As Integer) As Boolean
        ' Starts as Nothing so that Finally can tell whether ExecuteSql2 ever returned a reader
        ' before it disposes one.
        Dim dr As OdbcDataReader = Nothing
        ' Set to True only after the read loop and every per-row UPDATE have finished without an
        ' exception.
        Dim blnReturn As Boolean = False

        ' The select list is built one column per line, and each column is aliased with a tb1_
        ' prefix. The loop below reads only tb1_PKSEQ, so renaming that alias means the
        ' dr("tb1_PKSEQ") lookup must change with it.
        Dim sql As String = "select "
        ' PKSEQ is the key that each per-row UPDATE uses in its WHERE clause, so it must stay in
        ' this list.
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        ' Columns come in groups of fifteen that share a prefix, with suffixes 01 to 15. For
        ' example, J1001xx runs from J100101 to J100115, and the J2 groups repeat the same layout.
        sql += ",tb1.J100101 as tb1_J100101"
        sql += ",tb1.J100102 as tb1_J100102"
        sql += ",tb1.J100103 as tb1_J100103"
        sql += ",tb1.J100104 as tb1_J100104"
        sql += ",tb1.J100105 as tb1_J100105"
        sql += ",tb1.J100106 as tb1_J100106"
        sql += ",tb1.J100107 as tb1_J100107"
        sql += ",tb1.J100108 as tb1_J100108"
        sql += ",tb1.J100109 as tb1_J100109"
        sql += ",tb1.J100110 as tb1_J100110"
        sql += ",tb1.J100111 as tb1_J100111"
        sql += ",tb1.J100112 as tb1_J100112"
        sql += ",tb1.J100113 as tb1_J100113"
        sql += ",tb1.J100114 as tb1_J100114"
        sql += ",tb1.J100115 as tb1_J100115"
        sql += ",tb1.J100201 as tb1_J100201"
        sql += ",tb1.J100202 as tb1_J100202"
        sql += ",tb1.J100203 as tb1_J100203"
        sql += ",tb1.J100204 as tb1_J100204"
        sql += ",tb1.J100205 as tb1_J100205"
        sql += ",tb1.J100206 as tb1_J100206"
        sql += ",tb1.J100207 as tb1_J100207"
        sql += ",tb1.J100208 as tb1_J100208"
        sql += ",tb1.J100209 as tb1_J100209"
        sql += ",tb1.J100210 as tb1_J100210"
        sql += ",tb1.J100211 as tb1_J100211"
        sql += ",tb1.J100212 as tb1_J100212"
        sql += ",tb1.J100213 as tb1_J100213"
        sql += ",tb1.J100214 as tb1_J100214"
        sql += ",tb1.J100215 as tb1_J100215"
        sql += ",tb1.J100301 as tb1_J100301"
        sql += ",tb1.J100302 as tb1_J100302"
        sql += ",tb1.J100303 as tb1_J100303"
        sql += ",tb1.J100304 as tb1_J100304"
        sql += ",tb1.J100305 as tb1_J100305"
        sql += ",tb1.J100306 as tb1_J100306"
        sql += ",tb1.J100307 as tb1_J100307"
        sql += ",tb1.J100308 as tb1_J100308"
        sql += ",tb1.J100309 as tb1_J100309"
        sql += ",tb1.J100310 as tb1_J100310"
        sql += ",tb1.J100311 as tb1_J100311"
        sql += ",tb1.J100312 as tb1_J100312"
        sql += ",tb1.J100313 as tb1_J100313"
        sql += ",tb1.J100314 as tb1_J100314"
        sql += ",tb1.J100315 as tb1_J100315"
        sql += ",tb1.J100401 as tb1_J100401"
        sql += ",tb1.J100402 as tb1_J100402"
        sql += ",tb1.J100403 as tb1_J100403"
        sql += ",tb1.J100404 as tb1_J100404"
        sql += ",tb1.J100405 as tb1_J100405"
        sql += ",tb1.J100406 as tb1_J100406"
        sql += ",tb1.J100407 as tb1_J100407"
        sql += ",tb1.J100408 as tb1_J100408"
        sql += ",tb1.J100409 as tb1_J100409"
        sql += ",tb1.J100410 as tb1_J100410"
        sql += ",tb1.J100411 as tb1_J100411"
        sql += ",tb1.J100412 as tb1_J100412"
        sql += ",tb1.J100413 as tb1_J100413"
        sql += ",tb1.J100414 as tb1_J100414"
        sql += ",tb1.J100415 as tb1_J100415"
        sql += ",tb1.J104001 as tb1_J104001"
        sql += ",tb1.J104002 as tb1_J104002"
        sql += ",tb1.J104003 as tb1_J104003"
        sql += ",tb1.J104004 as tb1_J104004"
        sql += ",tb1.J104005 as tb1_J104005"
        sql += ",tb1.J104006 as tb1_J104006"
        sql += ",tb1.J104007 as tb1_J104007"
        sql += ",tb1.J104008 as tb1_J104008"
        sql += ",tb1.J104009 as tb1_J104009"
        sql += ",tb1.J104010 as tb1_J104010"
        sql += ",tb1.J104011 as tb1_J104011"
        sql += ",tb1.J104012 as tb1_J104012"
        sql += ",tb1.J104013 as tb1_J104013"
        sql += ",tb1.J104014 as tb1_J104014"
        sql += ",tb1.J104015 as tb1_J104015"
        sql += ",tb1.J104101 as tb1_J104101"
        sql += ",tb1.J104102 as tb1_J104102"
        sql += ",tb1.J104103 as tb1_J104103"
        sql += ",tb1.J104104 as tb1_J104104"
        sql += ",tb1.J104105 as tb1_J104105"
        sql += ",tb1.J104106 as tb1_J104106"
        sql += ",tb1.J104107 as tb1_J104107"
        sql += ",tb1.J104108 as tb1_J104108"
        sql += ",tb1.J104109 as tb1_J104109"
        sql += ",tb1.J104110 as tb1_J104110"
        sql += ",tb1.J104111 as tb1_J104111"
        sql += ",tb1.J104112 as tb1_J104112"
        sql += ",tb1.J104113 as tb1_J104113"
        sql += ",tb1.J104114 as tb1_J104114"
        sql += ",tb1.J104115 as tb1_J104115"
        sql += ",tb1.J104201 as tb1_J104201"
        sql += ",tb1.J104202 as tb1_J104202"
        sql += ",tb1.J104203 as tb1_J104203"
        sql += ",tb1.J104204 as tb1_J104204"
        sql += ",tb1.J104205 as tb1_J104205"
        sql += ",tb1.J104206 as tb1_J104206"
        sql += ",tb1.J104207 as tb1_J104207"
        sql += ",tb1.J104208 as tb1_J104208"
        sql += ",tb1.J104209 as tb1_J104209"
        sql += ",tb1.J104210 as tb1_J104210"
        sql += ",tb1.J104211 as tb1_J104211"
        sql += ",tb1.J104212 as tb1_J104212"
        sql += ",tb1.J104213 as tb1_J104213"
        sql += ",tb1.J104214 as tb1_J104214"
        sql += ",tb1.J104215 as tb1_J104215"
        sql += ",tb1.J104701 as tb1_J104701"
        sql += ",tb1.J104702 as tb1_J104702"
        sql += ",tb1.J104703 as tb1_J104703"
        sql += ",tb1.J104704 as tb1_J104704"
        sql += ",tb1.J104705 as tb1_J104705"
        sql += ",tb1.J104706 as tb1_J104706"
        sql += ",tb1.J104707 as tb1_J104707"
        sql += ",tb1.J104708 as tb1_J104708"
        sql += ",tb1.J104709 as tb1_J104709"
        sql += ",tb1.J104710 as tb1_J104710"
        sql += ",tb1.J104711 as tb1_J104711"
        sql += ",tb1.J104712 as tb1_J104712"
        sql += ",tb1.J104713 as tb1_J104713"
        sql += ",tb1.J104714 as tb1_J104714"
        sql += ",tb1.J104715 as tb1_J104715"
        sql += ",tb1.J104801 as tb1_J104801"
        sql += ",tb1.J104802 as tb1_J104802"
        sql += ",tb1.J104803 as tb1_J104803"
        sql += ",tb1.J104804 as tb1_J104804"
        sql += ",tb1.J104805 as tb1_J104805"
        sql += ",tb1.J104806 as tb1_J104806"
        sql += ",tb1.J104807 as tb1_J104807"
        sql += ",tb1.J104808 as tb1_J104808"
        sql += ",tb1.J104809 as tb1_J104809"
        sql += ",tb1.J104810 as tb1_J104810"
        sql += ",tb1.J104811 as tb1_J104811"
        sql += ",tb1.J104812 as tb1_J104812"
        sql += ",tb1.J104813 as tb1_J104813"
        sql += ",tb1.J104814 as tb1_J104814"
        sql += ",tb1.J104815 as tb1_J104815"
        sql += ",tb1.J104401 as tb1_J104401"
        sql += ",tb1.J104402 as tb1_J104402"
        sql += ",tb1.J104403 as tb1_J104403"
        sql += ",tb1.J104404 as tb1_J104404"
        sql += ",tb1.J104405 as tb1_J104405"
        sql += ",tb1.J104406 as tb1_J104406"
        sql += ",tb1.J104407 as tb1_J104407"
        sql += ",tb1.J104408 as tb1_J104408"
        sql += ",tb1.J104409 as tb1_J104409"
        sql += ",tb1.J104410 as tb1_J104410"
        sql += ",tb1.J104411 as tb1_J104411"
        sql += ",tb1.J104412 as tb1_J104412"
        sql += ",tb1.J104413 as tb1_J104413"
        sql += ",tb1.J104414 as tb1_J104414"
        sql += ",tb1.J104415 as tb1_J104415"
        sql += ",tb1.J104501 as tb1_J104501"
        sql += ",tb1.J104502 as tb1_J104502"
        sql += ",tb1.J104503 as tb1_J104503"
        sql += ",tb1.J104504 as tb1_J104504"
        sql += ",tb1.J104505 as tb1_J104505"
        sql += ",tb1.J104506 as tb1_J104506"
        sql += ",tb1.J104507 as tb1_J104507"
        sql += ",tb1.J104508 as tb1_J104508"
        sql += ",tb1.J104509 as tb1_J104509"
        sql += ",tb1.J104510 as tb1_J104510"
        sql += ",tb1.J104511 as tb1_J104511"
        sql += ",tb1.J104512 as tb1_J104512"
        sql += ",tb1.J104513 as tb1_J104513"
        sql += ",tb1.J104514 as tb1_J104514"
        sql += ",tb1.J104515 as tb1_J104515"
        ' The J2 groups mirror the J1 groups above with the same prefixes and suffix ranges. The
        ' UPDATE clears the J1 and J2 sides in the same pattern.
        sql += ",tb1.J200101 as tb1_J200101"
        sql += ",tb1.J200102 as tb1_J200102"
        sql += ",tb1.J200103 as tb1_J200103"
        sql += ",tb1.J200104 as tb1_J200104"
        sql += ",tb1.J200105 as tb1_J200105"
        sql += ",tb1.J200106 as tb1_J200106"
        sql += ",tb1.J200107 as tb1_J200107"
        sql += ",tb1.J200108 as tb1_J200108"
        sql += ",tb1.J200109 as tb1_J200109"
        sql += ",tb1.J200110 as tb1_J200110"
        sql += ",tb1.J200111 as tb1_J200111"
        sql += ",tb1.J200112 as tb1_J200112"
        sql += ",tb1.J200113 as tb1_J200113"
        sql += ",tb1.J200114 as tb1_J200114"
        sql += ",tb1.J200115 as tb1_J200115"
        sql += ",tb1.J200201 as tb1_J200201"
        sql += ",tb1.J200202 as tb1_J200202"
        sql += ",tb1.J200203 as tb1_J200203"
        sql += ",tb1.J200204 as tb1_J200204"
        sql += ",tb1.J200205 as tb1_J200205"
        sql += ",tb1.J200206 as tb1_J200206"
        sql += ",tb1.J200207 as tb1_J200207"
        sql += ",tb1.J200208 as tb1_J200208"
        sql += ",tb1.J200209 as tb1_J200209"
        sql += ",tb1.J200210 as tb1_J200210"
        sql += ",tb1.J200211 as tb1_J200211"
        sql += ",tb1.J200212 as tb1_J200212"
        sql += ",tb1.J200213 as tb1_J200213"
        sql += ",tb1.J200214 as tb1_J200214"
        sql += ",tb1.J200215 as tb1_J200215"
        sql += ",tb1.J200301 as tb1_J200301"
        sql += ",tb1.J200302 as tb1_J200302"
        sql += ",tb1.J200303 as tb1_J200303"
        sql += ",tb1.J200304 as tb1_J200304"
        sql += ",tb1.J200305 as tb1_J200305"
        sql += ",tb1.J200306 as tb1_J200306"
        sql += ",tb1.J200307 as tb1_J200307"
        sql += ",tb1.J200308 as tb1_J200308"
        sql += ",tb1.J200309 as tb1_J200309"
        sql += ",tb1.J200310 as tb1_J200310"
        sql += ",tb1.J200311 as tb1_J200311"
        sql += ",tb1.J200312 as tb1_J200312"
        sql += ",tb1.J200313 as tb1_J200313"
        sql += ",tb1.J200314 as tb1_J200314"
        sql += ",tb1.J200315 as tb1_J200315"
        sql += ",tb1.J200401 as tb1_J200401"
        sql += ",tb1.J200402 as tb1_J200402"
        sql += ",tb1.J200403 as tb1_J200403"
        sql += ",tb1.J200404 as tb1_J200404"
        sql += ",tb1.J200405 as tb1_J200405"
        sql += ",tb1.J200406 as tb1_J200406"
        sql += ",tb1.J200407 as tb1_J200407"
        sql += ",tb1.J200408 as tb1_J200408"
        sql += ",tb1.J200409 as tb1_J200409"
        sql += ",tb1.J200410 as tb1_J200410"
        sql += ",tb1.J200411 as tb1_J200411"
        sql += ",tb1.J200412 as tb1_J200412"
        sql += ",tb1.J200413 as tb1_J200413"
        sql += ",tb1.J200414 as tb1_J200414"
        sql += ",tb1.J200415 as tb1_J200415"
        sql += ",tb1.J204001 as tb1_J204001"
        sql += ",tb1.J204002 as tb1_J204002"
        sql += ",tb1.J204003 as tb1_J204003"
        sql += ",tb1.J204004 as tb1_J204004"
        sql += ",tb1.J204005 as tb1_J204005"
        sql += ",tb1.J204006 as tb1_J204006"
        sql += ",tb1.J204007 as tb1_J204007"
        sql += ",tb1.J204008 as tb1_J204008"
        sql += ",tb1.J204009 as tb1_J204009"
        sql += ",tb1.J204010 as tb1_J204010"
        sql += ",tb1.J204011 as tb1_J204011"
        sql += ",tb1.J204012 as tb1_J204012"
        sql += ",tb1.J204013 as tb1_J204013"
        sql += ",tb1.J204014 as tb1_J204014"
        sql += ",tb1.J204015 as tb1_J204015"
        sql += ",tb1.J204101 as tb1_J204101"
        sql += ",tb1.J204102 as tb1_J204102"
        sql += ",tb1.J204103 as tb1_J204103"
        sql += ",tb1.J204104 as tb1_J204104"
        sql += ",tb1.J204105 as tb1_J204105"
        sql += ",tb1.J204106 as tb1_J204106"
        sql += ",tb1.J204107 as tb1_J204107"
        sql += ",tb1.J204108 as tb1_J204108"
        sql += ",tb1.J204109 as tb1_J204109"
        sql += ",tb1.J204110 as tb1_J204110"
        sql += ",tb1.J204111 as tb1_J204111"
        sql += ",tb1.J204112 as tb1_J204112"
        sql += ",tb1.J204113 as tb1_J204113"
        sql += ",tb1.J204114 as tb1_J204114"
        sql += ",tb1.J204115 as tb1_J204115"
        sql += ",tb1.J204201 as tb1_J204201"
        sql += ",tb1.J204202 as tb1_J204202"
        sql += ",tb1.J204203 as tb1_J204203"
        sql += ",tb1.J204204 as tb1_J204204"
        sql += ",tb1.J204205 as tb1_J204205"
        sql += ",tb1.J204206 as tb1_J204206"
        sql += ",tb1.J204207 as tb1_J204207"
        sql += ",tb1.J204208 as tb1_J204208"
        sql += ",tb1.J204209 as tb1_J204209"
        sql += ",tb1.J204210 as tb1_J204210"
        sql += ",tb1.J204211 as tb1_J204211"
        sql += ",tb1.J204212 as tb1_J204212"
        sql += ",tb1.J204213 as tb1_J204213"
        sql += ",tb1.J204214 as tb1_J204214"
        sql += ",tb1.J204215 as tb1_J204215"
        sql += ",tb1.J204701 as tb1_J204701"
        sql += ",tb1.J204702 as tb1_J204702"
        sql += ",tb1.J204703 as tb1_J204703"
        sql += ",tb1.J204704 as tb1_J204704"
        sql += ",tb1.J204705 as tb1_J204705"
        sql += ",tb1.J204706 as tb1_J204706"
        sql += ",tb1.J204707 as tb1_J204707"
        sql += ",tb1.J204708 as tb1_J204708"
        sql += ",tb1.J204709 as tb1_J204709"
        sql += ",tb1.J204710 as tb1_J204710"
        sql += ",tb1.J204711 as tb1_J204711"
        sql += ",tb1.J204712 as tb1_J204712"
        sql += ",tb1.J204713 as tb1_J204713"
        sql += ",tb1.J204714 as tb1_J204714"
        sql += ",tb1.J204715 as tb1_J204715"
        sql += ",tb1.J204801 as tb1_J204801"
        sql += ",tb1.J204802 as tb1_J204802"
        sql += ",tb1.J204803 as tb1_J204803"
        sql += ",tb1.J204804 as tb1_J204804"
        sql += ",tb1.J204805 as tb1_J204805"
        sql += ",tb1.J204806 as tb1_J204806"
        sql += ",tb1.J204807 as tb1_J204807"
        sql += ",tb1.J204808 as tb1_J204808"
        sql += ",tb1.J204809 as tb1_J204809"
        sql += ",tb1.J204810 as tb1_J204810"
        sql += ",tb1.J204811 as tb1_J204811"
        sql += ",tb1.J204812 as tb1_J204812"
        sql += ",tb1.J204813 as tb1_J204813"
        sql += ",tb1.J204814 as tb1_J204814"
        sql += ",tb1.J204815 as tb1_J204815"
        sql += ",tb1.J204401 as tb1_J204401"
        sql += ",tb1.J204402 as tb1_J204402"
        sql += ",tb1.J204403 as tb1_J204403"
        sql += ",tb1.J204404 as tb1_J204404"
        sql += ",tb1.J204405 as tb1_J204405"
        sql += ",tb1.J204406 as tb1_J204406"
        sql += ",tb1.J204407 as tb1_J204407"
        sql += ",tb1.J204408 as tb1_J204408"
        sql += ",tb1.J204409 as tb1_J204409"
        sql += ",tb1.J204410 as tb1_J204410"
        sql += ",tb1.J204411 as tb1_J204411"
        sql += ",tb1.J204412 as tb1_J204412"
        sql += ",tb1.J204413 as tb1_J204413"
        sql += ",tb1.J204414 as tb1_J204414"
        sql += ",tb1.J204415 as tb1_J204415"
        sql += ",tb1.J204501 as tb1_J204501"
        sql += ",tb1.J204502 as tb1_J204502"
        sql += ",tb1.J204503 as tb1_J204503"
        sql += ",tb1.J204504 as tb1_J204504"
        sql += ",tb1.J204505 as tb1_J204505"
        sql += ",tb1.J204506 as tb1_J204506"
        sql += ",tb1.J204507 as tb1_J204507"
        sql += ",tb1.J204508 as tb1_J204508"
        sql += ",tb1.J204509 as tb1_J204509"
        sql += ",tb1.J204510 as tb1_J204510"
        sql += ",tb1.J204511 as tb1_J204511"
        sql += ",tb1.J204512 as tb1_J204512"
        sql += ",tb1.J204513 as tb1_J204513"
        sql += ",tb1.J204514 as tb1_J204514"
        sql += ",tb1.J204515 as tb1_J204515"
        ' The select and every UPDATE both target JISY07001, so each PKSEQ read here identifies a
        ' row in the same table that gets updated.
        sql += " from JISY07001 as tb1"
        ' NENDO is compared as a quoted string literal, and any single quote in gﾈﾝﾄﾞ is doubled
        ' so it stays inside the literal. For example, a value of 20'1 becomes '20''1'.
        sql += "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' "
        ' TCD is inserted unquoted through ToString, so the column is compared as a number. The
        ' same TCD also links the 保険者マスタ subquery through tb1.TCD.
        sql += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' This branch matches only when gikbn1 is 0. The literal comparison becomes "0 = 0", which
        ' is always true, and limits the result to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        sql += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sql += "  and   " & gikbn1.ToString & " = 0)"
        ' This correlated subquery looks up SEL in 保険者マスタ for the row's own TCD and HCD. If no
        ' master row exists, the subquery yields NULL, the "= 1" test is not true, and that
        ' JISY07001 row is left out.
        sql += " or ( (select SEL from 保険者マスタ where "
        sql += " TCD = tb1.TCD "
        sql += " and  HCD = tb1.HCD)  = 1 "
        ' With gikbn1 = 1 this becomes "1= 1", which turns on the SEL-based branch. With gikbn1 =
        ' 0 it becomes "0= 1", which is false, so only the first branch can match.
        sql += " and   " & gikbn1.ToString & "= 1))"
        ' These are numeric literals, so 001 is compared as 1. The range therefore keeps HCD
        ' values 1 through 299, including both ends, whatever HCD the OR branches picked.
        sql += "  and  tb1.HCD between 001 and 299"
        ' DIV is compared with the numeric literal 00, which means 0. Only DIV-zero rows are
        ' cleared.
        sql += "  and  tb1.DIV = 00 "
        ' The select and all the per-row updates share one Try block. A failure in the middle of
        ' the loop leaves the earlier rows already updated, and the exception then reaches the
        ' Catch below.
        Try
            ' The reader returned here stays open for the whole loop. Each UPDATE is issued while
            ' it is still being read, and it is closed only in Finally.
            dr = db.ExecuteSql2(sql)
            ' When no row matches, the loop is skipped and the method still reaches blnReturn =
            ' True. An empty selection is therefore treated as success.
            If dr.HasRows = True Then
                While dr.Read = True
                    ' The UPDATE text is rebuilt from scratch for each row read. Only the trailing
                    ' PKSEQ condition differs between iterations.
                    Dim sqlUpdate As String
                    sqlUpdate = "UPDATE JISY07001 SET "
                    ' Text-style columns are set to the empty string literal ''. This covers the
                    ' J1001xx to J1004xx groups and the J1040xx group.
                    sqlUpdate += " J100101 = ''"
                    sqlUpdate += ",J100102 = ''"
                    sqlUpdate += ",J100103 = ''"
                    sqlUpdate += ",J100104 = ''"
                    sqlUpdate += ",J100105 = ''"
                    sqlUpdate += ",J100106 = ''"
                    sqlUpdate += ",J100107 = ''"
                    sqlUpdate += ",J100108 = ''"
                    sqlUpdate += ",J100109 = ''"
                    sqlUpdate += ",J100110 = ''"
                    sqlUpdate += ",J100111 = ''"
                    sqlUpdate += ",J100112 = ''"
                    sqlUpdate += ",J100113 = ''"
                    sqlUpdate += ",J100114 = ''"
                    sqlUpdate += ",J100115 = ''"
                    sqlUpdate += ",J100201 = ''"
                    sqlUpdate += ",J100202 = ''"
                    sqlUpdate += ",J100203 = ''"
                    sqlUpdate += ",J100204 = ''"
                    sqlUpdate += ",J100205 = ''"
                    sqlUpdate += ",J100206 = ''"
                    sqlUpdate += ",J100207 = ''"
                    sqlUpdate += ",J100208 = ''"
                    sqlUpdate += ",J100209 = ''"
                    sqlUpdate += ",J100210 = ''"
                    sqlUpdate += ",J100211 = ''"
                    sqlUpdate += ",J100212 = ''"
                    sqlUpdate += ",J100213 = ''"
                    sqlUpdate += ",J100214 = ''"
                    sqlUpdate += ",J100215 = ''"
                    sqlUpdate += ",J100301 = ''"
                    sqlUpdate += ",J100302 = ''"
                    sqlUpdate += ",J100303 = ''"
                    sqlUpdate += ",J100304 = ''"
                    sqlUpdate += ",J100305 = ''"
                    sqlUpdate += ",J100306 = ''"
                    sqlUpdate += ",J100307 = ''"
                    sqlUpdate += ",J100308 = ''"
                    sqlUpdate += ",J100309 = ''"
                    sqlUpdate += ",J100310 = ''"
                    sqlUpdate += ",J100311 = ''"
                    sqlUpdate += ",J100312 = ''"
                    sqlUpdate += ",J100313 = ''"
                    sqlUpdate += ",J100314 = ''"
                    sqlUpdate += ",J100315 = ''"
                    sqlUpdate += ",J100401 = ''"
                    sqlUpdate += ",J100402 = ''"
                    sqlUpdate += ",J100403 = ''"
                    sqlUpdate += ",J100404 = ''"
                    sqlUpdate += ",J100405 = ''"
                    sqlUpdate += ",J100406 = ''"
                    sqlUpdate += ",J100407 = ''"
                    sqlUpdate += ",J100408 = ''"
                    sqlUpdate += ",J100409 = ''"
                    sqlUpdate += ",J100410 = ''"
                    sqlUpdate += ",J100411 = ''"
                    sqlUpdate += ",J100412 = ''"
                    sqlUpdate += ",J100413 = ''"
                    sqlUpdate += ",J100414 = ''"
                    sqlUpdate += ",J100415 = ''"
                    ' J1040xx is cleared with '' like the J1001xx to J1004xx groups, while the
                    ' J1041xx, J1044xx and J1045xx groups below are set to 0.
                    sqlUpdate += ",J104001 = ''"
                    sqlUpdate += ",J104002 = ''"
                    sqlUpdate += ",J104003 = ''"
                    sqlUpdate += ",J104004 = ''"
                    sqlUpdate += ",J104005 = ''"
                    sqlUpdate += ",J104006 = ''"
                    sqlUpdate += ",J104007 = ''"
                    sqlUpdate += ",J104008 = ''"
                    sqlUpdate += ",J104009 = ''"
                    sqlUpdate += ",J104010 = ''"
                    sqlUpdate += ",J104011 = ''"
                    sqlUpdate += ",J104012 = ''"
                    sqlUpdate += ",J104013 = ''"
                    sqlUpdate += ",J104014 = ''"
                    sqlUpdate += ",J104015 = ''"
                    ' Concatenating the Integer 0 produces the text "J104101 =  0". These columns
                    ' therefore get a numeric zero, not an empty string. The selected groups
                    ' J1042xx, J1047xx and J1048xx are not in this SET list and keep their values.
                    sqlUpdate += ",J104101 =  " & 0
                    sqlUpdate += ",J104102 =  " & 0
                    sqlUpdate += ",J104103 =  " & 0
                    sqlUpdate += ",J104104 =  " & 0
                    sqlUpdate += ",J104105 =  " & 0
                    sqlUpdate += ",J104106 =  " & 0
                    sqlUpdate += ",J104107 =  " & 0
                    sqlUpdate += ",J104108 =  " & 0
                    sqlUpdate += ",J104109 =  " & 0
                    sqlUpdate += ",J104110 =  " & 0
                    sqlUpdate += ",J104111 =  " & 0
                    sqlUpdate += ",J104112 =  " & 0
                    sqlUpdate += ",J104113 =  " & 0
                    sqlUpdate += ",J104114 =  " & 0
                    sqlUpdate += ",J104115 =  " & 0
                    ' J1044xx follows J1041xx directly in the SET list. Both are zeroed the same
                    ' way, and their order inside SET does not affect the result.
                    sqlUpdate += ",J104401 =  " & 0
                    sqlUpdate += ",J104402 =  " & 0
                    sqlUpdate += ",J104403 =  " & 0
                    sqlUpdate += ",J104404 =  " & 0
                    sqlUpdate += ",J104405 =  " & 0
                    sqlUpdate += ",J104406 =  " & 0
                    sqlUpdate += ",J104407 =  " & 0
                    sqlUpdate += ",J104408 =  " & 0
                    sqlUpdate += ",J104409 =  " & 0
                    sqlUpdate += ",J104410 =  " & 0
                    sqlUpdate += ",J104411 =  " & 0
                    sqlUpdate += ",J104412 =  " & 0
                    sqlUpdate += ",J104413 =  " & 0
                    sqlUpdate += ",J104414 =  " & 0
                    sqlUpdate += ",J104415 =  " & 0
                    sqlUpdate += ",J104501 =  " & 0
                    sqlUpdate += ",J104502 =  " & 0
                    sqlUpdate += ",J104503 =  " & 0
                    sqlUpdate += ",J104504 =  " & 0
                    sqlUpdate += ",J104505 =  " & 0
                    sqlUpdate += ",J104506 =  " & 0
                    sqlUpdate += ",J104507 =  " & 0
                    sqlUpdate += ",J104508 =  " & 0
                    sqlUpdate += ",J104509 =  " & 0
                    sqlUpdate += ",J104510 =  " & 0
                    sqlUpdate += ",J104511 =  " & 0
                    sqlUpdate += ",J104512 =  " & 0
                    sqlUpdate += ",J104513 =  " & 0
                    sqlUpdate += ",J104514 =  " & 0
                    sqlUpdate += ",J104515 =  " & 0


                    ' The J2 side is cleared in the same pattern as J1. J2001xx to J2004xx and
                    ' J2040xx get '', while J2041xx, J2044xx and J2045xx get 0.
                    sqlUpdate += ",J200101 = ''"
                    sqlUpdate += ",J200102 = ''"
                    sqlUpdate += ",J200103 = ''"
                    sqlUpdate += ",J200104 = ''"
                    sqlUpdate += ",J200105 = ''"
                    sqlUpdate += ",J200106 = ''"
                    sqlUpdate += ",J200107 = ''"
                    sqlUpdate += ",J200108 = ''"
                    sqlUpdate += ",J200109 = ''"
                    sqlUpdate += ",J200110 = ''"
                    sqlUpdate += ",J200111 = ''"
                    sqlUpdate += ",J200112 = ''"
                    sqlUpdate += ",J200113 = ''"
                    sqlUpdate += ",J200114 = ''"
                    sqlUpdate += ",J200115 = ''"
                    sqlUpdate += ",J200201 = ''"
                    sqlUpdate += ",J200202 = ''"
                    sqlUpdate += ",J200203 = ''"
                    sqlUpdate += ",J200204 = ''"
                    sqlUpdate += ",J200205 = ''"
                    sqlUpdate += ",J200206 = ''"
                    sqlUpdate += ",J200207 = ''"
                    sqlUpdate += ",J200208 = ''"
                    sqlUpdate += ",J200209 = ''"
                    sqlUpdate += ",J200210 = ''"
                    sqlUpdate += ",J200211 = ''"
                    sqlUpdate += ",J200212 = ''"
                    sqlUpdate += ",J200213 = ''"
                    sqlUpdate += ",J200214 = ''"
                    sqlUpdate += ",J200215 = ''"
                    sqlUpdate += ",J200301 = ''"
                    sqlUpdate += ",J200302 = ''"
                    sqlUpdate += ",J200303 = ''"
                    sqlUpdate += ",J200304 = ''"
                    sqlUpdate += ",J200305 = ''"
                    sqlUpdate += ",J200306 = ''"
                    sqlUpdate += ",J200307 = ''"
                    sqlUpdate += ",J200308 = ''"
                    sqlUpdate += ",J200309 = ''"
                    sqlUpdate += ",J200310 = ''"
                    sqlUpdate += ",J200311 = ''"
                    sqlUpdate += ",J200312 = ''"
                    sqlUpdate += ",J200313 = ''"
                    sqlUpdate += ",J200314 = ''"
                    sqlUpdate += ",J200315 = ''"
                    sqlUpdate += ",J200401 = ''"
                    sqlUpdate += ",J200402 = ''"
                    sqlUpdate += ",J200403 = ''"
                    sqlUpdate += ",J200404 = ''"
                    sqlUpdate += ",J200405 = ''"
                    sqlUpdate += ",J200406 = ''"
                    sqlUpdate += ",J200407 = ''"
                    sqlUpdate += ",J200408 = ''"
                    sqlUpdate += ",J200409 = ''"
                    sqlUpdate += ",J200410 = ''"
                    sqlUpdate += ",J200411 = ''"
                    sqlUpdate += ",J200412 = ''"
                    sqlUpdate += ",J200413 = ''"
                    sqlUpdate += ",J200414 = ''"
                    sqlUpdate += ",J200415 = ''"
                    ' J2040xx is cleared with '' like J1040xx, and it is the last string group
                    ' before the numeric J2 groups.
                    sqlUpdate += ",J204001 = ''"
                    sqlUpdate += ",J204002 = ''"
                    sqlUpdate += ",J204003 = ''"
                    sqlUpdate += ",J204004 = ''"
                    sqlUpdate += ",J204005 = ''"
                    sqlUpdate += ",J204006 = ''"
                    sqlUpdate += ",J204007 = ''"
                    sqlUpdate += ",J204008 = ''"
                    sqlUpdate += ",J204009 = ''"
                    sqlUpdate += ",J204010 = ''"
                    sqlUpdate += ",J204011 = ''"
                    sqlUpdate += ",J204012 = ''"
                    sqlUpdate += ",J204013 = ''"
                    sqlUpdate += ",J204014 = ''"
                    sqlUpdate += ",J204015 = ''"
                    ' The J2 numeric groups are zeroed with the same & 0 concatenation. J2042xx,
                    ' J2047xx and J2048xx are left out, just as on the J1 side.
                    sqlUpdate += ",J204101 =  " & 0
                    sqlUpdate += ",J204102 =  " & 0
                    sqlUpdate += ",J204103 =  " & 0
                    sqlUpdate += ",J204104 =  " & 0
                    sqlUpdate += ",J204105 =  " & 0
                    sqlUpdate += ",J204106 =  " & 0
                    sqlUpdate += ",J204107 =  " & 0
                    sqlUpdate += ",J204108 =  " & 0
                    sqlUpdate += ",J204109 =  " & 0
                    sqlUpdate += ",J204110 =  " & 0
                    sqlUpdate += ",J204111 =  " & 0
                    sqlUpdate += ",J204112 =  " & 0
                    sqlUpdate += ",J204113 =  " & 0
                    sqlUpdate += ",J204114 =  " & 0
                    sqlUpdate += ",J204115 =  " & 0
                    sqlUpdate += ",J204401 =  " & 0
                    sqlUpdate += ",J204402 =  " & 0
                    sqlUpdate += ",J204403 =  " & 0
                    sqlUpdate += ",J204404 =  " & 0
                    sqlUpdate += ",J204405 =  " & 0
                    sqlUpdate += ",J204406 =  " & 0
                    sqlUpdate += ",J204407 =  " & 0
                    sqlUpdate += ",J204408 =  " & 0
                    sqlUpdate += ",J204409 =  " & 0
                    sqlUpdate += ",J204410 =  " & 0
                    sqlUpdate += ",J204411 =  " & 0
                    sqlUpdate += ",J204412 =  " & 0
                    sqlUpdate += ",J204413 =  " & 0
                    sqlUpdate += ",J204414 =  " & 0
                    sqlUpdate += ",J204415 =  " & 0
                    sqlUpdate += ",J204501 =  " & 0
                    sqlUpdate += ",J204502 =  " & 0
                    sqlUpdate += ",J204503 =  " & 0
                    sqlUpdate += ",J204504 =  " & 0
                    sqlUpdate += ",J204505 =  " & 0
                    sqlUpdate += ",J204506 =  " & 0
                    sqlUpdate += ",J204507 =  " & 0
                    sqlUpdate += ",J204508 =  " & 0
                    sqlUpdate += ",J204509 =  " & 0
                    sqlUpdate += ",J204510 =  " & 0
                    sqlUpdate += ",J204511 =  " & 0
                    sqlUpdate += ",J204512 =  " & 0
                    sqlUpdate += ",J204513 =  " & 0
                    sqlUpdate += ",J204514 =  " & 0
                    sqlUpdate += ",J204515 =  " & 0

                    ' PKSEQ is inserted unquoted, so it is compared as a number. The value is read
                    ' as an Object from the reader and joined with &, which Option Strict Off
                    ' allows. Each UPDATE therefore touches at most the rows carrying that PKSEQ
                    ' value.
                    sqlUpdate += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' One statement is sent per selected row, so the number of updates equals the
                    ' number of rows the select returned. For example, three matching HCD rows
                    ' lead to three calls.
                    db.ExecuteSql(sqlUpdate)
                End While

            End If
            ' Reached only when the select and every per-row UPDATE completed, including the case
            ' with no rows.
            blnReturn = True
        Catch ex As Exception
            ' The new exception keeps the original as its inner exception and puts the method name
            ' in front of the message. For example, a driver error "X" surfaces as "J06001更CL1 X".
            ' Because of this, the method never returns False.
            Throw New Exception("J06001更CL1 " & ex.Message, ex)
        Finally
            ' This runs on success and on failure. It stays Nothing-safe because ExecuteSql2 may
            ' throw before dr is assigned.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        ' Callers receive True here. The False initial value is never returned, because every
        ' failure path throws instead.
        Return blnReturn
    End Function
#End Region

End Class
