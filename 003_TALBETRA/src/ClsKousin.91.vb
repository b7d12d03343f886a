' Clears a fixed set of columns in JISY07001 rows whose NENDO equals gﾈﾝﾄﾞ, whose TCD equals
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and whose DIV is 04. J06001Z更CL1 first runs a SELECT to find the matching rows.
' The gikbn1 argument decides whether that SELECT matches only the insurer number in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' or every insurer flagged SEL = 1 in 保険者マスタ. The method then walks the open reader and sends one
' UPDATE per row, keyed by PKSEQ, through the same shared db object, so each update runs while the
' reader is still open. Each UPDATE sets some column groups to '', sets others and SEL to 0, and
' leaves several of the selected groups as they were.
Partial Public Class ClsKousin
    ''' <summary>
    ''' gikbn1 picks the row set: 0 matches rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 matches rows whose
    ''' insurer has SEL = 1 in 保険者マスタ, and any other value makes both branches of the WHERE false,
    ''' so nothing is read and nothing changes. The Boolean result reports completion; failures
    ''' reach the caller as exceptions, not as False.
    ''' </summary>
    Public Function J06001Z更CL1(ByVal gikbn1 As Integer) As Boolean
        'OdbcDataReader宣言
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing

        ' Stays False until every row has been updated. The Catch block always rethrows, so when
        ' the method returns normally this is True, even when no row matched.
        Dim blnRtn As Boolean = False
        ' Holds the SELECT text. The query is built by concatenation, so any change to the pieces
        ' below must keep the leading spaces and commas that separate them.
        Dim sqlSTR As String = ""

        ' The select list gives every column a tb1_ alias. The loop looks up values by alias name,
        ' not by position, so the order of the lines below does not matter to it.
        sqlSTR = "select "

        ' PKSEQ is the only value the loop reads back; it becomes the key of each UPDATE. It must
        ' stay in this list under the alias tb1_PKSEQ, or the lookup myReader("tb1_PKSEQ") fails
        ' for every row.
        sqlSTR &= " tb1.PKSEQ as tb1_PKSEQ"
        ' NENDO, TUKI, TCD, HCD, DIV and CHKKEY are fetched, but the UPDATE never writes them.
        ' NENDO, TCD, HCD and DIV are the columns the WHERE clause filters on.
        sqlSTR &= ",tb1.NENDO as tb1_NENDO"
        sqlSTR &= ",tb1.TUKI as tb1_TUKI"
        sqlSTR &= ",tb1.TCD as tb1_TCD"
        sqlSTR &= ",tb1.HCD as tb1_HCD"
        sqlSTR &= ",tb1.DIV as tb1_DIV"
        sqlSTR &= ",tb1.CHKKEY as tb1_CHKKEY"
        ' J1001xx through J1004xx are four groups of fifteen columns each, suffixes 01 to 15. The
        ' UPDATE sets all sixty of them to an empty string.
        sqlSTR &= ",tb1.J100101 as tb1_J100101"
        sqlSTR &= ",tb1.J100102 as tb1_J100102"
        sqlSTR &= ",tb1.J100103 as tb1_J100103"
        sqlSTR &= ",tb1.J100104 as tb1_J100104"
        sqlSTR &= ",tb1.J100105 as tb1_J100105"
        sqlSTR &= ",tb1.J100106 as tb1_J100106"
        sqlSTR &= ",tb1.J100107 as tb1_J100107"
        sqlSTR &= ",tb1.J100108 as tb1_J100108"
        sqlSTR &= ",tb1.J100109 as tb1_J100109"
        sqlSTR &= ",tb1.J100110 as tb1_J100110"
        sqlSTR &= ",tb1.J100111 as tb1_J100111"
        sqlSTR &= ",tb1.J100112 as tb1_J100112"
        sqlSTR &= ",tb1.J100113 as tb1_J100113"
        sqlSTR &= ",tb1.J100114 as tb1_J100114"
        sqlSTR &= ",tb1.J100115 as tb1_J100115"
        sqlSTR &= ",tb1.J100201 as tb1_J100201"
        sqlSTR &= ",tb1.J100202 as tb1_J100202"
        sqlSTR &= ",tb1.J100203 as tb1_J100203"
        sqlSTR &= ",tb1.J100204 as tb1_J100204"
        sqlSTR &= ",tb1.J100205 as tb1_J100205"
        sqlSTR &= ",tb1.J100206 as tb1_J100206"
        sqlSTR &= ",tb1.J100207 as tb1_J100207"
        sqlSTR &= ",tb1.J100208 as tb1_J100208"
        sqlSTR &= ",tb1.J100209 as tb1_J100209"
        sqlSTR &= ",tb1.J100210 as tb1_J100210"
        sqlSTR &= ",tb1.J100211 as tb1_J100211"
        sqlSTR &= ",tb1.J100212 as tb1_J100212"
        sqlSTR &= ",tb1.J100213 as tb1_J100213"
        sqlSTR &= ",tb1.J100214 as tb1_J100214"
        sqlSTR &= ",tb1.J100215 as tb1_J100215"
        sqlSTR &= ",tb1.J100301 as tb1_J100301"
        sqlSTR &= ",tb1.J100302 as tb1_J100302"
        sqlSTR &= ",tb1.J100303 as tb1_J100303"
        sqlSTR &= ",tb1.J100304 as tb1_J100304"
        sqlSTR &= ",tb1.J100305 as tb1_J100305"
        sqlSTR &= ",tb1.J100306 as tb1_J100306"
        sqlSTR &= ",tb1.J100307 as tb1_J100307"
        sqlSTR &= ",tb1.J100308 as tb1_J100308"
        sqlSTR &= ",tb1.J100309 as tb1_J100309"
        sqlSTR &= ",tb1.J100310 as tb1_J100310"
        sqlSTR &= ",tb1.J100311 as tb1_J100311"
        sqlSTR &= ",tb1.J100312 as tb1_J100312"
        sqlSTR &= ",tb1.J100313 as tb1_J100313"
        sqlSTR &= ",tb1.J100314 as tb1_J100314"
        sqlSTR &= ",tb1.J100315 as tb1_J100315"
        sqlSTR &= ",tb1.J100401 as tb1_J100401"
        sqlSTR &= ",tb1.J100402 as tb1_J100402"
        sqlSTR &= ",tb1.J100403 as tb1_J100403"
        sqlSTR &= ",tb1.J100404 as tb1_J100404"
        sqlSTR &= ",tb1.J100405 as tb1_J100405"
        sqlSTR &= ",tb1.J100406 as tb1_J100406"
        sqlSTR &= ",tb1.J100407 as tb1_J100407"
        sqlSTR &= ",tb1.J100408 as tb1_J100408"
        sqlSTR &= ",tb1.J100409 as tb1_J100409"
        sqlSTR &= ",tb1.J100410 as tb1_J100410"
        sqlSTR &= ",tb1.J100411 as tb1_J100411"
        sqlSTR &= ",tb1.J100412 as tb1_J100412"
        sqlSTR &= ",tb1.J100413 as tb1_J100413"
        sqlSTR &= ",tb1.J100414 as tb1_J100414"
        sqlSTR &= ",tb1.J100415 as tb1_J100415"
        ' J1040xx also has fifteen columns, and the UPDATE sets it to '' like the groups above.
        sqlSTR &= ",tb1.J104001 as tb1_J104001"
        sqlSTR &= ",tb1.J104002 as tb1_J104002"
        sqlSTR &= ",tb1.J104003 as tb1_J104003"
        sqlSTR &= ",tb1.J104004 as tb1_J104004"
        sqlSTR &= ",tb1.J104005 as tb1_J104005"
        sqlSTR &= ",tb1.J104006 as tb1_J104006"
        sqlSTR &= ",tb1.J104007 as tb1_J104007"
        sqlSTR &= ",tb1.J104008 as tb1_J104008"
        sqlSTR &= ",tb1.J104009 as tb1_J104009"
        sqlSTR &= ",tb1.J104010 as tb1_J104010"
        sqlSTR &= ",tb1.J104011 as tb1_J104011"
        sqlSTR &= ",tb1.J104012 as tb1_J104012"
        sqlSTR &= ",tb1.J104013 as tb1_J104013"
        sqlSTR &= ",tb1.J104014 as tb1_J104014"
        sqlSTR &= ",tb1.J104015 as tb1_J104015"
        ' J1041xx is the first group that the UPDATE sets to the number 0 instead of ''.
        sqlSTR &= ",tb1.J104101 as tb1_J104101"
        sqlSTR &= ",tb1.J104102 as tb1_J104102"
        sqlSTR &= ",tb1.J104103 as tb1_J104103"
        sqlSTR &= ",tb1.J104104 as tb1_J104104"
        sqlSTR &= ",tb1.J104105 as tb1_J104105"
        sqlSTR &= ",tb1.J104106 as tb1_J104106"
        sqlSTR &= ",tb1.J104107 as tb1_J104107"
        sqlSTR &= ",tb1.J104108 as tb1_J104108"
        sqlSTR &= ",tb1.J104109 as tb1_J104109"
        sqlSTR &= ",tb1.J104110 as tb1_J104110"
        sqlSTR &= ",tb1.J104111 as tb1_J104111"
        sqlSTR &= ",tb1.J104112 as tb1_J104112"
        sqlSTR &= ",tb1.J104113 as tb1_J104113"
        sqlSTR &= ",tb1.J104114 as tb1_J104114"
        sqlSTR &= ",tb1.J104115 as tb1_J104115"
        ' J1042xx is fetched here but is missing from the UPDATE's SET list, so its stored values
        ' stay as they are after this method runs.
        sqlSTR &= ",tb1.J104201 as tb1_J104201"
        sqlSTR &= ",tb1.J104202 as tb1_J104202"
        sqlSTR &= ",tb1.J104203 as tb1_J104203"
        sqlSTR &= ",tb1.J104204 as tb1_J104204"
        sqlSTR &= ",tb1.J104205 as tb1_J104205"
        sqlSTR &= ",tb1.J104206 as tb1_J104206"
        sqlSTR &= ",tb1.J104207 as tb1_J104207"
        sqlSTR &= ",tb1.J104208 as tb1_J104208"
        sqlSTR &= ",tb1.J104209 as tb1_J104209"
        sqlSTR &= ",tb1.J104210 as tb1_J104210"
        sqlSTR &= ",tb1.J104211 as tb1_J104211"
        sqlSTR &= ",tb1.J104212 as tb1_J104212"
        sqlSTR &= ",tb1.J104213 as tb1_J104213"
        sqlSTR &= ",tb1.J104214 as tb1_J104214"
        sqlSTR &= ",tb1.J104215 as tb1_J104215"
        ' J1047xx is likewise selected but not set by the UPDATE, so its values also stay as they
        ' are.
        sqlSTR &= ",tb1.J104701 as tb1_J104701"
        sqlSTR &= ",tb1.J104702 as tb1_J104702"
        sqlSTR &= ",tb1.J104703 as tb1_J104703"
        sqlSTR &= ",tb1.J104704 as tb1_J104704"
        sqlSTR &= ",tb1.J104705 as tb1_J104705"
        sqlSTR &= ",tb1.J104706 as tb1_J104706"
        sqlSTR &= ",tb1.J104707 as tb1_J104707"
        sqlSTR &= ",tb1.J104708 as tb1_J104708"
        sqlSTR &= ",tb1.J104709 as tb1_J104709"
        sqlSTR &= ",tb1.J104710 as tb1_J104710"
        sqlSTR &= ",tb1.J104711 as tb1_J104711"
        sqlSTR &= ",tb1.J104712 as tb1_J104712"
        sqlSTR &= ",tb1.J104713 as tb1_J104713"
        sqlSTR &= ",tb1.J104714 as tb1_J104714"
        sqlSTR &= ",tb1.J104715 as tb1_J104715"
        ' J1048xx is the third selected group that the UPDATE leaves unchanged.
        sqlSTR &= ",tb1.J104801 as tb1_J104801"
        sqlSTR &= ",tb1.J104802 as tb1_J104802"
        sqlSTR &= ",tb1.J104803 as tb1_J104803"
        sqlSTR &= ",tb1.J104804 as tb1_J104804"
        sqlSTR &= ",tb1.J104805 as tb1_J104805"
        sqlSTR &= ",tb1.J104806 as tb1_J104806"
        sqlSTR &= ",tb1.J104807 as tb1_J104807"
        sqlSTR &= ",tb1.J104808 as tb1_J104808"
        sqlSTR &= ",tb1.J104809 as tb1_J104809"
        sqlSTR &= ",tb1.J104810 as tb1_J104810"
        sqlSTR &= ",tb1.J104811 as tb1_J104811"
        sqlSTR &= ",tb1.J104812 as tb1_J104812"
        sqlSTR &= ",tb1.J104813 as tb1_J104813"
        sqlSTR &= ",tb1.J104814 as tb1_J104814"
        sqlSTR &= ",tb1.J104815 as tb1_J104815"
        ' J1044xx and J1045xx come after J1048xx in this list, but they are among the groups the
        ' UPDATE zeroes. Their position here has no effect, because values are only ever looked up
        ' by alias.
        sqlSTR &= ",tb1.J104401 as tb1_J104401"
        sqlSTR &= ",tb1.J104402 as tb1_J104402"
        sqlSTR &= ",tb1.J104403 as tb1_J104403"
        sqlSTR &= ",tb1.J104404 as tb1_J104404"
        sqlSTR &= ",tb1.J104405 as tb1_J104405"
        sqlSTR &= ",tb1.J104406 as tb1_J104406"
        sqlSTR &= ",tb1.J104407 as tb1_J104407"
        sqlSTR &= ",tb1.J104408 as tb1_J104408"
        sqlSTR &= ",tb1.J104409 as tb1_J104409"
        sqlSTR &= ",tb1.J104410 as tb1_J104410"
        sqlSTR &= ",tb1.J104411 as tb1_J104411"
        sqlSTR &= ",tb1.J104412 as tb1_J104412"
        sqlSTR &= ",tb1.J104413 as tb1_J104413"
        sqlSTR &= ",tb1.J104414 as tb1_J104414"
        sqlSTR &= ",tb1.J104415 as tb1_J104415"
        sqlSTR &= ",tb1.J104501 as tb1_J104501"
        sqlSTR &= ",tb1.J104502 as tb1_J104502"
        sqlSTR &= ",tb1.J104503 as tb1_J104503"
        sqlSTR &= ",tb1.J104504 as tb1_J104504"
        sqlSTR &= ",tb1.J104505 as tb1_J104505"
        sqlSTR &= ",tb1.J104506 as tb1_J104506"
        sqlSTR &= ",tb1.J104507 as tb1_J104507"
        sqlSTR &= ",tb1.J104508 as tb1_J104508"
        sqlSTR &= ",tb1.J104509 as tb1_J104509"
        sqlSTR &= ",tb1.J104510 as tb1_J104510"
        sqlSTR &= ",tb1.J104511 as tb1_J104511"
        sqlSTR &= ",tb1.J104512 as tb1_J104512"
        sqlSTR &= ",tb1.J104513 as tb1_J104513"
        sqlSTR &= ",tb1.J104514 as tb1_J104514"
        sqlSTR &= ",tb1.J104515 as tb1_J104515"
        ' The J2 groups mirror the J1 groups. J2001xx to J2004xx and J2040xx are set to '',
        ' J2041xx, J2044xx and J2045xx are set to 0, and J2042xx, J2047xx and J2048xx are left
        ' unchanged.
        sqlSTR &= ",tb1.J200101 as tb1_J200101"
        sqlSTR &= ",tb1.J200102 as tb1_J200102"
        sqlSTR &= ",tb1.J200103 as tb1_J200103"
        sqlSTR &= ",tb1.J200104 as tb1_J200104"
        sqlSTR &= ",tb1.J200105 as tb1_J200105"
        sqlSTR &= ",tb1.J200106 as tb1_J200106"
        sqlSTR &= ",tb1.J200107 as tb1_J200107"
        sqlSTR &= ",tb1.J200108 as tb1_J200108"
        sqlSTR &= ",tb1.J200109 as tb1_J200109"
        sqlSTR &= ",tb1.J200110 as tb1_J200110"
        sqlSTR &= ",tb1.J200111 as tb1_J200111"
        sqlSTR &= ",tb1.J200112 as tb1_J200112"
        sqlSTR &= ",tb1.J200113 as tb1_J200113"
        sqlSTR &= ",tb1.J200114 as tb1_J200114"
        sqlSTR &= ",tb1.J200115 as tb1_J200115"
        sqlSTR &= ",tb1.J200201 as tb1_J200201"
        sqlSTR &= ",tb1.J200202 as tb1_J200202"
        sqlSTR &= ",tb1.J200203 as tb1_J200203"
        sqlSTR &= ",tb1.J200204 as tb1_J200204"
        sqlSTR &= ",tb1.J200205 as tb1_J200205"
        sqlSTR &= ",tb1.J200206 as tb1_J200206"
        sqlSTR &= ",tb1.J200207 as tb1_J200207"
        sqlSTR &= ",tb1.J200208 as tb1_J200208"
        sqlSTR &= ",tb1.J200209 as tb1_J200209"
        sqlSTR &= ",tb1.J200210 as tb1_J200210"
        sqlSTR &= ",tb1.J200211 as tb1_J200211"
        sqlSTR &= ",tb1.J200212 as tb1_J200212"
        sqlSTR &= ",tb1.J200213 as tb1_J200213"
        sqlSTR &= ",tb1.J200214 as tb1_J200214"
        sqlSTR &= ",tb1.J200215 as tb1_J200215"
        sqlSTR &= ",tb1.J200301 as tb1_J200301"
        sqlSTR &= ",tb1.J200302 as tb1_J200302"
        sqlSTR &= ",tb1.J200303 as tb1_J200303"
        sqlSTR &= ",tb1.J200304 as tb1_J200304"
        sqlSTR &= ",tb1.J200305 as tb1_J200305"
        sqlSTR &= ",tb1.J200306 as tb1_J200306"
        sqlSTR &= ",tb1.J200307 as tb1_J200307"
        sqlSTR &= ",tb1.J200308 as tb1_J200308"
        sqlSTR &= ",tb1.J200309 as tb1_J200309"
        sqlSTR &= ",tb1.J200310 as tb1_J200310"
        sqlSTR &= ",tb1.J200311 as tb1_J200311"
        sqlSTR &= ",tb1.J200312 as tb1_J200312"
        sqlSTR &= ",tb1.J200313 as tb1_J200313"
        sqlSTR &= ",tb1.J200314 as tb1_J200314"
        sqlSTR &= ",tb1.J200315 as tb1_J200315"
        sqlSTR &= ",tb1.J200401 as tb1_J200401"
        sqlSTR &= ",tb1.J200402 as tb1_J200402"
        sqlSTR &= ",tb1.J200403 as tb1_J200403"
        sqlSTR &= ",tb1.J200404 as tb1_J200404"
        sqlSTR &= ",tb1.J200405 as tb1_J200405"
        sqlSTR &= ",tb1.J200406 as tb1_J200406"
        sqlSTR &= ",tb1.J200407 as tb1_J200407"
        sqlSTR &= ",tb1.J200408 as tb1_J200408"
        sqlSTR &= ",tb1.J200409 as tb1_J200409"
        sqlSTR &= ",tb1.J200410 as tb1_J200410"
        sqlSTR &= ",tb1.J200411 as tb1_J200411"
        sqlSTR &= ",tb1.J200412 as tb1_J200412"
        sqlSTR &= ",tb1.J200413 as tb1_J200413"
        sqlSTR &= ",tb1.J200414 as tb1_J200414"
        sqlSTR &= ",tb1.J200415 as tb1_J200415"
        ' J2040xx is the last group in the J2 block that the UPDATE sets to ''.
        sqlSTR &= ",tb1.J204001 as tb1_J204001"
        sqlSTR &= ",tb1.J204002 as tb1_J204002"
        sqlSTR &= ",tb1.J204003 as tb1_J204003"
        sqlSTR &= ",tb1.J204004 as tb1_J204004"
        sqlSTR &= ",tb1.J204005 as tb1_J204005"
        sqlSTR &= ",tb1.J204006 as tb1_J204006"
        sqlSTR &= ",tb1.J204007 as tb1_J204007"
        sqlSTR &= ",tb1.J204008 as tb1_J204008"
        sqlSTR &= ",tb1.J204009 as tb1_J204009"
        sqlSTR &= ",tb1.J204010 as tb1_J204010"
        sqlSTR &= ",tb1.J204011 as tb1_J204011"
        sqlSTR &= ",tb1.J204012 as tb1_J204012"
        sqlSTR &= ",tb1.J204013 as tb1_J204013"
        sqlSTR &= ",tb1.J204014 as tb1_J204014"
        sqlSTR &= ",tb1.J204015 as tb1_J204015"
        sqlSTR &= ",tb1.J204101 as tb1_J204101"
        sqlSTR &= ",tb1.J204102 as tb1_J204102"
        sqlSTR &= ",tb1.J204103 as tb1_J204103"
        sqlSTR &= ",tb1.J204104 as tb1_J204104"
        sqlSTR &= ",tb1.J204105 as tb1_J204105"
        sqlSTR &= ",tb1.J204106 as tb1_J204106"
        sqlSTR &= ",tb1.J204107 as tb1_J204107"
        sqlSTR &= ",tb1.J204108 as tb1_J204108"
        sqlSTR &= ",tb1.J204109 as tb1_J204109"
        sqlSTR &= ",tb1.J204110 as tb1_J204110"
        sqlSTR &= ",tb1.J204111 as tb1_J204111"
        sqlSTR &= ",tb1.J204112 as tb1_J204112"
        sqlSTR &= ",tb1.J204113 as tb1_J204113"
        sqlSTR &= ",tb1.J204114 as tb1_J204114"
        sqlSTR &= ",tb1.J204115 as tb1_J204115"
        ' J2042xx is not in the SET list, so these values stay as they are, matching J1042xx.
        sqlSTR &= ",tb1.J204201 as tb1_J204201"
        sqlSTR &= ",tb1.J204202 as tb1_J204202"
        sqlSTR &= ",tb1.J204203 as tb1_J204203"
        sqlSTR &= ",tb1.J204204 as tb1_J204204"
        sqlSTR &= ",tb1.J204205 as tb1_J204205"
        sqlSTR &= ",tb1.J204206 as tb1_J204206"
        sqlSTR &= ",tb1.J204207 as tb1_J204207"
        sqlSTR &= ",tb1.J204208 as tb1_J204208"
        sqlSTR &= ",tb1.J204209 as tb1_J204209"
        sqlSTR &= ",tb1.J204210 as tb1_J204210"
        sqlSTR &= ",tb1.J204211 as tb1_J204211"
        sqlSTR &= ",tb1.J204212 as tb1_J204212"
        sqlSTR &= ",tb1.J204213 as tb1_J204213"
        sqlSTR &= ",tb1.J204214 as tb1_J204214"
        sqlSTR &= ",tb1.J204215 as tb1_J204215"
        ' J2047xx and the J2048xx group that follows are also selected without being written, the
        ' same as their J1 counterparts.
        sqlSTR &= ",tb1.J204701 as tb1_J204701"
        sqlSTR &= ",tb1.J204702 as tb1_J204702"
        sqlSTR &= ",tb1.J204703 as tb1_J204703"
        sqlSTR &= ",tb1.J204704 as tb1_J204704"
        sqlSTR &= ",tb1.J204705 as tb1_J204705"
        sqlSTR &= ",tb1.J204706 as tb1_J204706"
        sqlSTR &= ",tb1.J204707 as tb1_J204707"
        sqlSTR &= ",tb1.J204708 as tb1_J204708"
        sqlSTR &= ",tb1.J204709 as tb1_J204709"
        sqlSTR &= ",tb1.J204710 as tb1_J204710"
        sqlSTR &= ",tb1.J204711 as tb1_J204711"
        sqlSTR &= ",tb1.J204712 as tb1_J204712"
        sqlSTR &= ",tb1.J204713 as tb1_J204713"
        sqlSTR &= ",tb1.J204714 as tb1_J204714"
        sqlSTR &= ",tb1.J204715 as tb1_J204715"
        sqlSTR &= ",tb1.J204801 as tb1_J204801"
        sqlSTR &= ",tb1.J204802 as tb1_J204802"
        sqlSTR &= ",tb1.J204803 as tb1_J204803"
        sqlSTR &= ",tb1.J204804 as tb1_J204804"
        sqlSTR &= ",tb1.J204805 as tb1_J204805"
        sqlSTR &= ",tb1.J204806 as tb1_J204806"
        sqlSTR &= ",tb1.J204807 as tb1_J204807"
        sqlSTR &= ",tb1.J204808 as tb1_J204808"
        sqlSTR &= ",tb1.J204809 as tb1_J204809"
        sqlSTR &= ",tb1.J204810 as tb1_J204810"
        sqlSTR &= ",tb1.J204811 as tb1_J204811"
        sqlSTR &= ",tb1.J204812 as tb1_J204812"
        sqlSTR &= ",tb1.J204813 as tb1_J204813"
        sqlSTR &= ",tb1.J204814 as tb1_J204814"
        sqlSTR &= ",tb1.J204815 as tb1_J204815"
        ' J2044xx and J2045xx are zeroed by the UPDATE, like the numbered J1 groups with the same
        ' suffixes.
        sqlSTR &= ",tb1.J204401 as tb1_J204401"
        sqlSTR &= ",tb1.J204402 as tb1_J204402"
        sqlSTR &= ",tb1.J204403 as tb1_J204403"
        sqlSTR &= ",tb1.J204404 as tb1_J204404"
        sqlSTR &= ",tb1.J204405 as tb1_J204405"
        sqlSTR &= ",tb1.J204406 as tb1_J204406"
        sqlSTR &= ",tb1.J204407 as tb1_J204407"
        sqlSTR &= ",tb1.J204408 as tb1_J204408"
        sqlSTR &= ",tb1.J204409 as tb1_J204409"
        sqlSTR &= ",tb1.J204410 as tb1_J204410"
        sqlSTR &= ",tb1.J204411 as tb1_J204411"
        sqlSTR &= ",tb1.J204412 as tb1_J204412"
        sqlSTR &= ",tb1.J204413 as tb1_J204413"
        sqlSTR &= ",tb1.J204414 as tb1_J204414"
        sqlSTR &= ",tb1.J204415 as tb1_J204415"
        sqlSTR &= ",tb1.J204501 as tb1_J204501"
        sqlSTR &= ",tb1.J204502 as tb1_J204502"
        sqlSTR &= ",tb1.J204503 as tb1_J204503"
        sqlSTR &= ",tb1.J204504 as tb1_J204504"
        sqlSTR &= ",tb1.J204505 as tb1_J204505"
        sqlSTR &= ",tb1.J204506 as tb1_J204506"
        sqlSTR &= ",tb1.J204507 as tb1_J204507"
        sqlSTR &= ",tb1.J204508 as tb1_J204508"
        sqlSTR &= ",tb1.J204509 as tb1_J204509"
        sqlSTR &= ",tb1.J204510 as tb1_J204510"
        sqlSTR &= ",tb1.J204511 as tb1_J204511"
        sqlSTR &= ",tb1.J204512 as tb1_J204512"
        sqlSTR &= ",tb1.J204513 as tb1_J204513"
        sqlSTR &= ",tb1.J204514 as tb1_J204514"
        sqlSTR &= ",tb1.J204515 as tb1_J204515"
        ' JISY07001 is both the table read here and the table the loop updates, with no alias in
        ' the UPDATE. The rows are matched between the two statements only by PKSEQ.
        sqlSTR &= " from JISY07001 as tb1"

        ' NENDO is compared as a quoted string, while TCD and HCD are compared as unquoted
        ' numbers. The OR picks the mode: the constant test gikbn1 = 0 or gikbn1 = 1 turns one
        ' branch off. Example: gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 150 gives "(tb1.HCD = 150 and 0 = 0)
        ' or (... and 0= 1)", which keeps only HCD 150 rows. With gikbn1 = 1, a row with no
        ' matching 保険者マスタ entry makes the subquery NULL, so the row is skipped. The HCD range and
        ' DIV = 04 then narrow both modes, so an insurer number of 350 matches nothing.
        sqlSTR &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  " & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and  " _
                & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString() & " = 0) or ( " _
                & "(select SEL from 保険者マスタ where  TCD = tb1.TCD " _
                & " and  " & "HCD = tb1.HCD)  = 1 " _
                & " and   " _
                & gikbn1.ToString() & "= 1)) " _
                & " and  " & "tb1.HCD between 001 and 299 " _
                & " and  " & "tb1.DIV = 04 "
        ' The Try covers both the SELECT and every UPDATE. A failure at any row stops the loop at
        ' that row; nothing in this method undoes the rows already updated before it.
        Try
            'SQL文の実行(SELECT)
            myReader = db.ExecuteSql2(sqlSTR)

            'データの取得
            If myReader.HasRows Then

                'データの取得
                Do While myReader.Read

                    ' The statement is rebuilt from scratch for each row. Every copy is identical
                    ' except for the PKSEQ value appended at the end.
                    Dim sqlUpd As String
                    ' The SET list is built piece by piece. The first assignment has no leading
                    ' comma and each later one begins with a comma, so inserting or removing a
                    ' column must keep that pattern.
                    sqlUpd = "UPDATE JISY07001 SET "

                    ' J1001xx to J1004xx are written as empty strings, matching the sixty columns
                    ' selected for these groups.
                    sqlUpd &= " J100101 = ''"
                    sqlUpd &= ",J100102 = ''"
                    sqlUpd &= ",J100103 = ''"
                    sqlUpd &= ",J100104 = ''"
                    sqlUpd &= ",J100105 = ''"
                    sqlUpd &= ",J100106 = ''"
                    sqlUpd &= ",J100107 = ''"
                    sqlUpd &= ",J100108 = ''"
                    sqlUpd &= ",J100109 = ''"
                    sqlUpd &= ",J100110 = ''"
                    sqlUpd &= ",J100111 = ''"
                    sqlUpd &= ",J100112 = ''"
                    sqlUpd &= ",J100113 = ''"
                    sqlUpd &= ",J100114 = ''"
                    sqlUpd &= ",J100115 = ''"
                    sqlUpd &= ",J100201 = ''"
                    sqlUpd &= ",J100202 = ''"
                    sqlUpd &= ",J100203 = ''"
                    sqlUpd &= ",J100204 = ''"
                    sqlUpd &= ",J100205 = ''"
                    sqlUpd &= ",J100206 = ''"
                    sqlUpd &= ",J100207 = ''"
                    sqlUpd &= ",J100208 = ''"
                    sqlUpd &= ",J100209 = ''"
                    sqlUpd &= ",J100210 = ''"
                    sqlUpd &= ",J100211 = ''"
                    sqlUpd &= ",J100212 = ''"
                    sqlUpd &= ",J100213 = ''"
                    sqlUpd &= ",J100214 = ''"
                    sqlUpd &= ",J100215 = ''"
                    sqlUpd &= ",J100301 = ''"
                    sqlUpd &= ",J100302 = ''"
                    sqlUpd &= ",J100303 = ''"
                    sqlUpd &= ",J100304 = ''"
                    sqlUpd &= ",J100305 = ''"
                    sqlUpd &= ",J100306 = ''"
                    sqlUpd &= ",J100307 = ''"
                    sqlUpd &= ",J100308 = ''"
                    sqlUpd &= ",J100309 = ''"
                    sqlUpd &= ",J100310 = ''"
                    sqlUpd &= ",J100311 = ''"
                    sqlUpd &= ",J100312 = ''"
                    sqlUpd &= ",J100313 = ''"
                    sqlUpd &= ",J100314 = ''"
                    sqlUpd &= ",J100315 = ''"
                    sqlUpd &= ",J100401 = ''"
                    sqlUpd &= ",J100402 = ''"
                    sqlUpd &= ",J100403 = ''"
                    sqlUpd &= ",J100404 = ''"
                    sqlUpd &= ",J100405 = ''"
                    sqlUpd &= ",J100406 = ''"
                    sqlUpd &= ",J100407 = ''"
                    sqlUpd &= ",J100408 = ''"
                    sqlUpd &= ",J100409 = ''"
                    sqlUpd &= ",J100410 = ''"
                    sqlUpd &= ",J100411 = ''"
                    sqlUpd &= ",J100412 = ''"
                    sqlUpd &= ",J100413 = ''"
                    sqlUpd &= ",J100414 = ''"
                    sqlUpd &= ",J100415 = ''"
                    ' J1040xx is cleared to '' as well, which ends the J1 groups written as
                    ' strings.
                    sqlUpd &= ",J104001 = ''"
                    sqlUpd &= ",J104002 = ''"
                    sqlUpd &= ",J104003 = ''"
                    sqlUpd &= ",J104004 = ''"
                    sqlUpd &= ",J104005 = ''"
                    sqlUpd &= ",J104006 = ''"
                    sqlUpd &= ",J104007 = ''"
                    sqlUpd &= ",J104008 = ''"
                    sqlUpd &= ",J104009 = ''"
                    sqlUpd &= ",J104010 = ''"
                    sqlUpd &= ",J104011 = ''"
                    sqlUpd &= ",J104012 = ''"
                    sqlUpd &= ",J104013 = ''"
                    sqlUpd &= ",J104014 = ''"
                    sqlUpd &= ",J104015 = ''"
                    ' Concatenating the integer 0 puts the text 0 into the SQL. This and the
                    ' following numeric groups are therefore stored as a number, not as a quoted
                    ' empty string.
                    sqlUpd &= ",J104101 =  " & 0
                    sqlUpd &= ",J104102 =  " & 0
                    sqlUpd &= ",J104103 =  " & 0
                    sqlUpd &= ",J104104 =  " & 0
                    sqlUpd &= ",J104105 =  " & 0
                    sqlUpd &= ",J104106 =  " & 0
                    sqlUpd &= ",J104107 =  " & 0
                    sqlUpd &= ",J104108 =  " & 0
                    sqlUpd &= ",J104109 =  " & 0
                    sqlUpd &= ",J104110 =  " & 0
                    sqlUpd &= ",J104111 =  " & 0
                    sqlUpd &= ",J104112 =  " & 0
                    sqlUpd &= ",J104113 =  " & 0
                    sqlUpd &= ",J104114 =  " & 0
                    sqlUpd &= ",J104115 =  " & 0
                    ' J1044xx comes straight after J1041xx here. J1042xx, J1047xx and J1048xx are
                    ' not assigned anywhere in this statement.
                    sqlUpd &= ",J104401 =  " & 0
                    sqlUpd &= ",J104402 =  " & 0
                    sqlUpd &= ",J104403 =  " & 0
                    sqlUpd &= ",J104404 =  " & 0
                    sqlUpd &= ",J104405 =  " & 0
                    sqlUpd &= ",J104406 =  " & 0
                    sqlUpd &= ",J104407 =  " & 0
                    sqlUpd &= ",J104408 =  " & 0
                    sqlUpd &= ",J104409 =  " & 0
                    sqlUpd &= ",J104410 =  " & 0
                    sqlUpd &= ",J104411 =  " & 0
                    sqlUpd &= ",J104412 =  " & 0
                    sqlUpd &= ",J104413 =  " & 0
                    sqlUpd &= ",J104414 =  " & 0
                    sqlUpd &= ",J104415 =  " & 0
                    ' J1045xx is the last J1 group zeroed.
                    sqlUpd &= ",J104501 =  " & 0
                    sqlUpd &= ",J104502 =  " & 0
                    sqlUpd &= ",J104503 =  " & 0
                    sqlUpd &= ",J104504 =  " & 0
                    sqlUpd &= ",J104505 =  " & 0
                    sqlUpd &= ",J104506 =  " & 0
                    sqlUpd &= ",J104507 =  " & 0
                    sqlUpd &= ",J104508 =  " & 0
                    sqlUpd &= ",J104509 =  " & 0
                    sqlUpd &= ",J104510 =  " & 0
                    sqlUpd &= ",J104511 =  " & 0
                    sqlUpd &= ",J104512 =  " & 0
                    sqlUpd &= ",J104513 =  " & 0
                    sqlUpd &= ",J104514 =  " & 0
                    sqlUpd &= ",J104515 =  " & 0
                    ' The J2 block repeats the J1 pattern. Groups 01 to 04 and 40 are set to '',
                    ' and groups 41, 44 and 45 are set to 0.
                    sqlUpd &= ",J200101 = ''"
                    sqlUpd &= ",J200102 = ''"
                    sqlUpd &= ",J200103 = ''"
                    sqlUpd &= ",J200104 = ''"
                    sqlUpd &= ",J200105 = ''"
                    sqlUpd &= ",J200106 = ''"
                    sqlUpd &= ",J200107 = ''"
                    sqlUpd &= ",J200108 = ''"
                    sqlUpd &= ",J200109 = ''"
                    sqlUpd &= ",J200110 = ''"
                    sqlUpd &= ",J200111 = ''"
                    sqlUpd &= ",J200112 = ''"
                    sqlUpd &= ",J200113 = ''"
                    sqlUpd &= ",J200114 = ''"
                    sqlUpd &= ",J200115 = ''"
                    sqlUpd &= ",J200201 = ''"
                    sqlUpd &= ",J200202 = ''"
                    sqlUpd &= ",J200203 = ''"
                    sqlUpd &= ",J200204 = ''"
                    sqlUpd &= ",J200205 = ''"
                    sqlUpd &= ",J200206 = ''"
                    sqlUpd &= ",J200207 = ''"
                    sqlUpd &= ",J200208 = ''"
                    sqlUpd &= ",J200209 = ''"
                    sqlUpd &= ",J200210 = ''"
                    sqlUpd &= ",J200211 = ''"
                    sqlUpd &= ",J200212 = ''"
                    sqlUpd &= ",J200213 = ''"
                    sqlUpd &= ",J200214 = ''"
                    sqlUpd &= ",J200215 = ''"
                    sqlUpd &= ",J200301 = ''"
                    sqlUpd &= ",J200302 = ''"
                    sqlUpd &= ",J200303 = ''"
                    sqlUpd &= ",J200304 = ''"
                    sqlUpd &= ",J200305 = ''"
                    sqlUpd &= ",J200306 = ''"
                    sqlUpd &= ",J200307 = ''"
                    sqlUpd &= ",J200308 = ''"
                    sqlUpd &= ",J200309 = ''"
                    sqlUpd &= ",J200310 = ''"
                    sqlUpd &= ",J200311 = ''"
                    sqlUpd &= ",J200312 = ''"
                    sqlUpd &= ",J200313 = ''"
                    sqlUpd &= ",J200314 = ''"
                    sqlUpd &= ",J200315 = ''"
                    sqlUpd &= ",J200401 = ''"
                    sqlUpd &= ",J200402 = ''"
                    sqlUpd &= ",J200403 = ''"
                    sqlUpd &= ",J200404 = ''"
                    sqlUpd &= ",J200405 = ''"
                    sqlUpd &= ",J200406 = ''"
                    sqlUpd &= ",J200407 = ''"
                    sqlUpd &= ",J200408 = ''"
                    sqlUpd &= ",J200409 = ''"
                    sqlUpd &= ",J200410 = ''"
                    sqlUpd &= ",J200411 = ''"
                    sqlUpd &= ",J200412 = ''"
                    sqlUpd &= ",J200413 = ''"
                    sqlUpd &= ",J200414 = ''"
                    sqlUpd &= ",J200415 = ''"
                    ' J2040xx is cleared to '', ending the J2 string groups.
                    sqlUpd &= ",J204001 = ''"
                    sqlUpd &= ",J204002 = ''"
                    sqlUpd &= ",J204003 = ''"
                    sqlUpd &= ",J204004 = ''"
                    sqlUpd &= ",J204005 = ''"
                    sqlUpd &= ",J204006 = ''"
                    sqlUpd &= ",J204007 = ''"
                    sqlUpd &= ",J204008 = ''"
                    sqlUpd &= ",J204009 = ''"
                    sqlUpd &= ",J204010 = ''"
                    sqlUpd &= ",J204011 = ''"
                    sqlUpd &= ",J204012 = ''"
                    sqlUpd &= ",J204013 = ''"
                    sqlUpd &= ",J204014 = ''"
                    sqlUpd &= ",J204015 = ''"
                    ' J2041xx is zeroed, like J1041xx.
                    sqlUpd &= ",J204101 =  " & 0
                    sqlUpd &= ",J204102 =  " & 0
                    sqlUpd &= ",J204103 =  " & 0
                    sqlUpd &= ",J204104 =  " & 0
                    sqlUpd &= ",J204105 =  " & 0
                    sqlUpd &= ",J204106 =  " & 0
                    sqlUpd &= ",J204107 =  " & 0
                    sqlUpd &= ",J204108 =  " & 0
                    sqlUpd &= ",J204109 =  " & 0
                    sqlUpd &= ",J204110 =  " & 0
                    sqlUpd &= ",J204111 =  " & 0
                    sqlUpd &= ",J204112 =  " & 0
                    sqlUpd &= ",J204113 =  " & 0
                    sqlUpd &= ",J204114 =  " & 0
                    sqlUpd &= ",J204115 =  " & 0
                    ' J2044xx follows J2041xx directly. J2042xx, J2047xx and J2048xx keep their
                    ' values, as in the J1 block.
                    sqlUpd &= ",J204401 =  " & 0
                    sqlUpd &= ",J204402 =  " & 0
                    sqlUpd &= ",J204403 =  " & 0
                    sqlUpd &= ",J204404 =  " & 0
                    sqlUpd &= ",J204405 =  " & 0
                    sqlUpd &= ",J204406 =  " & 0
                    sqlUpd &= ",J204407 =  " & 0
                    sqlUpd &= ",J204408 =  " & 0
                    sqlUpd &= ",J204409 =  " & 0
                    sqlUpd &= ",J204410 =  " & 0
                    sqlUpd &= ",J204411 =  " & 0
                    sqlUpd &= ",J204412 =  " & 0
                    sqlUpd &= ",J204413 =  " & 0
                    sqlUpd &= ",J204414 =  " & 0
                    sqlUpd &= ",J204415 =  " & 0
                    ' J2045xx is the last numbered group zeroed.
                    sqlUpd &= ",J204501 =  " & 0
                    sqlUpd &= ",J204502 =  " & 0
                    sqlUpd &= ",J204503 =  " & 0
                    sqlUpd &= ",J204504 =  " & 0
                    sqlUpd &= ",J204505 =  " & 0
                    sqlUpd &= ",J204506 =  " & 0
                    sqlUpd &= ",J204507 =  " & 0
                    sqlUpd &= ",J204508 =  " & 0
                    sqlUpd &= ",J204509 =  " & 0
                    sqlUpd &= ",J204510 =  " & 0
                    sqlUpd &= ",J204511 =  " & 0
                    sqlUpd &= ",J204512 =  " & 0
                    sqlUpd &= ",J204513 =  " & 0
                    sqlUpd &= ",J204514 =  " & 0
                    sqlUpd &= ",J204515 =  " & 0
                    ' SEL is reset to 0 on the JISY07001 row itself. The SEL read in the WHERE
                    ' subquery belongs to 保険者マスタ and is not changed here.
                    sqlUpd &= ",SEL =  " & 0

                    'SQL文のＷＨＥＲＥ句に与えられた値を変換する
                    sqlUpd += " where " _
                           & "PKSEQ = " & myReader("tb1_PKSEQ") _
                           & ";"

                    ' Each row's UPDATE runs right away, while myReader is still positioned on
                    ' that row and the loop has not finished reading.
                    db.ExecuteSql(sqlUpd)
                Loop

            End If

            ' This line is reached only after the reader is exhausted. An empty result skips the
            ' loop and still gets here, so no matching rows still counts as success.
            blnRtn = True

        Catch oExcept As Exception

            ' Rethrows with the method name in front of the original message and keeps the
            ' original exception as InnerException, so callers can see both where the error came
            ' from and what the database reported.
            Throw New Exception("J06001Z更CL1 " & oExcept.Message, oExcept)

        Finally

            ' Disposes the reader on both success and failure. The Nothing check covers the case
            ' where ExecuteSql2 threw before the reader was assigned.
            If myReader IsNot Nothing Then myReader.Dispose()

        End Try

        ' Only the normal path reaches this Return, because the Catch block always throws, so the
        ' caller receives True whenever a value comes back.
        Return blnRtn

    End Function

End Class
