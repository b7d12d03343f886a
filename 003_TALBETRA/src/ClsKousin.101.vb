' Recomputes summary columns on the DIV = 00 rows of JISY07001 for the year in gﾈﾝﾄﾞ and the code
' in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, covering either the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or every HCD flagged SEL = 1
' in 保険者マスタ. For each selected row it adds up fifteen-column groups read from that row and pulls
' further figures from JISY081, JISY0812 and the DIV = 04 row of JISY07001 through Refer2. It then
' writes all results back to the same row by PKSEQ. Option Strict Off lets the Object values from
' the reader and from Refer2 be assigned straight to Decimal, String and Date locals, with
' conversion done at run time. The three global values must be set before the call, because the
' query reads them directly.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math
Imports System.Web.Security.AntiXss
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every matched row has been rewritten, including when the query matches
    ''' nothing; any failure is rethrown rather than reported as False. gikbn1 sets the scope: 0
    ''' limits the run to the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 covers every HCD whose 保険者マスタ
    ''' entry has SEL = 1. Any other value satisfies neither branch of the filter, so no row is read
    ''' and the result is still True.
    ''' </summary>
    Public Function J06001更51(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside Try and set to Nothing so the Finally block can test it even when the
        ' query call throws before assigning it.
        Dim myReader As OdbcDataReader = Nothing
        ' Set to True only after the loop completes; because the Catch rethrows, callers see
        ' either True or an exception.
        Dim success As Boolean = False   '戻り値
        ' Holds the SELECT text, built piece by piece. Each column gets a tb1_ alias, and the loop
        ' indexes the reader by those aliases, so a renamed alias must be changed in both places.
        Dim sql As String

        ' The select list starts with the key columns. PKSEQ identifies the row for the UPDATE,
        ' and NENDO, TCD and HCD form the condition passed to every Refer2 lookup in the loop.
        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        ' J1021 and J1031 in this block are also targets of the UPDATE below, which replaces them
        ' with values computed from JISY081.
        sql = sql & ",tb1.J0011 as tb1_J0011"
        sql = sql & ",tb1.J0012 as tb1_J0012"
        sql = sql & ",tb1.J0015 as tb1_J0015"
        sql = sql & ",tb1.J0019 as tb1_J0019"
        sql = sql & ",tb1.J0022 as tb1_J0022"
        sql = sql & ",tb1.J1021 as tb1_J1021"
        sql = sql & ",tb1.J1031 as tb1_J1031"
        ' Each column group below has fifteen members numbered 01 to 15. The groups that the loop
        ' reads as numbers are summed fifteen at a time into the summary columns.
        sql = sql & ",tb1.J100101 as tb1_J100101"
        sql = sql & ",tb1.J100102 as tb1_J100102"
        sql = sql & ",tb1.J100103 as tb1_J100103"
        sql = sql & ",tb1.J100104 as tb1_J100104"
        sql = sql & ",tb1.J100105 as tb1_J100105"
        sql = sql & ",tb1.J100106 as tb1_J100106"
        sql = sql & ",tb1.J100107 as tb1_J100107"
        sql = sql & ",tb1.J100108 as tb1_J100108"
        sql = sql & ",tb1.J100109 as tb1_J100109"
        sql = sql & ",tb1.J100110 as tb1_J100110"
        sql = sql & ",tb1.J100111 as tb1_J100111"
        sql = sql & ",tb1.J100112 as tb1_J100112"
        sql = sql & ",tb1.J100113 as tb1_J100113"
        sql = sql & ",tb1.J100114 as tb1_J100114"
        sql = sql & ",tb1.J100115 as tb1_J100115"
        sql = sql & ",tb1.J100201 as tb1_J100201"
        sql = sql & ",tb1.J100202 as tb1_J100202"
        sql = sql & ",tb1.J100203 as tb1_J100203"
        sql = sql & ",tb1.J100204 as tb1_J100204"
        sql = sql & ",tb1.J100205 as tb1_J100205"
        sql = sql & ",tb1.J100206 as tb1_J100206"
        sql = sql & ",tb1.J100207 as tb1_J100207"
        sql = sql & ",tb1.J100208 as tb1_J100208"
        sql = sql & ",tb1.J100209 as tb1_J100209"
        sql = sql & ",tb1.J100210 as tb1_J100210"
        sql = sql & ",tb1.J100211 as tb1_J100211"
        sql = sql & ",tb1.J100212 as tb1_J100212"
        sql = sql & ",tb1.J100213 as tb1_J100213"
        sql = sql & ",tb1.J100214 as tb1_J100214"
        sql = sql & ",tb1.J100215 as tb1_J100215"
        sql = sql & ",tb1.J100301 as tb1_J100301"
        sql = sql & ",tb1.J100302 as tb1_J100302"
        sql = sql & ",tb1.J100303 as tb1_J100303"
        sql = sql & ",tb1.J100304 as tb1_J100304"
        sql = sql & ",tb1.J100305 as tb1_J100305"
        sql = sql & ",tb1.J100306 as tb1_J100306"
        sql = sql & ",tb1.J100307 as tb1_J100307"
        sql = sql & ",tb1.J100308 as tb1_J100308"
        sql = sql & ",tb1.J100309 as tb1_J100309"
        sql = sql & ",tb1.J100310 as tb1_J100310"
        sql = sql & ",tb1.J100311 as tb1_J100311"
        sql = sql & ",tb1.J100312 as tb1_J100312"
        sql = sql & ",tb1.J100313 as tb1_J100313"
        sql = sql & ",tb1.J100314 as tb1_J100314"
        sql = sql & ",tb1.J100315 as tb1_J100315"
        sql = sql & ",tb1.J100401 as tb1_J100401"
        sql = sql & ",tb1.J100402 as tb1_J100402"
        sql = sql & ",tb1.J100403 as tb1_J100403"
        sql = sql & ",tb1.J100404 as tb1_J100404"
        sql = sql & ",tb1.J100405 as tb1_J100405"
        sql = sql & ",tb1.J100406 as tb1_J100406"
        sql = sql & ",tb1.J100407 as tb1_J100407"
        sql = sql & ",tb1.J100408 as tb1_J100408"
        sql = sql & ",tb1.J100409 as tb1_J100409"
        sql = sql & ",tb1.J100410 as tb1_J100410"
        sql = sql & ",tb1.J100411 as tb1_J100411"
        sql = sql & ",tb1.J100412 as tb1_J100412"
        sql = sql & ",tb1.J100413 as tb1_J100413"
        sql = sql & ",tb1.J100414 as tb1_J100414"
        sql = sql & ",tb1.J100415 as tb1_J100415"
        sql = sql & ",tb1.J104001 as tb1_J104001"
        sql = sql & ",tb1.J104002 as tb1_J104002"
        sql = sql & ",tb1.J104003 as tb1_J104003"
        sql = sql & ",tb1.J104004 as tb1_J104004"
        sql = sql & ",tb1.J104005 as tb1_J104005"
        sql = sql & ",tb1.J104006 as tb1_J104006"
        sql = sql & ",tb1.J104007 as tb1_J104007"
        sql = sql & ",tb1.J104008 as tb1_J104008"
        sql = sql & ",tb1.J104009 as tb1_J104009"
        sql = sql & ",tb1.J104010 as tb1_J104010"
        sql = sql & ",tb1.J104011 as tb1_J104011"
        sql = sql & ",tb1.J104012 as tb1_J104012"
        sql = sql & ",tb1.J104013 as tb1_J104013"
        sql = sql & ",tb1.J104014 as tb1_J104014"
        sql = sql & ",tb1.J104015 as tb1_J104015"
        sql = sql & ",tb1.J104101 as tb1_J104101"
        sql = sql & ",tb1.J104102 as tb1_J104102"
        sql = sql & ",tb1.J104103 as tb1_J104103"
        sql = sql & ",tb1.J104104 as tb1_J104104"
        sql = sql & ",tb1.J104105 as tb1_J104105"
        sql = sql & ",tb1.J104106 as tb1_J104106"
        sql = sql & ",tb1.J104107 as tb1_J104107"
        sql = sql & ",tb1.J104108 as tb1_J104108"
        sql = sql & ",tb1.J104109 as tb1_J104109"
        sql = sql & ",tb1.J104110 as tb1_J104110"
        sql = sql & ",tb1.J104111 as tb1_J104111"
        sql = sql & ",tb1.J104112 as tb1_J104112"
        sql = sql & ",tb1.J104113 as tb1_J104113"
        sql = sql & ",tb1.J104114 as tb1_J104114"
        sql = sql & ",tb1.J104115 as tb1_J104115"
        sql = sql & ",tb1.J104201 as tb1_J104201"
        sql = sql & ",tb1.J104202 as tb1_J104202"
        sql = sql & ",tb1.J104203 as tb1_J104203"
        sql = sql & ",tb1.J104204 as tb1_J104204"
        sql = sql & ",tb1.J104205 as tb1_J104205"
        sql = sql & ",tb1.J104206 as tb1_J104206"
        sql = sql & ",tb1.J104207 as tb1_J104207"
        sql = sql & ",tb1.J104208 as tb1_J104208"
        sql = sql & ",tb1.J104209 as tb1_J104209"
        sql = sql & ",tb1.J104210 as tb1_J104210"
        sql = sql & ",tb1.J104211 as tb1_J104211"
        sql = sql & ",tb1.J104212 as tb1_J104212"
        sql = sql & ",tb1.J104213 as tb1_J104213"
        sql = sql & ",tb1.J104214 as tb1_J104214"
        sql = sql & ",tb1.J104215 as tb1_J104215"
        sql = sql & ",tb1.J104701 as tb1_J104701"
        sql = sql & ",tb1.J104702 as tb1_J104702"
        sql = sql & ",tb1.J104703 as tb1_J104703"
        sql = sql & ",tb1.J104704 as tb1_J104704"
        sql = sql & ",tb1.J104705 as tb1_J104705"
        sql = sql & ",tb1.J104706 as tb1_J104706"
        sql = sql & ",tb1.J104707 as tb1_J104707"
        sql = sql & ",tb1.J104708 as tb1_J104708"
        sql = sql & ",tb1.J104709 as tb1_J104709"
        sql = sql & ",tb1.J104710 as tb1_J104710"
        sql = sql & ",tb1.J104711 as tb1_J104711"
        sql = sql & ",tb1.J104712 as tb1_J104712"
        sql = sql & ",tb1.J104713 as tb1_J104713"
        sql = sql & ",tb1.J104714 as tb1_J104714"
        sql = sql & ",tb1.J104715 as tb1_J104715"
        sql = sql & ",tb1.J104801 as tb1_J104801"
        sql = sql & ",tb1.J104802 as tb1_J104802"
        sql = sql & ",tb1.J104803 as tb1_J104803"
        sql = sql & ",tb1.J104804 as tb1_J104804"
        sql = sql & ",tb1.J104805 as tb1_J104805"
        sql = sql & ",tb1.J104806 as tb1_J104806"
        sql = sql & ",tb1.J104807 as tb1_J104807"
        sql = sql & ",tb1.J104808 as tb1_J104808"
        sql = sql & ",tb1.J104809 as tb1_J104809"
        sql = sql & ",tb1.J104810 as tb1_J104810"
        sql = sql & ",tb1.J104811 as tb1_J104811"
        sql = sql & ",tb1.J104812 as tb1_J104812"
        sql = sql & ",tb1.J104813 as tb1_J104813"
        sql = sql & ",tb1.J104814 as tb1_J104814"
        sql = sql & ",tb1.J104815 as tb1_J104815"
        sql = sql & ",tb1.J104401 as tb1_J104401"
        sql = sql & ",tb1.J104402 as tb1_J104402"
        sql = sql & ",tb1.J104403 as tb1_J104403"
        sql = sql & ",tb1.J104404 as tb1_J104404"
        sql = sql & ",tb1.J104405 as tb1_J104405"
        sql = sql & ",tb1.J104406 as tb1_J104406"
        sql = sql & ",tb1.J104407 as tb1_J104407"
        sql = sql & ",tb1.J104408 as tb1_J104408"
        sql = sql & ",tb1.J104409 as tb1_J104409"
        sql = sql & ",tb1.J104410 as tb1_J104410"
        sql = sql & ",tb1.J104411 as tb1_J104411"
        sql = sql & ",tb1.J104412 as tb1_J104412"
        sql = sql & ",tb1.J104413 as tb1_J104413"
        sql = sql & ",tb1.J104414 as tb1_J104414"
        sql = sql & ",tb1.J104415 as tb1_J104415"
        sql = sql & ",tb1.J104501 as tb1_J104501"
        sql = sql & ",tb1.J104502 as tb1_J104502"
        sql = sql & ",tb1.J104503 as tb1_J104503"
        sql = sql & ",tb1.J104504 as tb1_J104504"
        sql = sql & ",tb1.J104505 as tb1_J104505"
        sql = sql & ",tb1.J104506 as tb1_J104506"
        sql = sql & ",tb1.J104507 as tb1_J104507"
        sql = sql & ",tb1.J104508 as tb1_J104508"
        sql = sql & ",tb1.J104509 as tb1_J104509"
        sql = sql & ",tb1.J104510 as tb1_J104510"
        sql = sql & ",tb1.J104511 as tb1_J104511"
        sql = sql & ",tb1.J104512 as tb1_J104512"
        sql = sql & ",tb1.J104513 as tb1_J104513"
        sql = sql & ",tb1.J104514 as tb1_J104514"
        sql = sql & ",tb1.J104515 as tb1_J104515"
        ' J1201 through J1221 are the summary columns that the UPDATE rewrites for the J1 side.
        sql = sql & ",tb1.J1201 as tb1_J1201"
        sql = sql & ",tb1.J1202 as tb1_J1202"
        sql = sql & ",tb1.J1207 as tb1_J1207"
        sql = sql & ",tb1.J1208 as tb1_J1208"
        sql = sql & ",tb1.J1205 as tb1_J1205"
        sql = sql & ",tb1.J1211 as tb1_J1211"
        sql = sql & ",tb1.J1212 as tb1_J1212"
        sql = sql & ",tb1.J1217 as tb1_J1217"
        sql = sql & ",tb1.J1218 as tb1_J1218"
        sql = sql & ",tb1.J1215 as tb1_J1215"
        sql = sql & ",tb1.J1221 as tb1_J1221"
        ' The J2 block mirrors the J1 block column for column, using J20 and J22 names in place of
        ' J10 and J12. It is recomputed the same way, except that its base figures come from
        ' JISY0812 instead of JISY081.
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
        sql = sql & ",tb1.J200110 as tb1_J200110"
        sql = sql & ",tb1.J200111 as tb1_J200111"
        sql = sql & ",tb1.J200112 as tb1_J200112"
        sql = sql & ",tb1.J200113 as tb1_J200113"
        sql = sql & ",tb1.J200114 as tb1_J200114"
        sql = sql & ",tb1.J200115 as tb1_J200115"
        sql = sql & ",tb1.J200201 as tb1_J200201"
        sql = sql & ",tb1.J200202 as tb1_J200202"
        sql = sql & ",tb1.J200203 as tb1_J200203"
        sql = sql & ",tb1.J200204 as tb1_J200204"
        sql = sql & ",tb1.J200205 as tb1_J200205"
        sql = sql & ",tb1.J200206 as tb1_J200206"
        sql = sql & ",tb1.J200207 as tb1_J200207"
        sql = sql & ",tb1.J200208 as tb1_J200208"
        sql = sql & ",tb1.J200209 as tb1_J200209"
        sql = sql & ",tb1.J200210 as tb1_J200210"
        sql = sql & ",tb1.J200211 as tb1_J200211"
        sql = sql & ",tb1.J200212 as tb1_J200212"
        sql = sql & ",tb1.J200213 as tb1_J200213"
        sql = sql & ",tb1.J200214 as tb1_J200214"
        sql = sql & ",tb1.J200215 as tb1_J200215"
        sql = sql & ",tb1.J200301 as tb1_J200301"
        sql = sql & ",tb1.J200302 as tb1_J200302"
        sql = sql & ",tb1.J200303 as tb1_J200303"
        sql = sql & ",tb1.J200304 as tb1_J200304"
        sql = sql & ",tb1.J200305 as tb1_J200305"
        sql = sql & ",tb1.J200306 as tb1_J200306"
        sql = sql & ",tb1.J200307 as tb1_J200307"
        sql = sql & ",tb1.J200308 as tb1_J200308"
        sql = sql & ",tb1.J200309 as tb1_J200309"
        sql = sql & ",tb1.J200310 as tb1_J200310"
        sql = sql & ",tb1.J200311 as tb1_J200311"
        sql = sql & ",tb1.J200312 as tb1_J200312"
        sql = sql & ",tb1.J200313 as tb1_J200313"
        sql = sql & ",tb1.J200314 as tb1_J200314"
        sql = sql & ",tb1.J200315 as tb1_J200315"
        sql = sql & ",tb1.J200401 as tb1_J200401"
        sql = sql & ",tb1.J200402 as tb1_J200402"
        sql = sql & ",tb1.J200403 as tb1_J200403"
        sql = sql & ",tb1.J200404 as tb1_J200404"
        sql = sql & ",tb1.J200405 as tb1_J200405"
        sql = sql & ",tb1.J200406 as tb1_J200406"
        sql = sql & ",tb1.J200407 as tb1_J200407"
        sql = sql & ",tb1.J200408 as tb1_J200408"
        sql = sql & ",tb1.J200409 as tb1_J200409"
        sql = sql & ",tb1.J200410 as tb1_J200410"
        sql = sql & ",tb1.J200411 as tb1_J200411"
        sql = sql & ",tb1.J200412 as tb1_J200412"
        sql = sql & ",tb1.J200413 as tb1_J200413"
        sql = sql & ",tb1.J200414 as tb1_J200414"
        sql = sql & ",tb1.J200415 as tb1_J200415"
        sql = sql & ",tb1.J204001 as tb1_J204001"
        sql = sql & ",tb1.J204002 as tb1_J204002"
        sql = sql & ",tb1.J204003 as tb1_J204003"
        sql = sql & ",tb1.J204004 as tb1_J204004"
        sql = sql & ",tb1.J204005 as tb1_J204005"
        sql = sql & ",tb1.J204006 as tb1_J204006"
        sql = sql & ",tb1.J204007 as tb1_J204007"
        sql = sql & ",tb1.J204008 as tb1_J204008"
        sql = sql & ",tb1.J204009 as tb1_J204009"
        sql = sql & ",tb1.J204010 as tb1_J204010"
        sql = sql & ",tb1.J204011 as tb1_J204011"
        sql = sql & ",tb1.J204012 as tb1_J204012"
        sql = sql & ",tb1.J204013 as tb1_J204013"
        sql = sql & ",tb1.J204014 as tb1_J204014"
        sql = sql & ",tb1.J204015 as tb1_J204015"
        sql = sql & ",tb1.J204101 as tb1_J204101"
        sql = sql & ",tb1.J204102 as tb1_J204102"
        sql = sql & ",tb1.J204103 as tb1_J204103"
        sql = sql & ",tb1.J204104 as tb1_J204104"
        sql = sql & ",tb1.J204105 as tb1_J204105"
        sql = sql & ",tb1.J204106 as tb1_J204106"
        sql = sql & ",tb1.J204107 as tb1_J204107"
        sql = sql & ",tb1.J204108 as tb1_J204108"
        sql = sql & ",tb1.J204109 as tb1_J204109"
        sql = sql & ",tb1.J204110 as tb1_J204110"
        sql = sql & ",tb1.J204111 as tb1_J204111"
        sql = sql & ",tb1.J204112 as tb1_J204112"
        sql = sql & ",tb1.J204113 as tb1_J204113"
        sql = sql & ",tb1.J204114 as tb1_J204114"
        sql = sql & ",tb1.J204115 as tb1_J204115"
        sql = sql & ",tb1.J204201 as tb1_J204201"
        sql = sql & ",tb1.J204202 as tb1_J204202"
        sql = sql & ",tb1.J204203 as tb1_J204203"
        sql = sql & ",tb1.J204204 as tb1_J204204"
        sql = sql & ",tb1.J204205 as tb1_J204205"
        sql = sql & ",tb1.J204206 as tb1_J204206"
        sql = sql & ",tb1.J204207 as tb1_J204207"
        sql = sql & ",tb1.J204208 as tb1_J204208"
        sql = sql & ",tb1.J204209 as tb1_J204209"
        sql = sql & ",tb1.J204210 as tb1_J204210"
        sql = sql & ",tb1.J204211 as tb1_J204211"
        sql = sql & ",tb1.J204212 as tb1_J204212"
        sql = sql & ",tb1.J204213 as tb1_J204213"
        sql = sql & ",tb1.J204214 as tb1_J204214"
        sql = sql & ",tb1.J204215 as tb1_J204215"
        sql = sql & ",tb1.J204701 as tb1_J204701"
        sql = sql & ",tb1.J204702 as tb1_J204702"
        sql = sql & ",tb1.J204703 as tb1_J204703"
        sql = sql & ",tb1.J204704 as tb1_J204704"
        sql = sql & ",tb1.J204705 as tb1_J204705"
        sql = sql & ",tb1.J204706 as tb1_J204706"
        sql = sql & ",tb1.J204707 as tb1_J204707"
        sql = sql & ",tb1.J204708 as tb1_J204708"
        sql = sql & ",tb1.J204709 as tb1_J204709"
        sql = sql & ",tb1.J204710 as tb1_J204710"
        sql = sql & ",tb1.J204711 as tb1_J204711"
        sql = sql & ",tb1.J204712 as tb1_J204712"
        sql = sql & ",tb1.J204713 as tb1_J204713"
        sql = sql & ",tb1.J204714 as tb1_J204714"
        sql = sql & ",tb1.J204715 as tb1_J204715"
        sql = sql & ",tb1.J204801 as tb1_J204801"
        sql = sql & ",tb1.J204802 as tb1_J204802"
        sql = sql & ",tb1.J204803 as tb1_J204803"
        sql = sql & ",tb1.J204804 as tb1_J204804"
        sql = sql & ",tb1.J204805 as tb1_J204805"
        sql = sql & ",tb1.J204806 as tb1_J204806"
        sql = sql & ",tb1.J204807 as tb1_J204807"
        sql = sql & ",tb1.J204808 as tb1_J204808"
        sql = sql & ",tb1.J204809 as tb1_J204809"
        sql = sql & ",tb1.J204810 as tb1_J204810"
        sql = sql & ",tb1.J204811 as tb1_J204811"
        sql = sql & ",tb1.J204812 as tb1_J204812"
        sql = sql & ",tb1.J204813 as tb1_J204813"
        sql = sql & ",tb1.J204814 as tb1_J204814"
        sql = sql & ",tb1.J204815 as tb1_J204815"
        sql = sql & ",tb1.J204401 as tb1_J204401"
        sql = sql & ",tb1.J204402 as tb1_J204402"
        sql = sql & ",tb1.J204403 as tb1_J204403"
        sql = sql & ",tb1.J204404 as tb1_J204404"
        sql = sql & ",tb1.J204405 as tb1_J204405"
        sql = sql & ",tb1.J204406 as tb1_J204406"
        sql = sql & ",tb1.J204407 as tb1_J204407"
        sql = sql & ",tb1.J204408 as tb1_J204408"
        sql = sql & ",tb1.J204409 as tb1_J204409"
        sql = sql & ",tb1.J204410 as tb1_J204410"
        sql = sql & ",tb1.J204411 as tb1_J204411"
        sql = sql & ",tb1.J204412 as tb1_J204412"
        sql = sql & ",tb1.J204413 as tb1_J204413"
        sql = sql & ",tb1.J204414 as tb1_J204414"
        sql = sql & ",tb1.J204415 as tb1_J204415"
        sql = sql & ",tb1.J204501 as tb1_J204501"
        sql = sql & ",tb1.J204502 as tb1_J204502"
        sql = sql & ",tb1.J204503 as tb1_J204503"
        sql = sql & ",tb1.J204504 as tb1_J204504"
        sql = sql & ",tb1.J204505 as tb1_J204505"
        sql = sql & ",tb1.J204506 as tb1_J204506"
        sql = sql & ",tb1.J204507 as tb1_J204507"
        sql = sql & ",tb1.J204508 as tb1_J204508"
        sql = sql & ",tb1.J204509 as tb1_J204509"
        sql = sql & ",tb1.J204510 as tb1_J204510"
        sql = sql & ",tb1.J204511 as tb1_J204511"
        sql = sql & ",tb1.J204512 as tb1_J204512"
        sql = sql & ",tb1.J204513 as tb1_J204513"
        sql = sql & ",tb1.J204514 as tb1_J204514"
        sql = sql & ",tb1.J204515 as tb1_J204515"
        sql = sql & ",tb1.J2201 as tb1_J2201"
        sql = sql & ",tb1.J2202 as tb1_J2202"
        sql = sql & ",tb1.J2207 as tb1_J2207"
        sql = sql & ",tb1.J2208 as tb1_J2208"
        sql = sql & ",tb1.J2205 as tb1_J2205"
        sql = sql & ",tb1.J2211 as tb1_J2211"
        sql = sql & ",tb1.J2212 as tb1_J2212"
        sql = sql & ",tb1.J2217 as tb1_J2217"
        sql = sql & ",tb1.J2218 as tb1_J2218"
        sql = sql & ",tb1.J2215 as tb1_J2215"
        sql = sql & ",tb1.J2221 as tb1_J2221"
        ' Only JISY07001 is read as the row source; 保険者マスタ appears only in the filter's subquery.
        sql = sql & " from JISY07001 as tb1"
        ' NENDO is compared as a quoted string, and any single quote in gﾈﾝﾄﾞ is doubled so it
        ' stays inside the literal.
        sql = sql & "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' "
        ' TCD is compared unquoted, using the text form of gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ placed directly in the
        ' statement.
        sql = sql & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is written into the SQL as a literal on both sides of the OR, so the database
        ' chooses the branch. With gikbn1 = 0, the text reads 0 = 0 in the first branch and 0 = 1
        ' in the second, which keeps only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With gikbn1 = 1, the first branch
        ' becomes 1 = 0 and the second keeps rows whose 保険者マスタ SEL is 1.
        sql = sql & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' The subquery is correlated on the row's own TCD and HCD. If no 保険者マスタ entry matches, it
        ' yields NULL, the comparison with 1 is not true, and the row is left out when gikbn1 = 1.
        sql = sql & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "
        ' This bound applies in both modes, so with gikbn1 = 0 a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 1 to 299
        ' matches nothing. The leading zeros belong to numeric literals and do not change the
        ' range.
        sql = sql & " and  tb1.HCD between 001 and 299 "
        ' Only DIV = 00 rows are updated. The DIV = 04 row for the same year and codes is read
        ' later through Refer2 but is never written here.
        sql = sql & " and  tb1.DIV = 00 "

        ' Everything that touches the database sits inside Try. Any error, whether from the query,
        ' a conversion, a lookup or an UPDATE, is therefore wrapped with the method name before it
        ' leaves.
        Try

            ' The reader returned here is the one the loop consumes and the Finally block
            ' releases.
            myReader = db.ExecuteSql2(sql)

            ' With no matching rows the loop is skipped, and the method still reports success.
            If myReader.HasRows = True Then

                ' Each row is processed and written in turn, one UPDATE per row, while the reader
                ' is still open. A failure partway through leaves the earlier rows with their
                ' UPDATE already issued and the later rows untouched.
                While myReader.Read
                    ' NENDO is converted to Date here under Option Strict Off. A value that cannot
                    ' convert raises an exception, which ends the whole run through the Catch.
                    Dim l_date As Date = myReader("tb1_NENDO")

                    ' x1 is the value Refer2 gives for J0011-J0015+J0071-J0075+J0171-J0175 over
                    ' JISY081 for this row's NENDO, TCD and HCD. The condition text is built from
                    ' the reader values, with NENDO quoted and TCD and HCD unquoted. x1 goes into
                    ' column J1021 and is also added into both J1211 and J1215.
                    Dim x1 As Decimal = Refer2("JISY081", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = " & "'" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")
                    ' x2 is built the same way from a five-pair expression over the J003x to J016x
                    ' columns of JISY081. It goes into J1031 and, like x1, is added into both
                    ' J1211 and J1215.
                    Dim x2 As Decimal = Refer2("JISY081", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = " & "'" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")
                    ' Each assignment below converts the reader's Object at run time. A database
                    ' NULL in any of these columns cannot be converted to String or Decimal, so it
                    ' raises an exception and ends the run through the Catch.
                    Dim J100101 As String = myReader("tb1_J100101")
                    Dim J100102 As String = myReader("tb1_J100102")
                    Dim J100103 As String = myReader("tb1_J100103")
                    Dim J100104 As String = myReader("tb1_J100104")
                    Dim J100105 As String = myReader("tb1_J100105")
                    Dim J100106 As String = myReader("tb1_J100106")
                    Dim J100107 As String = myReader("tb1_J100107")
                    Dim J100108 As String = myReader("tb1_J100108")
                    Dim J100109 As String = myReader("tb1_J100109")
                    Dim J100110 As String = myReader("tb1_J100110")
                    Dim J100111 As String = myReader("tb1_J100111")
                    Dim J100112 As String = myReader("tb1_J100112")
                    Dim J100113 As String = myReader("tb1_J100113")
                    Dim J100114 As String = myReader("tb1_J100114")
                    Dim J100115 As String = myReader("tb1_J100115")
                    ' This is the J1041 group; its fifteen values are summed into the local J1211
                    ' below.
                    Dim J104101 As Decimal = myReader("tb1_J104101")
                    Dim J104102 As Decimal = myReader("tb1_J104102")
                    Dim J104103 As Decimal = myReader("tb1_J104103")
                    Dim J104104 As Decimal = myReader("tb1_J104104")
                    Dim J104105 As Decimal = myReader("tb1_J104105")
                    Dim J104106 As Decimal = myReader("tb1_J104106")
                    Dim J104107 As Decimal = myReader("tb1_J104107")
                    Dim J104108 As Decimal = myReader("tb1_J104108")
                    Dim J104109 As Decimal = myReader("tb1_J104109")
                    Dim J104110 As Decimal = myReader("tb1_J104110")
                    Dim J104111 As Decimal = myReader("tb1_J104111")
                    Dim J104112 As Decimal = myReader("tb1_J104112")
                    Dim J104113 As Decimal = myReader("tb1_J104113")
                    Dim J104114 As Decimal = myReader("tb1_J104114")
                    Dim J104115 As Decimal = myReader("tb1_J104115")
                    ' This is the J1042 group, summed inline for column J1202.
                    Dim J104201 As Decimal = myReader("tb1_J104201")
                    Dim J104202 As Decimal = myReader("tb1_J104202")
                    Dim J104203 As Decimal = myReader("tb1_J104203")
                    Dim J104204 As Decimal = myReader("tb1_J104204")
                    Dim J104205 As Decimal = myReader("tb1_J104205")
                    Dim J104206 As Decimal = myReader("tb1_J104206")
                    Dim J104207 As Decimal = myReader("tb1_J104207")
                    Dim J104208 As Decimal = myReader("tb1_J104208")
                    Dim J104209 As Decimal = myReader("tb1_J104209")
                    Dim J104210 As Decimal = myReader("tb1_J104210")
                    Dim J104211 As Decimal = myReader("tb1_J104211")
                    Dim J104212 As Decimal = myReader("tb1_J104212")
                    Dim J104213 As Decimal = myReader("tb1_J104213")
                    Dim J104214 As Decimal = myReader("tb1_J104214")
                    Dim J104215 As Decimal = myReader("tb1_J104215")
                    ' This is the J1047 group, summed inline for column J1207.
                    Dim J104701 As Decimal = myReader("tb1_J104701")
                    Dim J104702 As Decimal = myReader("tb1_J104702")
                    Dim J104703 As Decimal = myReader("tb1_J104703")
                    Dim J104704 As Decimal = myReader("tb1_J104704")
                    Dim J104705 As Decimal = myReader("tb1_J104705")
                    Dim J104706 As Decimal = myReader("tb1_J104706")
                    Dim J104707 As Decimal = myReader("tb1_J104707")
                    Dim J104708 As Decimal = myReader("tb1_J104708")
                    Dim J104709 As Decimal = myReader("tb1_J104709")
                    Dim J104710 As Decimal = myReader("tb1_J104710")
                    Dim J104711 As Decimal = myReader("tb1_J104711")
                    Dim J104712 As Decimal = myReader("tb1_J104712")
                    Dim J104713 As Decimal = myReader("tb1_J104713")
                    Dim J104714 As Decimal = myReader("tb1_J104714")
                    Dim J104715 As Decimal = myReader("tb1_J104715")
                    ' This is the J1048 group, summed inline for column J1208.
                    Dim J104801 As Decimal = myReader("tb1_J104801")
                    Dim J104802 As Decimal = myReader("tb1_J104802")
                    Dim J104803 As Decimal = myReader("tb1_J104803")
                    Dim J104804 As Decimal = myReader("tb1_J104804")
                    Dim J104805 As Decimal = myReader("tb1_J104805")
                    Dim J104806 As Decimal = myReader("tb1_J104806")
                    Dim J104807 As Decimal = myReader("tb1_J104807")
                    Dim J104808 As Decimal = myReader("tb1_J104808")
                    Dim J104809 As Decimal = myReader("tb1_J104809")
                    Dim J104810 As Decimal = myReader("tb1_J104810")
                    Dim J104811 As Decimal = myReader("tb1_J104811")
                    Dim J104812 As Decimal = myReader("tb1_J104812")
                    Dim J104813 As Decimal = myReader("tb1_J104813")
                    Dim J104814 As Decimal = myReader("tb1_J104814")
                    Dim J104815 As Decimal = myReader("tb1_J104815")
                    Dim J104401 As Decimal = myReader("tb1_J104401")
                    Dim J104402 As Decimal = myReader("tb1_J104402")
                    Dim J104403 As Decimal = myReader("tb1_J104403")
                    Dim J104404 As Decimal = myReader("tb1_J104404")
                    Dim J104405 As Decimal = myReader("tb1_J104405")
                    Dim J104406 As Decimal = myReader("tb1_J104406")
                    Dim J104407 As Decimal = myReader("tb1_J104407")
                    Dim J104408 As Decimal = myReader("tb1_J104408")
                    Dim J104409 As Decimal = myReader("tb1_J104409")
                    Dim J104410 As Decimal = myReader("tb1_J104410")
                    Dim J104411 As Decimal = myReader("tb1_J104411")
                    Dim J104412 As Decimal = myReader("tb1_J104412")
                    Dim J104413 As Decimal = myReader("tb1_J104413")
                    Dim J104414 As Decimal = myReader("tb1_J104414")
                    Dim J104415 As Decimal = myReader("tb1_J104415")
                    ' This is the J1045 group. It is summed twice below, once into the local J1215
                    ' and once inline for column J1205, and gives the same number both times.
                    Dim J104501 As Decimal = myReader("tb1_J104501")
                    Dim J104502 As Decimal = myReader("tb1_J104502")
                    Dim J104503 As Decimal = myReader("tb1_J104503")
                    Dim J104504 As Decimal = myReader("tb1_J104504")
                    Dim J104505 As Decimal = myReader("tb1_J104505")
                    Dim J104506 As Decimal = myReader("tb1_J104506")
                    Dim J104507 As Decimal = myReader("tb1_J104507")
                    Dim J104508 As Decimal = myReader("tb1_J104508")
                    Dim J104509 As Decimal = myReader("tb1_J104509")
                    Dim J104510 As Decimal = myReader("tb1_J104510")
                    Dim J104511 As Decimal = myReader("tb1_J104511")
                    Dim J104512 As Decimal = myReader("tb1_J104512")
                    Dim J104513 As Decimal = myReader("tb1_J104513")
                    Dim J104514 As Decimal = myReader("tb1_J104514")
                    Dim J104515 As Decimal = myReader("tb1_J104515")
                    ' The local J1211 is the J1041 total, and it is written to column J1201, not
                    ' column J1211. Column J1211 instead receives this total plus x1, x2 and the
                    ' stored DIV = 04 value. For example, fifteen values of 10 give 150 here.
                    Dim J1211 As Decimal = J104101 + J104102 + J104103 + J104104 + J104105 + J104106 + J104107 + J104108 + J104109 + J104110 + J104111 + J104112 + J104113 + J104114 + J104115
                    ' The local J1215 is the J1045 total. Column J1205 gets the same sum again
                    ' inline, and column J1215 gets it plus x1, x2 and the DIV = 04 row's J1205.
                    Dim J1215 As Decimal = J104501 + J104502 + J104503 + J104504 + J104505 + J104506 + J104507 + J104508 + J104509 + J104510 + J104511 + J104512 + J104513 + J104514 + J104515
                    ' The local J1201 uses the same expression as x1, but over JISY0812. It
                    ' becomes column J2021 and is added into J2211 and J2215, so the J2 side takes
                    ' its base figures from JISY0812 where the J1 side uses JISY081.
                    Dim J1201 As Decimal = Refer2("JISY0812", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = " & "'" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")
                    ' The local J1205 mirrors x2 over JISY0812. It becomes column J2031 and also
                    ' enters J2211 and J2215.
                    Dim J1205 As Decimal = Refer2("JISY0812", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = " & "'" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")
                    Dim J200101 As String = myReader("tb1_J200101")
                    Dim J200102 As String = myReader("tb1_J200102")
                    Dim J200103 As String = myReader("tb1_J200103")
                    Dim J200104 As String = myReader("tb1_J200104")
                    Dim J200105 As String = myReader("tb1_J200105")
                    Dim J200106 As String = myReader("tb1_J200106")
                    Dim J200107 As String = myReader("tb1_J200107")
                    Dim J200108 As String = myReader("tb1_J200108")
                    Dim J200109 As String = myReader("tb1_J200109")
                    Dim J200110 As String = myReader("tb1_J200110")
                    Dim J200111 As String = myReader("tb1_J200111")
                    Dim J200112 As String = myReader("tb1_J200112")
                    Dim J200113 As String = myReader("tb1_J200113")
                    Dim J200114 As String = myReader("tb1_J200114")
                    Dim J200115 As String = myReader("tb1_J200115")
                    ' This is the J2041 group, summed into the local J2211 for column J2201.
                    Dim J204101 As Decimal = myReader("tb1_J204101")
                    Dim J204102 As Decimal = myReader("tb1_J204102")
                    Dim J204103 As Decimal = myReader("tb1_J204103")
                    Dim J204104 As Decimal = myReader("tb1_J204104")
                    Dim J204105 As Decimal = myReader("tb1_J204105")
                    Dim J204106 As Decimal = myReader("tb1_J204106")
                    Dim J204107 As Decimal = myReader("tb1_J204107")
                    Dim J204108 As Decimal = myReader("tb1_J204108")
                    Dim J204109 As Decimal = myReader("tb1_J204109")
                    Dim J204110 As Decimal = myReader("tb1_J204110")
                    Dim J204111 As Decimal = myReader("tb1_J204111")
                    Dim J204112 As Decimal = myReader("tb1_J204112")
                    Dim J204113 As Decimal = myReader("tb1_J204113")
                    Dim J204114 As Decimal = myReader("tb1_J204114")
                    Dim J204115 As Decimal = myReader("tb1_J204115")
                    ' This is the J2042 group, summed inline for column J2202.
                    Dim J204201 As Decimal = myReader("tb1_J204201")
                    Dim J204202 As Decimal = myReader("tb1_J204202")
                    Dim J204203 As Decimal = myReader("tb1_J204203")
                    Dim J204204 As Decimal = myReader("tb1_J204204")
                    Dim J204205 As Decimal = myReader("tb1_J204205")
                    Dim J204206 As Decimal = myReader("tb1_J204206")
                    Dim J204207 As Decimal = myReader("tb1_J204207")
                    Dim J204208 As Decimal = myReader("tb1_J204208")
                    Dim J204209 As Decimal = myReader("tb1_J204209")
                    Dim J204210 As Decimal = myReader("tb1_J204210")
                    Dim J204211 As Decimal = myReader("tb1_J204211")
                    Dim J204212 As Decimal = myReader("tb1_J204212")
                    Dim J204213 As Decimal = myReader("tb1_J204213")
                    Dim J204214 As Decimal = myReader("tb1_J204214")
                    Dim J204215 As Decimal = myReader("tb1_J204215")
                    ' This is the J2047 group, summed inline for column J2207.
                    Dim J204701 As Decimal = myReader("tb1_J204701")
                    Dim J204702 As Decimal = myReader("tb1_J204702")
                    Dim J204703 As Decimal = myReader("tb1_J204703")
                    Dim J204704 As Decimal = myReader("tb1_J204704")
                    Dim J204705 As Decimal = myReader("tb1_J204705")
                    Dim J204706 As Decimal = myReader("tb1_J204706")
                    Dim J204707 As Decimal = myReader("tb1_J204707")
                    Dim J204708 As Decimal = myReader("tb1_J204708")
                    Dim J204709 As Decimal = myReader("tb1_J204709")
                    Dim J204710 As Decimal = myReader("tb1_J204710")
                    Dim J204711 As Decimal = myReader("tb1_J204711")
                    Dim J204712 As Decimal = myReader("tb1_J204712")
                    Dim J204713 As Decimal = myReader("tb1_J204713")
                    Dim J204714 As Decimal = myReader("tb1_J204714")
                    Dim J204715 As Decimal = myReader("tb1_J204715")
                    ' This is the J2048 group, summed inline for column J2208.
                    Dim J204801 As Decimal = myReader("tb1_J204801")
                    Dim J204802 As Decimal = myReader("tb1_J204802")
                    Dim J204803 As Decimal = myReader("tb1_J204803")
                    Dim J204804 As Decimal = myReader("tb1_J204804")
                    Dim J204805 As Decimal = myReader("tb1_J204805")
                    Dim J204806 As Decimal = myReader("tb1_J204806")
                    Dim J204807 As Decimal = myReader("tb1_J204807")
                    Dim J204808 As Decimal = myReader("tb1_J204808")
                    Dim J204809 As Decimal = myReader("tb1_J204809")
                    Dim J204810 As Decimal = myReader("tb1_J204810")
                    Dim J204811 As Decimal = myReader("tb1_J204811")
                    Dim J204812 As Decimal = myReader("tb1_J204812")
                    Dim J204813 As Decimal = myReader("tb1_J204813")
                    Dim J204814 As Decimal = myReader("tb1_J204814")
                    Dim J204815 As Decimal = myReader("tb1_J204815")
                    Dim J204401 As Decimal = myReader("tb1_J204401")
                    Dim J204402 As Decimal = myReader("tb1_J204402")
                    Dim J204403 As Decimal = myReader("tb1_J204403")
                    Dim J204404 As Decimal = myReader("tb1_J204404")
                    Dim J204405 As Decimal = myReader("tb1_J204405")
                    Dim J204406 As Decimal = myReader("tb1_J204406")
                    Dim J204407 As Decimal = myReader("tb1_J204407")
                    Dim J204408 As Decimal = myReader("tb1_J204408")
                    Dim J204409 As Decimal = myReader("tb1_J204409")
                    Dim J204410 As Decimal = myReader("tb1_J204410")
                    Dim J204411 As Decimal = myReader("tb1_J204411")
                    Dim J204412 As Decimal = myReader("tb1_J204412")
                    Dim J204413 As Decimal = myReader("tb1_J204413")
                    Dim J204414 As Decimal = myReader("tb1_J204414")
                    Dim J204415 As Decimal = myReader("tb1_J204415")
                    ' This is the J2045 group, summed into the local J2215 and again inline for
                    ' column J2205.
                    Dim J204501 As Decimal = myReader("tb1_J204501")
                    Dim J204502 As Decimal = myReader("tb1_J204502")
                    Dim J204503 As Decimal = myReader("tb1_J204503")
                    Dim J204504 As Decimal = myReader("tb1_J204504")
                    Dim J204505 As Decimal = myReader("tb1_J204505")
                    Dim J204506 As Decimal = myReader("tb1_J204506")
                    Dim J204507 As Decimal = myReader("tb1_J204507")
                    Dim J204508 As Decimal = myReader("tb1_J204508")
                    Dim J204509 As Decimal = myReader("tb1_J204509")
                    Dim J204510 As Decimal = myReader("tb1_J204510")
                    Dim J204511 As Decimal = myReader("tb1_J204511")
                    Dim J204512 As Decimal = myReader("tb1_J204512")
                    Dim J204513 As Decimal = myReader("tb1_J204513")
                    Dim J204514 As Decimal = myReader("tb1_J204514")
                    Dim J204515 As Decimal = myReader("tb1_J204515")
                    ' As on the J1 side, the local J2211 is written to column J2201. Column J2211
                    ' gets it plus the two JISY0812 figures and the DIV = 04 row's J2201.
                    Dim J2211 As Decimal = J204101 + J204102 + J204103 + J204104 + J204105 + J204106 + J204107 + J204108 + J204109 + J204110 + J204111 + J204112 + J204113 + J204114 + J204115
                    ' The local J2215 is the J2045 total and equals the inline sum written to
                    ' column J2205.
                    Dim J2215 As Decimal = J204501 + J204502 + J204503 + J204504 + J204505 + J204506 + J204507 + J204508 + J204509 + J204510 + J204511 + J204512 + J204513 + J204514 + J204515
                    ' One UPDATE statement is assembled per row, with every value concatenated as
                    ' text. Each SET item after the first must keep its leading comma for the
                    ' statement to stay valid.
                    Dim SQL1 As String = "UPDATE JISY07001 SET "

                    ' J1021 and J1031 receive the JISY081 figures x1 and x2 unchanged.
                    SQL1 = SQL1 & " J1021 =  " & x1
                    SQL1 = SQL1 & ",J1031 =  " & x2
                    ' Column J1201 takes the J1041 total held in the local named J1211.
                    SQL1 = SQL1 & ",J1201 =  " & J1211
                    ' J1202, J1207, J1208 and J1205 are each the fifteen-value sum of the matching
                    ' J104x group, computed inline rather than through a local.
                    SQL1 = SQL1 & ",J1202 =  " & (J104201 + J104202 + J104203 + J104204 + J104205 + J104206 + J104207 + J104208 + J104209 + J104210 + J104211 + J104212 + J104213 + J104214 + J104215)
                    SQL1 = SQL1 & ",J1207 =  " & (J104701 + J104702 + J104703 + J104704 + J104705 + J104706 + J104707 + J104708 + J104709 + J104710 + J104711 + J104712 + J104713 + J104714 + J104715)
                    SQL1 = SQL1 & ",J1208 =  " & (J104801 + J104802 + J104803 + J104804 + J104805 + J104806 + J104807 + J104808 + J104809 + J104810 + J104811 + J104812 + J104813 + J104814 + J104815)
                    SQL1 = SQL1 & ",J1205 =  " & (J104501 + J104502 + J104503 + J104504 + J104505 + J104506 + J104507 + J104508 + J104509 + J104510 + J104511 + J104512 + J104513 + J104514 + J104515)
                    ' Column J1211 adds four parts: x1, x2, the J1041 total, and the J1201 stored
                    ' in the DIV = 04 row with the same NENDO, TCD and HCD. For example, x1 = 100,
                    ' x2 = 50, a J1041 total of 150 and a DIV = 04 J1201 of 30 give 330. The DIV =
                    ' 04 value is read as currently stored, so any recomputation of that row must
                    ' happen before this run for the total to reflect it.
                    SQL1 = SQL1 & ",J1211 =  " & (x1 + x2 + J1211 + Refer2("JISY07001", "J1201", "NENDO = " & "'" & myReader("tb1_NENDO") & "' And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD") & " And DIV = 04", ""))
                    ' Column J1215 follows the same four-part rule, using the J1045 total and the
                    ' DIV = 04 row's J1205. x1 and x2 are added here as well, so they count in
                    ' both J1211 and J1215.
                    SQL1 = SQL1 & ",J1215 =  " & (x1 + x2 + J1215 + Refer2("JISY07001", "J1205", "NENDO = " & "'" & myReader("tb1_NENDO") & "' And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD") & " And DIV = 04", ""))
                    ' J1221 is the Refer2 result for J0063+J0123 over JISY081 for this row's keys.
                    SQL1 = SQL1 & ",J1221 =  " & Refer2("JISY081", "J0063+J0123", "NENDO = " & "'" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")

                    ' The J2 side starts from JISY0812. J2021 and J2031 receive the locals J1201
                    ' and J1205, whose names match J1 columns but whose values come from JISY0812,
                    ' not from this row.
                    SQL1 = SQL1 & ",J2021 =  " & J1201
                    SQL1 = SQL1 & ",J2031 =  " & J1205
                    ' Column J2201 takes the J2041 total held in the local J2211. J2202, J2207,
                    ' J2208 and J2205 below are the inline sums of their J204x groups.
                    SQL1 = SQL1 & ",J2201 =  " & J2211
                    SQL1 = SQL1 & ",J2202 =  " & (J204201 + J204202 + J204203 + J204204 + J204205 + J204206 + J204207 + J204208 + J204209 + J204210 + J204211 + J204212 + J204213 + J204214 + J204215)
                    SQL1 = SQL1 & ",J2207 =  " & (J204701 + J204702 + J204703 + J204704 + J204705 + J204706 + J204707 + J204708 + J204709 + J204710 + J204711 + J204712 + J204713 + J204714 + J204715)
                    SQL1 = SQL1 & ",J2208 =  " & (J204801 + J204802 + J204803 + J204804 + J204805 + J204806 + J204807 + J204808 + J204809 + J204810 + J204811 + J204812 + J204813 + J204814 + J204815)
                    SQL1 = SQL1 & ",J2205 =  " & (J204501 + J204502 + J204503 + J204504 + J204505 + J204506 + J204507 + J204508 + J204509 + J204510 + J204511 + J204512 + J204513 + J204514 + J204515)
                    ' This follows the same four-part rule as J1211, with the two JISY0812 figures
                    ' in place of x1 and x2 and the DIV = 04 row's J2201 as the stored part.
                    SQL1 = SQL1 & ",J2211 =  " & (J1201 + J1205 + J2211 + Refer2("JISY07001", "J2201", "NENDO = " & "'" & myReader("tb1_NENDO") & "' And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD") & " And DIV = 04", ""))
                    ' This follows the same rule as J1215 for the J2 side, using the J2045 total
                    ' and the DIV = 04 row's J2205.
                    SQL1 = SQL1 & ",J2215 =  " & (J1201 + J1205 + J2215 + Refer2("JISY07001", "J2205", "NENDO = " & "'" & myReader("tb1_NENDO") & "' And TCD = " & myReader("tb1_TCD") & " And HCD = " & myReader("tb1_HCD") & " And DIV = 04", ""))
                    ' J2221 mirrors J1221 but reads J0063+J0123 from JISY0812.
                    SQL1 = SQL1 & ",J2221 =  " & Refer2("JISY0812", "J0063+J0123", "NENDO = " & "'" & myReader("tb1_NENDO") & "'" & " And " & "TCD" & " = " & myReader("tb1_TCD") & " And " & "HCD" & " = " & myReader("tb1_HCD"), "")

                    ' The row is addressed by PKSEQ alone, so only the row just read is changed.
                    SQL1 += " where PKSEQ = " & myReader("tb1_PKSEQ") & ";"

                    ' The UPDATE is issued before the next Read, so each row is written as soon as
                    ' its values are known. No value from one row carries into the next, since
                    ' every local is declared again inside the loop.
                    db.ExecuteSql(SQL1)
                End While
            End If

            ' This is reached only when every matched row has had its UPDATE issued without an
            ' exception.
            success = True
        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is prefixed with
            ' the method name so the source can be traced from the outer message.
            Throw New Exception("J06001更51 " & ex.Message, ex)
        Finally
            ' This runs on success and failure alike. The IsNot Nothing test covers the case where
            ' the query call threw before the reader was assigned.
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

        ' The value here is always True, because every failure path leaves through the rethrow
        ' instead.
        Return success
    End Function
End Class
