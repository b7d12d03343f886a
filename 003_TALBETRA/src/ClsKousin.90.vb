' Recomputes stored totals on JISY07001 rows whose DIV is 04 and copies J0012 and J0019 onto them
' from the DIV 00 row with the same NENDO, TCD and HCD. J06001Z更51 runs one self-joined select,
' filtered by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and either gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or the SEL flag in 保険者マスタ. It then
' streams the rows and sends one UPDATE per row, keyed by PKSEQ, through the same db object. The
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ come from outside the method and must be set
' before the call. Option Strict Off lets the loop assign reader.Item values straight to Date,
' String and Decimal locals.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every matching DIV 04 row has been rewritten. Any failure surfaces as an
    ''' exception rather than False, because the Catch always rethrows. gikbn1 picks the HCD scope.
    ''' A value of 0 limits the query to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every HCD whose
    ''' 保険者マスタ row has SEL = 1. Any other value, for example 2, makes both OR branches false, so no
    ''' rows come back and the method returns True having changed nothing.
    ''' </summary>
    Public Function J06001Z更51(ByVal gikbn1 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever handed back a
        ' reader that needs disposing.
        Dim reader As OdbcDataReader = Nothing
        Dim rtn As Boolean = False

        Dim SQL As String = ""

        ' The loop reads every value by its alias, never by ordinal position. Columns in this list
        ' can therefore be reordered or inserted without touching the reads, as long as each alias
        ' the loop asks for is still selected.
        SQL = "select "
        ' Each column gets a tb1_ or tb2_ alias because both sides of the self-join have identical
        ' column names. Renaming an alias here means changing the matching reader.Item key in the
        ' loop, or the read throws at run time.
        SQL += " tb1.PKSEQ as tb1_PKSEQ"
        SQL += ",tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TUKI as tb1_TUKI"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.DIV as tb1_DIV"
        SQL += ",tb1.CHKKEY as tb1_CHKKEY"
        SQL += ",tb1.J0012 as tb1_J0012"
        SQL += ",tb1.J0019 as tb1_J0019"
        ' The J100 columns are selected as they stand. The J1001 set is later assigned to String
        ' locals, so a NULL in any of those fifteen columns makes that assignment fail and ends
        ' the run.
        SQL += ",tb1.J100101 as tb1_J100101"
        SQL += ",tb1.J100102 as tb1_J100102"
        SQL += ",tb1.J100103 as tb1_J100103"
        SQL += ",tb1.J100104 as tb1_J100104"
        SQL += ",tb1.J100105 as tb1_J100105"
        SQL += ",tb1.J100106 as tb1_J100106"
        SQL += ",tb1.J100107 as tb1_J100107"
        SQL += ",tb1.J100108 as tb1_J100108"
        SQL += ",tb1.J100109 as tb1_J100109"
        SQL += ",tb1.J100110 as tb1_J100110"
        SQL += ",tb1.J100111 as tb1_J100111"
        SQL += ",tb1.J100112 as tb1_J100112"
        SQL += ",tb1.J100113 as tb1_J100113"
        SQL += ",tb1.J100114 as tb1_J100114"
        SQL += ",tb1.J100115 as tb1_J100115"
        SQL += ",tb1.J100201 as tb1_J100201"
        SQL += ",tb1.J100202 as tb1_J100202"
        SQL += ",tb1.J100203 as tb1_J100203"
        SQL += ",tb1.J100204 as tb1_J100204"
        SQL += ",tb1.J100205 as tb1_J100205"
        SQL += ",tb1.J100206 as tb1_J100206"
        SQL += ",tb1.J100207 as tb1_J100207"
        SQL += ",tb1.J100208 as tb1_J100208"
        SQL += ",tb1.J100209 as tb1_J100209"
        SQL += ",tb1.J100210 as tb1_J100210"
        SQL += ",tb1.J100211 as tb1_J100211"
        SQL += ",tb1.J100212 as tb1_J100212"
        SQL += ",tb1.J100213 as tb1_J100213"
        SQL += ",tb1.J100214 as tb1_J100214"
        SQL += ",tb1.J100215 as tb1_J100215"
        SQL += ",tb1.J100301 as tb1_J100301"
        SQL += ",tb1.J100302 as tb1_J100302"
        SQL += ",tb1.J100303 as tb1_J100303"
        SQL += ",tb1.J100304 as tb1_J100304"
        SQL += ",tb1.J100305 as tb1_J100305"
        SQL += ",tb1.J100306 as tb1_J100306"
        SQL += ",tb1.J100307 as tb1_J100307"
        SQL += ",tb1.J100308 as tb1_J100308"
        SQL += ",tb1.J100309 as tb1_J100309"
        SQL += ",tb1.J100310 as tb1_J100310"
        SQL += ",tb1.J100311 as tb1_J100311"
        SQL += ",tb1.J100312 as tb1_J100312"
        SQL += ",tb1.J100313 as tb1_J100313"
        SQL += ",tb1.J100314 as tb1_J100314"
        SQL += ",tb1.J100315 as tb1_J100315"
        SQL += ",tb1.J100401 as tb1_J100401"
        SQL += ",tb1.J100402 as tb1_J100402"
        SQL += ",tb1.J100403 as tb1_J100403"
        SQL += ",tb1.J100404 as tb1_J100404"
        SQL += ",tb1.J100405 as tb1_J100405"
        SQL += ",tb1.J100406 as tb1_J100406"
        SQL += ",tb1.J100407 as tb1_J100407"
        SQL += ",tb1.J100408 as tb1_J100408"
        SQL += ",tb1.J100409 as tb1_J100409"
        SQL += ",tb1.J100410 as tb1_J100410"
        SQL += ",tb1.J100411 as tb1_J100411"
        SQL += ",tb1.J100412 as tb1_J100412"
        SQL += ",tb1.J100413 as tb1_J100413"
        SQL += ",tb1.J100414 as tb1_J100414"
        SQL += ",tb1.J100415 as tb1_J100415"
        ' From here the columns follow a pattern of a group code followed by a two-digit suffix
        ' from 01 to 15, giving fifteen values per group. Each total in the UPDATE adds all
        ' fifteen members of one group, so every member must stay selected.
        SQL += ",tb1.J104001 as tb1_J104001"
        SQL += ",tb1.J104002 as tb1_J104002"
        SQL += ",tb1.J104003 as tb1_J104003"
        SQL += ",tb1.J104004 as tb1_J104004"
        SQL += ",tb1.J104005 as tb1_J104005"
        SQL += ",tb1.J104006 as tb1_J104006"
        SQL += ",tb1.J104007 as tb1_J104007"
        SQL += ",tb1.J104008 as tb1_J104008"
        SQL += ",tb1.J104009 as tb1_J104009"
        SQL += ",tb1.J104010 as tb1_J104010"
        SQL += ",tb1.J104011 as tb1_J104011"
        SQL += ",tb1.J104012 as tb1_J104012"
        SQL += ",tb1.J104013 as tb1_J104013"
        SQL += ",tb1.J104014 as tb1_J104014"
        SQL += ",tb1.J104015 as tb1_J104015"
        ' J1041xx is the source for J1201, J1042xx for J1202, J1047xx for J1207, J1048xx for J1208
        ' and J1045xx for J1205.
        SQL += ",tb1.J104101 as tb1_J104101"
        SQL += ",tb1.J104102 as tb1_J104102"
        SQL += ",tb1.J104103 as tb1_J104103"
        SQL += ",tb1.J104104 as tb1_J104104"
        SQL += ",tb1.J104105 as tb1_J104105"
        SQL += ",tb1.J104106 as tb1_J104106"
        SQL += ",tb1.J104107 as tb1_J104107"
        SQL += ",tb1.J104108 as tb1_J104108"
        SQL += ",tb1.J104109 as tb1_J104109"
        SQL += ",tb1.J104110 as tb1_J104110"
        SQL += ",tb1.J104111 as tb1_J104111"
        SQL += ",tb1.J104112 as tb1_J104112"
        SQL += ",tb1.J104113 as tb1_J104113"
        SQL += ",tb1.J104114 as tb1_J104114"
        SQL += ",tb1.J104115 as tb1_J104115"
        SQL += ",tb1.J104201 as tb1_J104201"
        SQL += ",tb1.J104202 as tb1_J104202"
        SQL += ",tb1.J104203 as tb1_J104203"
        SQL += ",tb1.J104204 as tb1_J104204"
        SQL += ",tb1.J104205 as tb1_J104205"
        SQL += ",tb1.J104206 as tb1_J104206"
        SQL += ",tb1.J104207 as tb1_J104207"
        SQL += ",tb1.J104208 as tb1_J104208"
        SQL += ",tb1.J104209 as tb1_J104209"
        SQL += ",tb1.J104210 as tb1_J104210"
        SQL += ",tb1.J104211 as tb1_J104211"
        SQL += ",tb1.J104212 as tb1_J104212"
        SQL += ",tb1.J104213 as tb1_J104213"
        SQL += ",tb1.J104214 as tb1_J104214"
        SQL += ",tb1.J104215 as tb1_J104215"
        SQL += ",tb1.J104701 as tb1_J104701"
        SQL += ",tb1.J104702 as tb1_J104702"
        SQL += ",tb1.J104703 as tb1_J104703"
        SQL += ",tb1.J104704 as tb1_J104704"
        SQL += ",tb1.J104705 as tb1_J104705"
        SQL += ",tb1.J104706 as tb1_J104706"
        SQL += ",tb1.J104707 as tb1_J104707"
        SQL += ",tb1.J104708 as tb1_J104708"
        SQL += ",tb1.J104709 as tb1_J104709"
        SQL += ",tb1.J104710 as tb1_J104710"
        SQL += ",tb1.J104711 as tb1_J104711"
        SQL += ",tb1.J104712 as tb1_J104712"
        SQL += ",tb1.J104713 as tb1_J104713"
        SQL += ",tb1.J104714 as tb1_J104714"
        SQL += ",tb1.J104715 as tb1_J104715"
        SQL += ",tb1.J104801 as tb1_J104801"
        SQL += ",tb1.J104802 as tb1_J104802"
        SQL += ",tb1.J104803 as tb1_J104803"
        SQL += ",tb1.J104804 as tb1_J104804"
        SQL += ",tb1.J104805 as tb1_J104805"
        SQL += ",tb1.J104806 as tb1_J104806"
        SQL += ",tb1.J104807 as tb1_J104807"
        SQL += ",tb1.J104808 as tb1_J104808"
        SQL += ",tb1.J104809 as tb1_J104809"
        SQL += ",tb1.J104810 as tb1_J104810"
        SQL += ",tb1.J104811 as tb1_J104811"
        SQL += ",tb1.J104812 as tb1_J104812"
        SQL += ",tb1.J104813 as tb1_J104813"
        SQL += ",tb1.J104814 as tb1_J104814"
        SQL += ",tb1.J104815 as tb1_J104815"
        SQL += ",tb1.J104401 as tb1_J104401"
        SQL += ",tb1.J104402 as tb1_J104402"
        SQL += ",tb1.J104403 as tb1_J104403"
        SQL += ",tb1.J104404 as tb1_J104404"
        SQL += ",tb1.J104405 as tb1_J104405"
        SQL += ",tb1.J104406 as tb1_J104406"
        SQL += ",tb1.J104407 as tb1_J104407"
        SQL += ",tb1.J104408 as tb1_J104408"
        SQL += ",tb1.J104409 as tb1_J104409"
        SQL += ",tb1.J104410 as tb1_J104410"
        SQL += ",tb1.J104411 as tb1_J104411"
        SQL += ",tb1.J104412 as tb1_J104412"
        SQL += ",tb1.J104413 as tb1_J104413"
        SQL += ",tb1.J104414 as tb1_J104414"
        SQL += ",tb1.J104415 as tb1_J104415"
        SQL += ",tb1.J104501 as tb1_J104501"
        SQL += ",tb1.J104502 as tb1_J104502"
        SQL += ",tb1.J104503 as tb1_J104503"
        SQL += ",tb1.J104504 as tb1_J104504"
        SQL += ",tb1.J104505 as tb1_J104505"
        SQL += ",tb1.J104506 as tb1_J104506"
        SQL += ",tb1.J104507 as tb1_J104507"
        SQL += ",tb1.J104508 as tb1_J104508"
        SQL += ",tb1.J104509 as tb1_J104509"
        SQL += ",tb1.J104510 as tb1_J104510"
        SQL += ",tb1.J104511 as tb1_J104511"
        SQL += ",tb1.J104512 as tb1_J104512"
        SQL += ",tb1.J104513 as tb1_J104513"
        SQL += ",tb1.J104514 as tb1_J104514"
        SQL += ",tb1.J104515 as tb1_J104515"
        ' These are the totals that the UPDATE rewrites. They are computed from scratch rather
        ' than added to their stored values, so repeating the method on unchanged detail columns
        ' leaves them the same.
        SQL += ",tb1.J1201 as tb1_J1201"
        SQL += ",tb1.J1202 as tb1_J1202"
        SQL += ",tb1.J1207 as tb1_J1207"
        SQL += ",tb1.J1208 as tb1_J1208"
        SQL += ",tb1.J1205 as tb1_J1205"
        ' The J2 columns mirror the J1 layout group for group. J2041xx through J2045xx feed J2201
        ' through J2205 with the same pairing as on the J1 side.
        SQL += ",tb1.J200101 as tb1_J200101"
        SQL += ",tb1.J200102 as tb1_J200102"
        SQL += ",tb1.J200103 as tb1_J200103"
        SQL += ",tb1.J200104 as tb1_J200104"
        SQL += ",tb1.J200105 as tb1_J200105"
        SQL += ",tb1.J200106 as tb1_J200106"
        SQL += ",tb1.J200107 as tb1_J200107"
        SQL += ",tb1.J200108 as tb1_J200108"
        SQL += ",tb1.J200109 as tb1_J200109"
        SQL += ",tb1.J200110 as tb1_J200110"
        SQL += ",tb1.J200111 as tb1_J200111"
        SQL += ",tb1.J200112 as tb1_J200112"
        SQL += ",tb1.J200113 as tb1_J200113"
        SQL += ",tb1.J200114 as tb1_J200114"
        SQL += ",tb1.J200115 as tb1_J200115"
        SQL += ",tb1.J200201 as tb1_J200201"
        SQL += ",tb1.J200202 as tb1_J200202"
        SQL += ",tb1.J200203 as tb1_J200203"
        SQL += ",tb1.J200204 as tb1_J200204"
        SQL += ",tb1.J200205 as tb1_J200205"
        SQL += ",tb1.J200206 as tb1_J200206"
        SQL += ",tb1.J200207 as tb1_J200207"
        SQL += ",tb1.J200208 as tb1_J200208"
        SQL += ",tb1.J200209 as tb1_J200209"
        SQL += ",tb1.J200210 as tb1_J200210"
        SQL += ",tb1.J200211 as tb1_J200211"
        SQL += ",tb1.J200212 as tb1_J200212"
        SQL += ",tb1.J200213 as tb1_J200213"
        SQL += ",tb1.J200214 as tb1_J200214"
        SQL += ",tb1.J200215 as tb1_J200215"
        SQL += ",tb1.J200301 as tb1_J200301"
        SQL += ",tb1.J200302 as tb1_J200302"
        SQL += ",tb1.J200303 as tb1_J200303"
        SQL += ",tb1.J200304 as tb1_J200304"
        SQL += ",tb1.J200305 as tb1_J200305"
        SQL += ",tb1.J200306 as tb1_J200306"
        SQL += ",tb1.J200307 as tb1_J200307"
        SQL += ",tb1.J200308 as tb1_J200308"
        SQL += ",tb1.J200309 as tb1_J200309"
        SQL += ",tb1.J200310 as tb1_J200310"
        SQL += ",tb1.J200311 as tb1_J200311"
        SQL += ",tb1.J200312 as tb1_J200312"
        SQL += ",tb1.J200313 as tb1_J200313"
        SQL += ",tb1.J200314 as tb1_J200314"
        SQL += ",tb1.J200315 as tb1_J200315"
        SQL += ",tb1.J200401 as tb1_J200401"
        SQL += ",tb1.J200402 as tb1_J200402"
        SQL += ",tb1.J200403 as tb1_J200403"
        SQL += ",tb1.J200404 as tb1_J200404"
        SQL += ",tb1.J200405 as tb1_J200405"
        SQL += ",tb1.J200406 as tb1_J200406"
        SQL += ",tb1.J200407 as tb1_J200407"
        SQL += ",tb1.J200408 as tb1_J200408"
        SQL += ",tb1.J200409 as tb1_J200409"
        SQL += ",tb1.J200410 as tb1_J200410"
        SQL += ",tb1.J200411 as tb1_J200411"
        SQL += ",tb1.J200412 as tb1_J200412"
        SQL += ",tb1.J200413 as tb1_J200413"
        SQL += ",tb1.J200414 as tb1_J200414"
        SQL += ",tb1.J200415 as tb1_J200415"
        SQL += ",tb1.J204001 as tb1_J204001"
        SQL += ",tb1.J204002 as tb1_J204002"
        SQL += ",tb1.J204003 as tb1_J204003"
        SQL += ",tb1.J204004 as tb1_J204004"
        SQL += ",tb1.J204005 as tb1_J204005"
        SQL += ",tb1.J204006 as tb1_J204006"
        SQL += ",tb1.J204007 as tb1_J204007"
        SQL += ",tb1.J204008 as tb1_J204008"
        SQL += ",tb1.J204009 as tb1_J204009"
        SQL += ",tb1.J204010 as tb1_J204010"
        SQL += ",tb1.J204011 as tb1_J204011"
        SQL += ",tb1.J204012 as tb1_J204012"
        SQL += ",tb1.J204013 as tb1_J204013"
        SQL += ",tb1.J204014 as tb1_J204014"
        SQL += ",tb1.J204015 as tb1_J204015"
        SQL += ",tb1.J204101 as tb1_J204101"
        SQL += ",tb1.J204102 as tb1_J204102"
        SQL += ",tb1.J204103 as tb1_J204103"
        SQL += ",tb1.J204104 as tb1_J204104"
        SQL += ",tb1.J204105 as tb1_J204105"
        SQL += ",tb1.J204106 as tb1_J204106"
        SQL += ",tb1.J204107 as tb1_J204107"
        SQL += ",tb1.J204108 as tb1_J204108"
        SQL += ",tb1.J204109 as tb1_J204109"
        SQL += ",tb1.J204110 as tb1_J204110"
        SQL += ",tb1.J204111 as tb1_J204111"
        SQL += ",tb1.J204112 as tb1_J204112"
        SQL += ",tb1.J204113 as tb1_J204113"
        SQL += ",tb1.J204114 as tb1_J204114"
        SQL += ",tb1.J204115 as tb1_J204115"
        SQL += ",tb1.J204201 as tb1_J204201"
        SQL += ",tb1.J204202 as tb1_J204202"
        SQL += ",tb1.J204203 as tb1_J204203"
        SQL += ",tb1.J204204 as tb1_J204204"
        SQL += ",tb1.J204205 as tb1_J204205"
        SQL += ",tb1.J204206 as tb1_J204206"
        SQL += ",tb1.J204207 as tb1_J204207"
        SQL += ",tb1.J204208 as tb1_J204208"
        SQL += ",tb1.J204209 as tb1_J204209"
        SQL += ",tb1.J204210 as tb1_J204210"
        SQL += ",tb1.J204211 as tb1_J204211"
        SQL += ",tb1.J204212 as tb1_J204212"
        SQL += ",tb1.J204213 as tb1_J204213"
        SQL += ",tb1.J204214 as tb1_J204214"
        SQL += ",tb1.J204215 as tb1_J204215"
        SQL += ",tb1.J204701 as tb1_J204701"
        SQL += ",tb1.J204702 as tb1_J204702"
        SQL += ",tb1.J204703 as tb1_J204703"
        SQL += ",tb1.J204704 as tb1_J204704"
        SQL += ",tb1.J204705 as tb1_J204705"
        SQL += ",tb1.J204706 as tb1_J204706"
        SQL += ",tb1.J204707 as tb1_J204707"
        SQL += ",tb1.J204708 as tb1_J204708"
        SQL += ",tb1.J204709 as tb1_J204709"
        SQL += ",tb1.J204710 as tb1_J204710"
        SQL += ",tb1.J204711 as tb1_J204711"
        SQL += ",tb1.J204712 as tb1_J204712"
        SQL += ",tb1.J204713 as tb1_J204713"
        SQL += ",tb1.J204714 as tb1_J204714"
        SQL += ",tb1.J204715 as tb1_J204715"
        SQL += ",tb1.J204801 as tb1_J204801"
        SQL += ",tb1.J204802 as tb1_J204802"
        SQL += ",tb1.J204803 as tb1_J204803"
        SQL += ",tb1.J204804 as tb1_J204804"
        SQL += ",tb1.J204805 as tb1_J204805"
        SQL += ",tb1.J204806 as tb1_J204806"
        SQL += ",tb1.J204807 as tb1_J204807"
        SQL += ",tb1.J204808 as tb1_J204808"
        SQL += ",tb1.J204809 as tb1_J204809"
        SQL += ",tb1.J204810 as tb1_J204810"
        SQL += ",tb1.J204811 as tb1_J204811"
        SQL += ",tb1.J204812 as tb1_J204812"
        SQL += ",tb1.J204813 as tb1_J204813"
        SQL += ",tb1.J204814 as tb1_J204814"
        SQL += ",tb1.J204815 as tb1_J204815"
        SQL += ",tb1.J204401 as tb1_J204401"
        SQL += ",tb1.J204402 as tb1_J204402"
        SQL += ",tb1.J204403 as tb1_J204403"
        SQL += ",tb1.J204404 as tb1_J204404"
        SQL += ",tb1.J204405 as tb1_J204405"
        SQL += ",tb1.J204406 as tb1_J204406"
        SQL += ",tb1.J204407 as tb1_J204407"
        SQL += ",tb1.J204408 as tb1_J204408"
        SQL += ",tb1.J204409 as tb1_J204409"
        SQL += ",tb1.J204410 as tb1_J204410"
        SQL += ",tb1.J204411 as tb1_J204411"
        SQL += ",tb1.J204412 as tb1_J204412"
        SQL += ",tb1.J204413 as tb1_J204413"
        SQL += ",tb1.J204414 as tb1_J204414"
        SQL += ",tb1.J204415 as tb1_J204415"
        SQL += ",tb1.J204501 as tb1_J204501"
        SQL += ",tb1.J204502 as tb1_J204502"
        SQL += ",tb1.J204503 as tb1_J204503"
        SQL += ",tb1.J204504 as tb1_J204504"
        SQL += ",tb1.J204505 as tb1_J204505"
        SQL += ",tb1.J204506 as tb1_J204506"
        SQL += ",tb1.J204507 as tb1_J204507"
        SQL += ",tb1.J204508 as tb1_J204508"
        SQL += ",tb1.J204509 as tb1_J204509"
        SQL += ",tb1.J204510 as tb1_J204510"
        SQL += ",tb1.J204511 as tb1_J204511"
        SQL += ",tb1.J204512 as tb1_J204512"
        SQL += ",tb1.J204513 as tb1_J204513"
        SQL += ",tb1.J204514 as tb1_J204514"
        SQL += ",tb1.J204515 as tb1_J204515"
        ' The current J2 totals are selected like the J1 ones and are overwritten, not adjusted,
        ' by the UPDATE.
        SQL += ",tb1.J2201 as tb1_J2201"
        SQL += ",tb1.J2202 as tb1_J2202"
        SQL += ",tb1.J2207 as tb1_J2207"
        SQL += ",tb1.J2208 as tb1_J2208"
        SQL += ",tb1.J2205 as tb1_J2205"
        ' Only J0012 and J0019 come from tb2, the DIV 00 row. They are the values the UPDATE
        ' copies onto the DIV 04 row.
        SQL += ",tb2.J0012 as tb2_J0012"
        SQL += ",tb2.J0019 as tb2_J0019"
        ' JISY07001 is joined to itself. tb1 is the row to be rewritten, and tb2 is a partner row
        ' sharing its NENDO, TCD and HCD.
        SQL += " from JISY07001 as tb1"
        ' The where clause also requires tb2.DIV = 00. A tb1 row with no such partner gets a NULL
        ' tb2.DIV, fails that test and is dropped, so only DIV 04 rows that have a DIV 00 partner
        ' are updated. If several DIV 00 rows share the key, the tb1 row comes back once per
        ' partner and is updated each time, and the last one read decides J0012 and J0019.
        SQL += " left join JISY07001 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gﾈﾝﾄﾞ is turned into text and quoted, with each single quote doubled so the value stays
        ' inside one literal. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ go in unquoted as numeric literals.
        ' gikbn1 is written in as a constant, so "0 = 0" or "1 = 1" switches on one branch of the
        ' OR. For branch 1, a TCD/HCD pair missing from 保険者マスタ gives a NULL SEL and is excluded.
        ' The range 001 to 299 compares as the numbers 1 to 299.
        SQL += "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  " & _
         "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or " & _
        "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " & _
        " and  tb1.HCD between 001 and 299  and  tb1.DIV = 04  and  tb2.DIV = 00"

        ' The query and every update run inside this one Try, so a failure on any row stops the
        ' loop at that row. Updates already sent for earlier rows are not undone by this method.
        Try
            ' The reader is forward-only, and each UPDATE below is sent while it is still open on
            ' the current row. When the query matches nothing, HasRows is False, the loop is
            ' skipped and the method still returns True.
            reader = db.ExecuteSql2(SQL)
            'レコードが複数ある場合 
            If reader.HasRows Then
                'Readメソッドを呼び出す度に、次のレコードを読み込む準備をする。 
                'データが無くなるとFalseを返す。 
                Do While reader.Read() = True

                    'データの取得操作など
                    Dim w_NENDO As Date = reader.Item("tb1_NENDO")
                    ' Each value is assigned through the implicit conversion that Option Strict
                    ' Off allows. A DBNull in any read column throws InvalidCastException, which
                    ' ends the whole run through the Catch instead of skipping just that row.
                    Dim w_J100101 As String = reader.Item("tb1_J100101")
                    Dim w_J100102 As String = reader.Item("tb1_J100102")
                    Dim w_J100103 As String = reader.Item("tb1_J100103")
                    Dim w_J100104 As String = reader.Item("tb1_J100104")
                    Dim w_J100105 As String = reader.Item("tb1_J100105")
                    Dim w_J100106 As String = reader.Item("tb1_J100106")
                    Dim w_J100107 As String = reader.Item("tb1_J100107")
                    Dim w_J100108 As String = reader.Item("tb1_J100108")
                    Dim w_J100109 As String = reader.Item("tb1_J100109")
                    Dim w_J100110 As String = reader.Item("tb1_J100110")
                    Dim w_J100111 As String = reader.Item("tb1_J100111")
                    Dim w_J100112 As String = reader.Item("tb1_J100112")
                    Dim w_J100113 As String = reader.Item("tb1_J100113")
                    Dim w_J100114 As String = reader.Item("tb1_J100114")
                    Dim w_J100115 As String = reader.Item("tb1_J100115")
                    ' The J1041xx values feed J1201. They are converted to Decimal as they are
                    ' read, so the + chains below add numbers rather than late-binding on Object
                    ' values. With Object operands, two strings would concatenate instead of
                    ' adding.
                    Dim w_J104101 As Decimal = reader.Item("tb1_J104101")
                    Dim w_J104102 As Decimal = reader.Item("tb1_J104102")
                    Dim w_J104103 As Decimal = reader.Item("tb1_J104103")
                    Dim w_J104104 As Decimal = reader.Item("tb1_J104104")
                    Dim w_J104105 As Decimal = reader.Item("tb1_J104105")
                    Dim w_J104106 As Decimal = reader.Item("tb1_J104106")
                    Dim w_J104107 As Decimal = reader.Item("tb1_J104107")
                    Dim w_J104108 As Decimal = reader.Item("tb1_J104108")
                    Dim w_J104109 As Decimal = reader.Item("tb1_J104109")
                    Dim w_J104110 As Decimal = reader.Item("tb1_J104110")
                    Dim w_J104111 As Decimal = reader.Item("tb1_J104111")
                    Dim w_J104112 As Decimal = reader.Item("tb1_J104112")
                    Dim w_J104113 As Decimal = reader.Item("tb1_J104113")
                    Dim w_J104114 As Decimal = reader.Item("tb1_J104114")
                    Dim w_J104115 As Decimal = reader.Item("tb1_J104115")
                    ' The J1042xx values feed J1202.
                    Dim w_J104201 As Decimal = reader.Item("tb1_J104201")
                    Dim w_J104202 As Decimal = reader.Item("tb1_J104202")
                    Dim w_J104203 As Decimal = reader.Item("tb1_J104203")
                    Dim w_J104204 As Decimal = reader.Item("tb1_J104204")
                    Dim w_J104205 As Decimal = reader.Item("tb1_J104205")
                    Dim w_J104206 As Decimal = reader.Item("tb1_J104206")
                    Dim w_J104207 As Decimal = reader.Item("tb1_J104207")
                    Dim w_J104208 As Decimal = reader.Item("tb1_J104208")
                    Dim w_J104209 As Decimal = reader.Item("tb1_J104209")
                    Dim w_J104210 As Decimal = reader.Item("tb1_J104210")
                    Dim w_J104211 As Decimal = reader.Item("tb1_J104211")
                    Dim w_J104212 As Decimal = reader.Item("tb1_J104212")
                    Dim w_J104213 As Decimal = reader.Item("tb1_J104213")
                    Dim w_J104214 As Decimal = reader.Item("tb1_J104214")
                    Dim w_J104215 As Decimal = reader.Item("tb1_J104215")
                    ' The J1047xx values feed J1207.
                    Dim w_J104701 As Decimal = reader.Item("tb1_J104701")
                    Dim w_J104702 As Decimal = reader.Item("tb1_J104702")
                    Dim w_J104703 As Decimal = reader.Item("tb1_J104703")
                    Dim w_J104704 As Decimal = reader.Item("tb1_J104704")
                    Dim w_J104705 As Decimal = reader.Item("tb1_J104705")
                    Dim w_J104706 As Decimal = reader.Item("tb1_J104706")
                    Dim w_J104707 As Decimal = reader.Item("tb1_J104707")
                    Dim w_J104708 As Decimal = reader.Item("tb1_J104708")
                    Dim w_J104709 As Decimal = reader.Item("tb1_J104709")
                    Dim w_J104710 As Decimal = reader.Item("tb1_J104710")
                    Dim w_J104711 As Decimal = reader.Item("tb1_J104711")
                    Dim w_J104712 As Decimal = reader.Item("tb1_J104712")
                    Dim w_J104713 As Decimal = reader.Item("tb1_J104713")
                    Dim w_J104714 As Decimal = reader.Item("tb1_J104714")
                    Dim w_J104715 As Decimal = reader.Item("tb1_J104715")
                    ' The J1048xx values feed J1208.
                    Dim w_J104801 As Decimal = reader.Item("tb1_J104801")
                    Dim w_J104802 As Decimal = reader.Item("tb1_J104802")
                    Dim w_J104803 As Decimal = reader.Item("tb1_J104803")
                    Dim w_J104804 As Decimal = reader.Item("tb1_J104804")
                    Dim w_J104805 As Decimal = reader.Item("tb1_J104805")
                    Dim w_J104806 As Decimal = reader.Item("tb1_J104806")
                    Dim w_J104807 As Decimal = reader.Item("tb1_J104807")
                    Dim w_J104808 As Decimal = reader.Item("tb1_J104808")
                    Dim w_J104809 As Decimal = reader.Item("tb1_J104809")
                    Dim w_J104810 As Decimal = reader.Item("tb1_J104810")
                    Dim w_J104811 As Decimal = reader.Item("tb1_J104811")
                    Dim w_J104812 As Decimal = reader.Item("tb1_J104812")
                    Dim w_J104813 As Decimal = reader.Item("tb1_J104813")
                    Dim w_J104814 As Decimal = reader.Item("tb1_J104814")
                    Dim w_J104815 As Decimal = reader.Item("tb1_J104815")
                    Dim w_J104401 As Decimal = reader.Item("tb1_J104401")
                    Dim w_J104402 As Decimal = reader.Item("tb1_J104402")
                    Dim w_J104403 As Decimal = reader.Item("tb1_J104403")
                    Dim w_J104404 As Decimal = reader.Item("tb1_J104404")
                    Dim w_J104405 As Decimal = reader.Item("tb1_J104405")
                    Dim w_J104406 As Decimal = reader.Item("tb1_J104406")
                    Dim w_J104407 As Decimal = reader.Item("tb1_J104407")
                    Dim w_J104408 As Decimal = reader.Item("tb1_J104408")
                    Dim w_J104409 As Decimal = reader.Item("tb1_J104409")
                    Dim w_J104410 As Decimal = reader.Item("tb1_J104410")
                    Dim w_J104411 As Decimal = reader.Item("tb1_J104411")
                    Dim w_J104412 As Decimal = reader.Item("tb1_J104412")
                    Dim w_J104413 As Decimal = reader.Item("tb1_J104413")
                    Dim w_J104414 As Decimal = reader.Item("tb1_J104414")
                    Dim w_J104415 As Decimal = reader.Item("tb1_J104415")
                    ' The J1045xx values feed J1205.
                    Dim w_J104501 As Decimal = reader.Item("tb1_J104501")
                    Dim w_J104502 As Decimal = reader.Item("tb1_J104502")
                    Dim w_J104503 As Decimal = reader.Item("tb1_J104503")
                    Dim w_J104504 As Decimal = reader.Item("tb1_J104504")
                    Dim w_J104505 As Decimal = reader.Item("tb1_J104505")
                    Dim w_J104506 As Decimal = reader.Item("tb1_J104506")
                    Dim w_J104507 As Decimal = reader.Item("tb1_J104507")
                    Dim w_J104508 As Decimal = reader.Item("tb1_J104508")
                    Dim w_J104509 As Decimal = reader.Item("tb1_J104509")
                    Dim w_J104510 As Decimal = reader.Item("tb1_J104510")
                    Dim w_J104511 As Decimal = reader.Item("tb1_J104511")
                    Dim w_J104512 As Decimal = reader.Item("tb1_J104512")
                    Dim w_J104513 As Decimal = reader.Item("tb1_J104513")
                    Dim w_J104514 As Decimal = reader.Item("tb1_J104514")
                    Dim w_J104515 As Decimal = reader.Item("tb1_J104515")
                    ' The J2001 set is read as String in the same way as the J1001 set above, with
                    ' the same failure on NULL.
                    Dim w_J200101 As String = reader.Item("tb1_J200101")
                    Dim w_J200102 As String = reader.Item("tb1_J200102")
                    Dim w_J200103 As String = reader.Item("tb1_J200103")
                    Dim w_J200104 As String = reader.Item("tb1_J200104")
                    Dim w_J200105 As String = reader.Item("tb1_J200105")
                    Dim w_J200106 As String = reader.Item("tb1_J200106")
                    Dim w_J200107 As String = reader.Item("tb1_J200107")
                    Dim w_J200108 As String = reader.Item("tb1_J200108")
                    Dim w_J200109 As String = reader.Item("tb1_J200109")
                    Dim w_J200110 As String = reader.Item("tb1_J200110")
                    Dim w_J200111 As String = reader.Item("tb1_J200111")
                    Dim w_J200112 As String = reader.Item("tb1_J200112")
                    Dim w_J200113 As String = reader.Item("tb1_J200113")
                    Dim w_J200114 As String = reader.Item("tb1_J200114")
                    Dim w_J200115 As String = reader.Item("tb1_J200115")
                    ' The J2041xx values feed J2201. The J2 reads repeat the J1 pattern, one
                    ' Decimal per suffix.
                    Dim w_J204101 As Decimal = reader.Item("tb1_J204101")
                    Dim w_J204102 As Decimal = reader.Item("tb1_J204102")
                    Dim w_J204103 As Decimal = reader.Item("tb1_J204103")
                    Dim w_J204104 As Decimal = reader.Item("tb1_J204104")
                    Dim w_J204105 As Decimal = reader.Item("tb1_J204105")
                    Dim w_J204106 As Decimal = reader.Item("tb1_J204106")
                    Dim w_J204107 As Decimal = reader.Item("tb1_J204107")
                    Dim w_J204108 As Decimal = reader.Item("tb1_J204108")
                    Dim w_J204109 As Decimal = reader.Item("tb1_J204109")
                    Dim w_J204110 As Decimal = reader.Item("tb1_J204110")
                    Dim w_J204111 As Decimal = reader.Item("tb1_J204111")
                    Dim w_J204112 As Decimal = reader.Item("tb1_J204112")
                    Dim w_J204113 As Decimal = reader.Item("tb1_J204113")
                    Dim w_J204114 As Decimal = reader.Item("tb1_J204114")
                    Dim w_J204115 As Decimal = reader.Item("tb1_J204115")
                    ' The J2042xx values feed J2202.
                    Dim w_J204201 As Decimal = reader.Item("tb1_J204201")
                    Dim w_J204202 As Decimal = reader.Item("tb1_J204202")
                    Dim w_J204203 As Decimal = reader.Item("tb1_J204203")
                    Dim w_J204204 As Decimal = reader.Item("tb1_J204204")
                    Dim w_J204205 As Decimal = reader.Item("tb1_J204205")
                    Dim w_J204206 As Decimal = reader.Item("tb1_J204206")
                    Dim w_J204207 As Decimal = reader.Item("tb1_J204207")
                    Dim w_J204208 As Decimal = reader.Item("tb1_J204208")
                    Dim w_J204209 As Decimal = reader.Item("tb1_J204209")
                    Dim w_J204210 As Decimal = reader.Item("tb1_J204210")
                    Dim w_J204211 As Decimal = reader.Item("tb1_J204211")
                    Dim w_J204212 As Decimal = reader.Item("tb1_J204212")
                    Dim w_J204213 As Decimal = reader.Item("tb1_J204213")
                    Dim w_J204214 As Decimal = reader.Item("tb1_J204214")
                    Dim w_J204215 As Decimal = reader.Item("tb1_J204215")
                    ' The J2047xx values feed J2207.
                    Dim w_J204701 As Decimal = reader.Item("tb1_J204701")
                    Dim w_J204702 As Decimal = reader.Item("tb1_J204702")
                    Dim w_J204703 As Decimal = reader.Item("tb1_J204703")
                    Dim w_J204704 As Decimal = reader.Item("tb1_J204704")
                    Dim w_J204705 As Decimal = reader.Item("tb1_J204705")
                    Dim w_J204706 As Decimal = reader.Item("tb1_J204706")
                    Dim w_J204707 As Decimal = reader.Item("tb1_J204707")
                    Dim w_J204708 As Decimal = reader.Item("tb1_J204708")
                    Dim w_J204709 As Decimal = reader.Item("tb1_J204709")
                    Dim w_J204710 As Decimal = reader.Item("tb1_J204710")
                    Dim w_J204711 As Decimal = reader.Item("tb1_J204711")
                    Dim w_J204712 As Decimal = reader.Item("tb1_J204712")
                    Dim w_J204713 As Decimal = reader.Item("tb1_J204713")
                    Dim w_J204714 As Decimal = reader.Item("tb1_J204714")
                    Dim w_J204715 As Decimal = reader.Item("tb1_J204715")
                    ' The J2048xx values feed J2208.
                    Dim w_J204801 As Decimal = reader.Item("tb1_J204801")
                    Dim w_J204802 As Decimal = reader.Item("tb1_J204802")
                    Dim w_J204803 As Decimal = reader.Item("tb1_J204803")
                    Dim w_J204804 As Decimal = reader.Item("tb1_J204804")
                    Dim w_J204805 As Decimal = reader.Item("tb1_J204805")
                    Dim w_J204806 As Decimal = reader.Item("tb1_J204806")
                    Dim w_J204807 As Decimal = reader.Item("tb1_J204807")
                    Dim w_J204808 As Decimal = reader.Item("tb1_J204808")
                    Dim w_J204809 As Decimal = reader.Item("tb1_J204809")
                    Dim w_J204810 As Decimal = reader.Item("tb1_J204810")
                    Dim w_J204811 As Decimal = reader.Item("tb1_J204811")
                    Dim w_J204812 As Decimal = reader.Item("tb1_J204812")
                    Dim w_J204813 As Decimal = reader.Item("tb1_J204813")
                    Dim w_J204814 As Decimal = reader.Item("tb1_J204814")
                    Dim w_J204815 As Decimal = reader.Item("tb1_J204815")
                    Dim w_J204401 As Decimal = reader.Item("tb1_J204401")
                    Dim w_J204402 As Decimal = reader.Item("tb1_J204402")
                    Dim w_J204403 As Decimal = reader.Item("tb1_J204403")
                    Dim w_J204404 As Decimal = reader.Item("tb1_J204404")
                    Dim w_J204405 As Decimal = reader.Item("tb1_J204405")
                    Dim w_J204406 As Decimal = reader.Item("tb1_J204406")
                    Dim w_J204407 As Decimal = reader.Item("tb1_J204407")
                    Dim w_J204408 As Decimal = reader.Item("tb1_J204408")
                    Dim w_J204409 As Decimal = reader.Item("tb1_J204409")
                    Dim w_J204410 As Decimal = reader.Item("tb1_J204410")
                    Dim w_J204411 As Decimal = reader.Item("tb1_J204411")
                    Dim w_J204412 As Decimal = reader.Item("tb1_J204412")
                    Dim w_J204413 As Decimal = reader.Item("tb1_J204413")
                    Dim w_J204414 As Decimal = reader.Item("tb1_J204414")
                    Dim w_J204415 As Decimal = reader.Item("tb1_J204415")
                    ' The J2045xx values feed J2205.
                    Dim w_J204501 As Decimal = reader.Item("tb1_J204501")
                    Dim w_J204502 As Decimal = reader.Item("tb1_J204502")
                    Dim w_J204503 As Decimal = reader.Item("tb1_J204503")
                    Dim w_J204504 As Decimal = reader.Item("tb1_J204504")
                    Dim w_J204505 As Decimal = reader.Item("tb1_J204505")
                    Dim w_J204506 As Decimal = reader.Item("tb1_J204506")
                    Dim w_J204507 As Decimal = reader.Item("tb1_J204507")
                    Dim w_J204508 As Decimal = reader.Item("tb1_J204508")
                    Dim w_J204509 As Decimal = reader.Item("tb1_J204509")
                    Dim w_J204510 As Decimal = reader.Item("tb1_J204510")
                    Dim w_J204511 As Decimal = reader.Item("tb1_J204511")
                    Dim w_J204512 As Decimal = reader.Item("tb1_J204512")
                    Dim w_J204513 As Decimal = reader.Item("tb1_J204513")
                    Dim w_J204514 As Decimal = reader.Item("tb1_J204514")
                    Dim w_J204515 As Decimal = reader.Item("tb1_J204515")

                    ' A fresh statement is built for each row. It sets J0012 first with no leading
                    ' comma, then J0019 and the ten totals, each starting with a comma. It ends
                    ' with the PKSEQ where clause.
                    Dim sqlUpd As String = "UPDATE JISY07001 SET "

                    ' A NULL J0012 on the DIV 00 row is written as SQL Null, so the DIV 04 row
                    ' receives NULL rather than empty text. A non-NULL value is quoted with its
                    ' single quotes doubled.
                    If IsDBNull(reader.Item("tb2_J0012")) = True Then
                        sqlUpd += " J0012 = Null"
                    Else
                        sqlUpd += " J0012 = '" & Replace(CStr(reader.Item("tb2_J0012")), "'", "''") & "'"
                    End If

                    ' J0019 follows the same NULL-or-quoted rule. Its fragment starts with a comma
                    ' because the J0012 fragment always comes before it.
                    If IsDBNull(reader.Item("tb2_J0019")) = True Then
                        sqlUpd += ",J0019 = Null"
                    Else
                        sqlUpd += ",J0019 = '" & Replace(CStr(reader.Item("tb2_J0019")), "'", "''") & "'"
                    End If

                    ' & binds more loosely than +, so the fifteen Decimals are added first and
                    ' only the total is turned into text. For example, J104101 = 100, J104102 =
                    ' 250 and the other thirteen at zero give ",J1201 =  350".
                    sqlUpd += ",J1201 =  " & w_J104101 + w_J104102 + w_J104103 + w_J104104 + w_J104105 + w_J104106 + w_J104107 + w_J104108 + _
                    w_J104109 + w_J104110 + w_J104111 + w_J104112 + w_J104113 + w_J104114 + w_J104115

                    ' J1202 totals J104201 through J104215 the same way. For example, fifteen
                    ' values of 10 give 150.
                    sqlUpd += ",J1202 =  " & w_J104201 + w_J104202 + w_J104203 + w_J104204 + w_J104205 + w_J104206 + w_J104207 + w_J104208 + _
                    w_J104209 + w_J104210 + w_J104211 + w_J104212 + w_J104213 + w_J104214 + w_J104215

                    ' J1207 totals J104701 through J104715.
                    sqlUpd += ",J1207 =  " & w_J104701 + w_J104702 + w_J104703 + w_J104704 + w_J104705 + w_J104706 + w_J104707 + w_J104708 + _
                    w_J104709 + w_J104710 + w_J104711 + w_J104712 + w_J104713 + w_J104714 + w_J104715

                    ' J1208 totals J104801 through J104815.
                    sqlUpd += ",J1208 =  " & w_J104801 + w_J104802 + w_J104803 + w_J104804 + w_J104805 + w_J104806 + w_J104807 + w_J104808 + _
                    w_J104809 + w_J104810 + w_J104811 + w_J104812 + w_J104813 + w_J104814 + w_J104815

                    ' J1205 totals J104501 through J104515.
                    sqlUpd += ",J1205 =  " & w_J104501 + w_J104502 + w_J104503 + w_J104504 + w_J104505 + w_J104506 + w_J104507 + w_J104508 + _
                    w_J104509 + w_J104510 + w_J104511 + w_J104512 + w_J104513 + w_J104514 + w_J104515

                    ' The J2 totals repeat the J1 pattern from the J204 groups. A sum beyond
                    ' Decimal's range would throw OverflowException during the addition and end
                    ' the run.
                    sqlUpd += ",J2201 =  " & w_J204101 + w_J204102 + w_J204103 + w_J204104 + w_J204105 + w_J204106 + w_J204107 + w_J204108 + _
                    w_J204109 + w_J204110 + w_J204111 + w_J204112 + w_J204113 + w_J204114 + w_J204115

                    ' J2202 totals J204201 through J204215.
                    sqlUpd += ",J2202 =  " & w_J204201 + w_J204202 + w_J204203 + w_J204204 + w_J204205 + w_J204206 + w_J204207 + w_J204208 + _
                    w_J204209 + w_J204210 + w_J204211 + w_J204212 + w_J204213 + w_J204214 + w_J204215

                    ' J2207 totals J204701 through J204715.
                    sqlUpd += ",J2207 =  " & w_J204701 + w_J204702 + w_J204703 + w_J204704 + w_J204705 + w_J204706 + w_J204707 + w_J204708 + _
                    w_J204709 + w_J204710 + w_J204711 + w_J204712 + w_J204713 + w_J204714 + w_J204715

                    ' J2208 totals J204801 through J204815.
                    sqlUpd += ",J2208 =  " & w_J204801 + w_J204802 + w_J204803 + w_J204804 + w_J204805 + w_J204806 + w_J204807 + w_J204808 + _
                    w_J204809 + w_J204810 + w_J204811 + w_J204812 + w_J204813 + w_J204814 + w_J204815

                    ' J2205 totals J204501 through J204515.
                    sqlUpd += ",J2205 =  " & w_J204501 + w_J204502 + w_J204503 + w_J204504 + w_J204505 + w_J204506 + w_J204507 + w_J204508 + _
                    w_J204509 + w_J204510 + w_J204511 + w_J204512 + w_J204513 + w_J204514 + w_J204515

                    ' PKSEQ comes from tb1, so only the DIV 04 row changes and its DIV 00 partner
                    ' is left as it was. The value is concatenated unquoted, exactly as the reader
                    ' returned it.
                    sqlUpd += " where PKSEQ = " & reader.Item("tb1_PKSEQ") & ";"

                    ' Each row's UPDATE is sent at once, before the next Read. This method opens
                    ' no transaction of its own. A failure here jumps to the Catch and leaves the
                    ' remaining rows unprocessed.
                    db.ExecuteSql(sqlUpd)

                Loop
            End If

            ' This line is reached only after the loop ends normally, which includes the case
            ' where no rows matched.
            rtn = True

        Catch ex As Exception
            ' The method name is prefixed to the message so the caller can tell which step failed.
            ' The original exception is kept as InnerException. The Finally block still disposes
            ' the reader before this exception leaves the method.
            Throw New Exception("J06001Z更51 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. The Nothing check covers the case where
            ' ExecuteSql2 threw before reader was assigned.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If
        End Try

        ' Only True can reach this line, since every failure path leaves through the Throw above.
        Return rtn
    End Function

End Class
