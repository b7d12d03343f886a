' Clears the statistics of JISY07001 rows for one year and one prefecture, either for one insurer
' or for every insurer the master marks. J06002更CL1 builds a select from the shared values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and its gikbn1 argument, runs it through db.ExecuteSql2, and
' walks the reader, sending one UPDATE per row through db.ExecuteSql. Those shared values and db
' must be set before the call, because the method reads them without checking them. The select and
' the update list their columns separately, so a group is cleared only if the UPDATE names it.
Option Strict Off


Partial Public Class ClsKousin


    ''' <summary>
    ''' Clears the statistics columns of every JISY07001 row that matches the fiscal year in gﾈﾝﾄﾞ,
    ''' the prefecture in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, an insurer number from 1 to 299 and DIV 1. gikbn1 chooses
    ''' the insurers. 0 means only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. 1 means every insurer whose 保険者マスタ row has SEL = 1.
    ''' Any other value matches no row, so nothing changes.
    ''' </summary>
    Public Function J06002更CL1(ByVal gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader
        ' before an error.
        Dim MyRead As Odbc.OdbcDataReader = Nothing
        ' Holds the select text. It is built in full before the Try, so the filter values are read
        ' from the shared fields once and are not read again while rows are processed.
        Dim MySql As String
        ' Holds one UPDATE statement at a time. It is used only inside the loop, and each reader
        ' row assigns it anew.
        Dim sql As String

        'ＳＱＬ，ＤＢ接続定義
        MySql = "select "
        ' Only tb1_PKSEQ is read back from the result. The other selected columns, including TUKI
        ' and all statistics, are never used. This alias must keep the same name the update loop
        ' reads.
        MySql = MySql & " tb1.PKSEQ as tb1_PKSEQ"
        ' The where clause fixes NENDO, TCD and DIV to one value for every returned row, and HCD
        ' too when gikbn1 is 0. TUKI, CHKKEY and PKSEQ can differ from row to row, and PKSEQ is
        ' what tells the rows apart in the update.
        MySql = MySql & ",tb1.NENDO as tb1_NENDO"
        MySql = MySql & ",tb1.TUKI as tb1_TUKI"
        MySql = MySql & ",tb1.TCD as tb1_TCD"
        MySql = MySql & ",tb1.HCD as tb1_HCD"
        MySql = MySql & ",tb1.DIV as tb1_DIV"
        ' The UPDATE never sets CHKKEY or any of the key columns, so a cleared row keeps its
        ' identity and matches this select again. A second run clears the same rows to the same
        ' constant values, which leaves the table as the first run did.
        MySql = MySql & ",tb1.CHKKEY as tb1_CHKKEY"
        ' Each statistics group has fifteen columns, suffix 01 to 15. J1 and J2 each list eleven
        ' groups, so the query returns 2 × 11 × 15 = 330 statistics columns besides the seven key
        ' columns.
        MySql = MySql & ",tb1.J100101 as tb1_J100101"
        MySql = MySql & ",tb1.J100102 as tb1_J100102"
        MySql = MySql & ",tb1.J100103 as tb1_J100103"
        MySql = MySql & ",tb1.J100104 as tb1_J100104"
        MySql = MySql & ",tb1.J100105 as tb1_J100105"
        MySql = MySql & ",tb1.J100106 as tb1_J100106"
        MySql = MySql & ",tb1.J100107 as tb1_J100107"
        MySql = MySql & ",tb1.J100108 as tb1_J100108"
        MySql = MySql & ",tb1.J100109 as tb1_J100109"
        MySql = MySql & ",tb1.J100110 as tb1_J100110"
        MySql = MySql & ",tb1.J100111 as tb1_J100111"
        MySql = MySql & ",tb1.J100112 as tb1_J100112"
        MySql = MySql & ",tb1.J100113 as tb1_J100113"
        MySql = MySql & ",tb1.J100114 as tb1_J100114"
        MySql = MySql & ",tb1.J100115 as tb1_J100115"
        ' Every column named in this list must exist in JISY07001. One wrong name makes the whole
        ' select fail before the loop starts, so no row is cleared, even when the bad name is in a
        ' group the update never touches.
        MySql = MySql & ",tb1.J100201 as tb1_J100201"
        MySql = MySql & ",tb1.J100202 as tb1_J100202"
        MySql = MySql & ",tb1.J100203 as tb1_J100203"
        MySql = MySql & ",tb1.J100204 as tb1_J100204"
        MySql = MySql & ",tb1.J100205 as tb1_J100205"
        MySql = MySql & ",tb1.J100206 as tb1_J100206"
        MySql = MySql & ",tb1.J100207 as tb1_J100207"
        MySql = MySql & ",tb1.J100208 as tb1_J100208"
        MySql = MySql & ",tb1.J100209 as tb1_J100209"
        MySql = MySql & ",tb1.J100210 as tb1_J100210"
        MySql = MySql & ",tb1.J100211 as tb1_J100211"
        MySql = MySql & ",tb1.J100212 as tb1_J100212"
        MySql = MySql & ",tb1.J100213 as tb1_J100213"
        MySql = MySql & ",tb1.J100214 as tb1_J100214"
        MySql = MySql & ",tb1.J100215 as tb1_J100215"
        ' Each alias is tb1_ followed by the column name. The loop looks up only tb1_PKSEQ, so
        ' renaming any of these statistics aliases has no effect on which rows or columns are
        ' cleared.
        MySql = MySql & ",tb1.J100301 as tb1_J100301"
        MySql = MySql & ",tb1.J100302 as tb1_J100302"
        MySql = MySql & ",tb1.J100303 as tb1_J100303"
        MySql = MySql & ",tb1.J100304 as tb1_J100304"
        MySql = MySql & ",tb1.J100305 as tb1_J100305"
        MySql = MySql & ",tb1.J100306 as tb1_J100306"
        MySql = MySql & ",tb1.J100307 as tb1_J100307"
        MySql = MySql & ",tb1.J100308 as tb1_J100308"
        MySql = MySql & ",tb1.J100309 as tb1_J100309"
        MySql = MySql & ",tb1.J100310 as tb1_J100310"
        MySql = MySql & ",tb1.J100311 as tb1_J100311"
        MySql = MySql & ",tb1.J100312 as tb1_J100312"
        MySql = MySql & ",tb1.J100313 as tb1_J100313"
        MySql = MySql & ",tb1.J100314 as tb1_J100314"
        MySql = MySql & ",tb1.J100315 as tb1_J100315"
        MySql = MySql & ",tb1.J100401 as tb1_J100401"
        MySql = MySql & ",tb1.J100402 as tb1_J100402"
        MySql = MySql & ",tb1.J100403 as tb1_J100403"
        MySql = MySql & ",tb1.J100404 as tb1_J100404"
        MySql = MySql & ",tb1.J100405 as tb1_J100405"
        MySql = MySql & ",tb1.J100406 as tb1_J100406"
        MySql = MySql & ",tb1.J100407 as tb1_J100407"
        MySql = MySql & ",tb1.J100408 as tb1_J100408"
        MySql = MySql & ",tb1.J100409 as tb1_J100409"
        MySql = MySql & ",tb1.J100410 as tb1_J100410"
        MySql = MySql & ",tb1.J100411 as tb1_J100411"
        MySql = MySql & ",tb1.J100412 as tb1_J100412"
        MySql = MySql & ",tb1.J100413 as tb1_J100413"
        MySql = MySql & ",tb1.J100414 as tb1_J100414"
        MySql = MySql & ",tb1.J100415 as tb1_J100415"
        ' The numbering jumps here from the 100x groups to the 104x groups. Of the seven 104x
        ' groups this select lists for J1, the update writes four: 1040, 1041, 1044 and 1045.
        MySql = MySql & ",tb1.J104001 as tb1_J104001"
        MySql = MySql & ",tb1.J104002 as tb1_J104002"
        MySql = MySql & ",tb1.J104003 as tb1_J104003"
        MySql = MySql & ",tb1.J104004 as tb1_J104004"
        MySql = MySql & ",tb1.J104005 as tb1_J104005"
        MySql = MySql & ",tb1.J104006 as tb1_J104006"
        MySql = MySql & ",tb1.J104007 as tb1_J104007"
        MySql = MySql & ",tb1.J104008 as tb1_J104008"
        MySql = MySql & ",tb1.J104009 as tb1_J104009"
        MySql = MySql & ",tb1.J104010 as tb1_J104010"
        MySql = MySql & ",tb1.J104011 as tb1_J104011"
        MySql = MySql & ",tb1.J104012 as tb1_J104012"
        MySql = MySql & ",tb1.J104013 as tb1_J104013"
        MySql = MySql & ",tb1.J104014 as tb1_J104014"
        MySql = MySql & ",tb1.J104015 as tb1_J104015"
        ' The reader is only queried by alias, so the order of this list has no effect. 1041
        ' appears here before 1042, 1047 and 1048, and 1044 and 1045 come after them.
        MySql = MySql & ",tb1.J104101 as tb1_J104101"
        MySql = MySql & ",tb1.J104102 as tb1_J104102"
        MySql = MySql & ",tb1.J104103 as tb1_J104103"
        MySql = MySql & ",tb1.J104104 as tb1_J104104"
        MySql = MySql & ",tb1.J104105 as tb1_J104105"
        MySql = MySql & ",tb1.J104106 as tb1_J104106"
        MySql = MySql & ",tb1.J104107 as tb1_J104107"
        MySql = MySql & ",tb1.J104108 as tb1_J104108"
        MySql = MySql & ",tb1.J104109 as tb1_J104109"
        MySql = MySql & ",tb1.J104110 as tb1_J104110"
        MySql = MySql & ",tb1.J104111 as tb1_J104111"
        MySql = MySql & ",tb1.J104112 as tb1_J104112"
        MySql = MySql & ",tb1.J104113 as tb1_J104113"
        MySql = MySql & ",tb1.J104114 as tb1_J104114"
        MySql = MySql & ",tb1.J104115 as tb1_J104115"
        ' The 1042 group is read here but left out of the update, so its values survive the clear.
        ' The same holds for 1047 and 1048, and for their J20 counterparts.
        MySql = MySql & ",tb1.J104201 as tb1_J104201"
        MySql = MySql & ",tb1.J104202 as tb1_J104202"
        MySql = MySql & ",tb1.J104203 as tb1_J104203"
        MySql = MySql & ",tb1.J104204 as tb1_J104204"
        MySql = MySql & ",tb1.J104205 as tb1_J104205"
        MySql = MySql & ",tb1.J104206 as tb1_J104206"
        MySql = MySql & ",tb1.J104207 as tb1_J104207"
        MySql = MySql & ",tb1.J104208 as tb1_J104208"
        MySql = MySql & ",tb1.J104209 as tb1_J104209"
        MySql = MySql & ",tb1.J104210 as tb1_J104210"
        MySql = MySql & ",tb1.J104211 as tb1_J104211"
        MySql = MySql & ",tb1.J104212 as tb1_J104212"
        MySql = MySql & ",tb1.J104213 as tb1_J104213"
        MySql = MySql & ",tb1.J104214 as tb1_J104214"
        MySql = MySql & ",tb1.J104215 as tb1_J104215"
        ' 1047 and 1048 sit before 1044 and 1045 in this list even though their numbers are
        ' higher. When comparing this list with the SET list below, match by group number, not by
        ' position.
        MySql = MySql & ",tb1.J104701 as tb1_J104701"
        MySql = MySql & ",tb1.J104702 as tb1_J104702"
        MySql = MySql & ",tb1.J104703 as tb1_J104703"
        MySql = MySql & ",tb1.J104704 as tb1_J104704"
        MySql = MySql & ",tb1.J104705 as tb1_J104705"
        MySql = MySql & ",tb1.J104706 as tb1_J104706"
        MySql = MySql & ",tb1.J104707 as tb1_J104707"
        MySql = MySql & ",tb1.J104708 as tb1_J104708"
        MySql = MySql & ",tb1.J104709 as tb1_J104709"
        MySql = MySql & ",tb1.J104710 as tb1_J104710"
        MySql = MySql & ",tb1.J104711 as tb1_J104711"
        MySql = MySql & ",tb1.J104712 as tb1_J104712"
        MySql = MySql & ",tb1.J104713 as tb1_J104713"
        MySql = MySql & ",tb1.J104714 as tb1_J104714"
        MySql = MySql & ",tb1.J104715 as tb1_J104715"
        MySql = MySql & ",tb1.J104801 as tb1_J104801"
        MySql = MySql & ",tb1.J104802 as tb1_J104802"
        MySql = MySql & ",tb1.J104803 as tb1_J104803"
        MySql = MySql & ",tb1.J104804 as tb1_J104804"
        MySql = MySql & ",tb1.J104805 as tb1_J104805"
        MySql = MySql & ",tb1.J104806 as tb1_J104806"
        MySql = MySql & ",tb1.J104807 as tb1_J104807"
        MySql = MySql & ",tb1.J104808 as tb1_J104808"
        MySql = MySql & ",tb1.J104809 as tb1_J104809"
        MySql = MySql & ",tb1.J104810 as tb1_J104810"
        MySql = MySql & ",tb1.J104811 as tb1_J104811"
        MySql = MySql & ",tb1.J104812 as tb1_J104812"
        MySql = MySql & ",tb1.J104813 as tb1_J104813"
        MySql = MySql & ",tb1.J104814 as tb1_J104814"
        MySql = MySql & ",tb1.J104815 as tb1_J104815"
        ' 1044 and 1045 close the J1 block, giving the eleven J1 groups. The J2 block that follows
        ' starts again at group 01.
        MySql = MySql & ",tb1.J104401 as tb1_J104401"
        MySql = MySql & ",tb1.J104402 as tb1_J104402"
        MySql = MySql & ",tb1.J104403 as tb1_J104403"
        MySql = MySql & ",tb1.J104404 as tb1_J104404"
        MySql = MySql & ",tb1.J104405 as tb1_J104405"
        MySql = MySql & ",tb1.J104406 as tb1_J104406"
        MySql = MySql & ",tb1.J104407 as tb1_J104407"
        MySql = MySql & ",tb1.J104408 as tb1_J104408"
        MySql = MySql & ",tb1.J104409 as tb1_J104409"
        MySql = MySql & ",tb1.J104410 as tb1_J104410"
        MySql = MySql & ",tb1.J104411 as tb1_J104411"
        MySql = MySql & ",tb1.J104412 as tb1_J104412"
        MySql = MySql & ",tb1.J104413 as tb1_J104413"
        MySql = MySql & ",tb1.J104414 as tb1_J104414"
        MySql = MySql & ",tb1.J104415 as tb1_J104415"
        MySql = MySql & ",tb1.J104501 as tb1_J104501"
        MySql = MySql & ",tb1.J104502 as tb1_J104502"
        MySql = MySql & ",tb1.J104503 as tb1_J104503"
        MySql = MySql & ",tb1.J104504 as tb1_J104504"
        MySql = MySql & ",tb1.J104505 as tb1_J104505"
        MySql = MySql & ",tb1.J104506 as tb1_J104506"
        MySql = MySql & ",tb1.J104507 as tb1_J104507"
        MySql = MySql & ",tb1.J104508 as tb1_J104508"
        MySql = MySql & ",tb1.J104509 as tb1_J104509"
        MySql = MySql & ",tb1.J104510 as tb1_J104510"
        MySql = MySql & ",tb1.J104511 as tb1_J104511"
        MySql = MySql & ",tb1.J104512 as tb1_J104512"
        MySql = MySql & ",tb1.J104513 as tb1_J104513"
        MySql = MySql & ",tb1.J104514 as tb1_J104514"
        MySql = MySql & ",tb1.J104515 as tb1_J104515"
        ' The J2 block lists the same eleven groups in the same order as J1.
        MySql = MySql & ",tb1.J200101 as tb1_J200101"
        MySql = MySql & ",tb1.J200102 as tb1_J200102"
        MySql = MySql & ",tb1.J200103 as tb1_J200103"
        MySql = MySql & ",tb1.J200104 as tb1_J200104"
        MySql = MySql & ",tb1.J200105 as tb1_J200105"
        MySql = MySql & ",tb1.J200106 as tb1_J200106"
        MySql = MySql & ",tb1.J200107 as tb1_J200107"
        MySql = MySql & ",tb1.J200108 as tb1_J200108"
        MySql = MySql & ",tb1.J200109 as tb1_J200109"
        MySql = MySql & ",tb1.J200110 as tb1_J200110"
        MySql = MySql & ",tb1.J200111 as tb1_J200111"
        MySql = MySql & ",tb1.J200112 as tb1_J200112"
        MySql = MySql & ",tb1.J200113 as tb1_J200113"
        MySql = MySql & ",tb1.J200114 as tb1_J200114"
        MySql = MySql & ",tb1.J200115 as tb1_J200115"
        ' Each J2 column pairs with the J1 column that has the same group and suffix. For example,
        ' J200215 matches J100215, both group 02 with suffix 15.
        MySql = MySql & ",tb1.J200201 as tb1_J200201"
        MySql = MySql & ",tb1.J200202 as tb1_J200202"
        MySql = MySql & ",tb1.J200203 as tb1_J200203"
        MySql = MySql & ",tb1.J200204 as tb1_J200204"
        MySql = MySql & ",tb1.J200205 as tb1_J200205"
        MySql = MySql & ",tb1.J200206 as tb1_J200206"
        MySql = MySql & ",tb1.J200207 as tb1_J200207"
        MySql = MySql & ",tb1.J200208 as tb1_J200208"
        MySql = MySql & ",tb1.J200209 as tb1_J200209"
        MySql = MySql & ",tb1.J200210 as tb1_J200210"
        MySql = MySql & ",tb1.J200211 as tb1_J200211"
        MySql = MySql & ",tb1.J200212 as tb1_J200212"
        MySql = MySql & ",tb1.J200213 as tb1_J200213"
        MySql = MySql & ",tb1.J200214 as tb1_J200214"
        MySql = MySql & ",tb1.J200215 as tb1_J200215"
        MySql = MySql & ",tb1.J200301 as tb1_J200301"
        MySql = MySql & ",tb1.J200302 as tb1_J200302"
        MySql = MySql & ",tb1.J200303 as tb1_J200303"
        MySql = MySql & ",tb1.J200304 as tb1_J200304"
        MySql = MySql & ",tb1.J200305 as tb1_J200305"
        MySql = MySql & ",tb1.J200306 as tb1_J200306"
        MySql = MySql & ",tb1.J200307 as tb1_J200307"
        MySql = MySql & ",tb1.J200308 as tb1_J200308"
        MySql = MySql & ",tb1.J200309 as tb1_J200309"
        MySql = MySql & ",tb1.J200310 as tb1_J200310"
        MySql = MySql & ",tb1.J200311 as tb1_J200311"
        MySql = MySql & ",tb1.J200312 as tb1_J200312"
        MySql = MySql & ",tb1.J200313 as tb1_J200313"
        MySql = MySql & ",tb1.J200314 as tb1_J200314"
        MySql = MySql & ",tb1.J200315 as tb1_J200315"
        MySql = MySql & ",tb1.J200401 as tb1_J200401"
        MySql = MySql & ",tb1.J200402 as tb1_J200402"
        MySql = MySql & ",tb1.J200403 as tb1_J200403"
        MySql = MySql & ",tb1.J200404 as tb1_J200404"
        MySql = MySql & ",tb1.J200405 as tb1_J200405"
        MySql = MySql & ",tb1.J200406 as tb1_J200406"
        MySql = MySql & ",tb1.J200407 as tb1_J200407"
        MySql = MySql & ",tb1.J200408 as tb1_J200408"
        MySql = MySql & ",tb1.J200409 as tb1_J200409"
        MySql = MySql & ",tb1.J200410 as tb1_J200410"
        MySql = MySql & ",tb1.J200411 as tb1_J200411"
        MySql = MySql & ",tb1.J200412 as tb1_J200412"
        MySql = MySql & ",tb1.J200413 as tb1_J200413"
        MySql = MySql & ",tb1.J200414 as tb1_J200414"
        MySql = MySql & ",tb1.J200415 as tb1_J200415"
        ' As in J1, the J2 list jumps from group 2004 to group 2040 and then lists the 204x groups
        ' in the same order as their J1 counterparts.
        MySql = MySql & ",tb1.J204001 as tb1_J204001"
        MySql = MySql & ",tb1.J204002 as tb1_J204002"
        MySql = MySql & ",tb1.J204003 as tb1_J204003"
        MySql = MySql & ",tb1.J204004 as tb1_J204004"
        MySql = MySql & ",tb1.J204005 as tb1_J204005"
        MySql = MySql & ",tb1.J204006 as tb1_J204006"
        MySql = MySql & ",tb1.J204007 as tb1_J204007"
        MySql = MySql & ",tb1.J204008 as tb1_J204008"
        MySql = MySql & ",tb1.J204009 as tb1_J204009"
        MySql = MySql & ",tb1.J204010 as tb1_J204010"
        MySql = MySql & ",tb1.J204011 as tb1_J204011"
        MySql = MySql & ",tb1.J204012 as tb1_J204012"
        MySql = MySql & ",tb1.J204013 as tb1_J204013"
        MySql = MySql & ",tb1.J204014 as tb1_J204014"
        MySql = MySql & ",tb1.J204015 as tb1_J204015"
        MySql = MySql & ",tb1.J204101 as tb1_J204101"
        MySql = MySql & ",tb1.J204102 as tb1_J204102"
        MySql = MySql & ",tb1.J204103 as tb1_J204103"
        MySql = MySql & ",tb1.J204104 as tb1_J204104"
        MySql = MySql & ",tb1.J204105 as tb1_J204105"
        MySql = MySql & ",tb1.J204106 as tb1_J204106"
        MySql = MySql & ",tb1.J204107 as tb1_J204107"
        MySql = MySql & ",tb1.J204108 as tb1_J204108"
        MySql = MySql & ",tb1.J204109 as tb1_J204109"
        MySql = MySql & ",tb1.J204110 as tb1_J204110"
        MySql = MySql & ",tb1.J204111 as tb1_J204111"
        MySql = MySql & ",tb1.J204112 as tb1_J204112"
        MySql = MySql & ",tb1.J204113 as tb1_J204113"
        MySql = MySql & ",tb1.J204114 as tb1_J204114"
        MySql = MySql & ",tb1.J204115 as tb1_J204115"
        MySql = MySql & ",tb1.J204201 as tb1_J204201"
        MySql = MySql & ",tb1.J204202 as tb1_J204202"
        MySql = MySql & ",tb1.J204203 as tb1_J204203"
        MySql = MySql & ",tb1.J204204 as tb1_J204204"
        MySql = MySql & ",tb1.J204205 as tb1_J204205"
        MySql = MySql & ",tb1.J204206 as tb1_J204206"
        MySql = MySql & ",tb1.J204207 as tb1_J204207"
        MySql = MySql & ",tb1.J204208 as tb1_J204208"
        MySql = MySql & ",tb1.J204209 as tb1_J204209"
        MySql = MySql & ",tb1.J204210 as tb1_J204210"
        MySql = MySql & ",tb1.J204211 as tb1_J204211"
        MySql = MySql & ",tb1.J204212 as tb1_J204212"
        MySql = MySql & ",tb1.J204213 as tb1_J204213"
        MySql = MySql & ",tb1.J204214 as tb1_J204214"
        MySql = MySql & ",tb1.J204215 as tb1_J204215"
        MySql = MySql & ",tb1.J204701 as tb1_J204701"
        MySql = MySql & ",tb1.J204702 as tb1_J204702"
        MySql = MySql & ",tb1.J204703 as tb1_J204703"
        MySql = MySql & ",tb1.J204704 as tb1_J204704"
        MySql = MySql & ",tb1.J204705 as tb1_J204705"
        MySql = MySql & ",tb1.J204706 as tb1_J204706"
        MySql = MySql & ",tb1.J204707 as tb1_J204707"
        MySql = MySql & ",tb1.J204708 as tb1_J204708"
        MySql = MySql & ",tb1.J204709 as tb1_J204709"
        MySql = MySql & ",tb1.J204710 as tb1_J204710"
        MySql = MySql & ",tb1.J204711 as tb1_J204711"
        MySql = MySql & ",tb1.J204712 as tb1_J204712"
        MySql = MySql & ",tb1.J204713 as tb1_J204713"
        MySql = MySql & ",tb1.J204714 as tb1_J204714"
        MySql = MySql & ",tb1.J204715 as tb1_J204715"
        MySql = MySql & ",tb1.J204801 as tb1_J204801"
        MySql = MySql & ",tb1.J204802 as tb1_J204802"
        MySql = MySql & ",tb1.J204803 as tb1_J204803"
        MySql = MySql & ",tb1.J204804 as tb1_J204804"
        MySql = MySql & ",tb1.J204805 as tb1_J204805"
        MySql = MySql & ",tb1.J204806 as tb1_J204806"
        MySql = MySql & ",tb1.J204807 as tb1_J204807"
        MySql = MySql & ",tb1.J204808 as tb1_J204808"
        MySql = MySql & ",tb1.J204809 as tb1_J204809"
        MySql = MySql & ",tb1.J204810 as tb1_J204810"
        MySql = MySql & ",tb1.J204811 as tb1_J204811"
        MySql = MySql & ",tb1.J204812 as tb1_J204812"
        MySql = MySql & ",tb1.J204813 as tb1_J204813"
        MySql = MySql & ",tb1.J204814 as tb1_J204814"
        MySql = MySql & ",tb1.J204815 as tb1_J204815"
        ' After the 2044 and 2045 groups the select holds 7 key columns plus 330 statistics
        ' columns, 337 columns per returned row, of which one is read.
        MySql = MySql & ",tb1.J204401 as tb1_J204401"
        MySql = MySql & ",tb1.J204402 as tb1_J204402"
        MySql = MySql & ",tb1.J204403 as tb1_J204403"
        MySql = MySql & ",tb1.J204404 as tb1_J204404"
        MySql = MySql & ",tb1.J204405 as tb1_J204405"
        MySql = MySql & ",tb1.J204406 as tb1_J204406"
        MySql = MySql & ",tb1.J204407 as tb1_J204407"
        MySql = MySql & ",tb1.J204408 as tb1_J204408"
        MySql = MySql & ",tb1.J204409 as tb1_J204409"
        MySql = MySql & ",tb1.J204410 as tb1_J204410"
        MySql = MySql & ",tb1.J204411 as tb1_J204411"
        MySql = MySql & ",tb1.J204412 as tb1_J204412"
        MySql = MySql & ",tb1.J204413 as tb1_J204413"
        MySql = MySql & ",tb1.J204414 as tb1_J204414"
        MySql = MySql & ",tb1.J204415 as tb1_J204415"
        MySql = MySql & ",tb1.J204501 as tb1_J204501"
        MySql = MySql & ",tb1.J204502 as tb1_J204502"
        MySql = MySql & ",tb1.J204503 as tb1_J204503"
        MySql = MySql & ",tb1.J204504 as tb1_J204504"
        MySql = MySql & ",tb1.J204505 as tb1_J204505"
        MySql = MySql & ",tb1.J204506 as tb1_J204506"
        MySql = MySql & ",tb1.J204507 as tb1_J204507"
        MySql = MySql & ",tb1.J204508 as tb1_J204508"
        MySql = MySql & ",tb1.J204509 as tb1_J204509"
        MySql = MySql & ",tb1.J204510 as tb1_J204510"
        MySql = MySql & ",tb1.J204511 as tb1_J204511"
        MySql = MySql & ",tb1.J204512 as tb1_J204512"
        MySql = MySql & ",tb1.J204513 as tb1_J204513"
        MySql = MySql & ",tb1.J204514 as tb1_J204514"
        ' The last select item has no trailing comma because the from clause follows directly. A
        ' column added after it must begin with a comma like the others.
        MySql = MySql & ",tb1.J204515 as tb1_J204515"
        ' There is no TUKI condition, so every month row for the year, prefecture and insurer is
        ' cleared.
        MySql = MySql & " from JISY07001 as tb1"
        ' Each appended piece begins or ends with spaces, so keywords, column names and values
        ' stay separate tokens when the pieces are joined.
        MySql = MySql & "  where "
        ' Single quotes in the year are doubled so the value stays one SQL text literal.
        MySql = MySql & "tb1.NENDO =  " & "'" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' "
        MySql = MySql & " and  "
        ' Unlike NENDO, the prefecture number goes into the SQL without quotes, so its text form
        ' becomes part of the statement as is.
        MySql = MySql & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        MySql = MySql & " and  "
        ' The mode is decided inside the SQL by comparing gikbn1 with a constant. With gikbn1 = 0
        ' this branch ends in "0 = 0" and the master branch in "0= 1", so only the single insurer
        ' can match. With 1 the reverse holds. gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is also written unquoted.
        MySql = MySql & "(" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0" & ")"
        MySql = MySql & " or "
        ' Looks up the SEL flag for the same prefecture and insurer in the master. If no master
        ' row exists, the subquery yields NULL, which never equals 1, so that insurer is skipped.
        MySql = MySql & "( " & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1" & ")" & ") "
        MySql = MySql & " and  "
        ' This limit applies in both modes, so a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 1 to 299 clears nothing. The
        ' literals are numbers, so 001 is just 1, and both bounds are inclusive.
        MySql = MySql & "tb1.HCD between 001 and 299 "
        MySql = MySql & " and  "
        ' 01 is the numeric literal 1, so only rows with DIV 1 are touched.
        MySql = MySql & "tb1.DIV = 01 "
        ' Any exception raised while the select text was built above happens before this Try, so
        ' it reaches the caller without the method-name prefix the Catch adds.
        Try
            'ＳＱＬ実行
            MyRead = db.ExecuteSql2(MySql)
            ' An empty result skips the loop and still returns True, with no row changed.
            If MyRead.HasRows Then
                ' The updates run one statement per row while this reader is still open. If one
                ' fails, the rows handled before it stay cleared unless a caller undoes them.
                Do Until MyRead.Read = False
                    ' The statement is rebuilt from scratch for each row, so no text from the
                    ' previous row carries over.
                    sql = "UPDATE JISY07001 SET "
                    ' Text columns are set to the empty text literal ''.
                    sql = sql & " J100101 = " & "''"
                    ' The first SET item begins with a space and every later one with a comma. The
                    ' list stays valid as long as inserted items keep that leading-comma form.
                    sql = sql & ",J100102 = " & "''"
                    sql = sql & ",J100103 = " & "''"
                    sql = sql & ",J100104 = " & "''"
                    sql = sql & ",J100105 = " & "''"
                    sql = sql & ",J100106 = " & "''"
                    sql = sql & ",J100107 = " & "''"
                    sql = sql & ",J100108 = " & "''"
                    sql = sql & ",J100109 = " & "''"
                    sql = sql & ",J100110 = " & "''"
                    sql = sql & ",J100111 = " & "''"
                    sql = sql & ",J100112 = " & "''"
                    sql = sql & ",J100113 = " & "''"
                    sql = sql & ",J100114 = " & "''"
                    sql = sql & ",J100115 = " & "''"
                    ' Each of the 1001 to 1004 groups is cleared as a whole: all fifteen suffixes,
                    ' 01 to 15, are listed.
                    sql = sql & ",J100201 = " & "''"
                    sql = sql & ",J100202 = " & "''"
                    sql = sql & ",J100203 = " & "''"
                    sql = sql & ",J100204 = " & "''"
                    sql = sql & ",J100205 = " & "''"
                    sql = sql & ",J100206 = " & "''"
                    sql = sql & ",J100207 = " & "''"
                    sql = sql & ",J100208 = " & "''"
                    sql = sql & ",J100209 = " & "''"
                    sql = sql & ",J100210 = " & "''"
                    sql = sql & ",J100211 = " & "''"
                    sql = sql & ",J100212 = " & "''"
                    sql = sql & ",J100213 = " & "''"
                    sql = sql & ",J100214 = " & "''"
                    sql = sql & ",J100215 = " & "''"
                    ' The same literal is written for every row no matter what the column held,
                    ' because the values selected for these columns are never consulted.
                    sql = sql & ",J100301 = " & "''"
                    sql = sql & ",J100302 = " & "''"
                    sql = sql & ",J100303 = " & "''"
                    sql = sql & ",J100304 = " & "''"
                    sql = sql & ",J100305 = " & "''"
                    sql = sql & ",J100306 = " & "''"
                    sql = sql & ",J100307 = " & "''"
                    sql = sql & ",J100308 = " & "''"
                    sql = sql & ",J100309 = " & "''"
                    sql = sql & ",J100310 = " & "''"
                    sql = sql & ",J100311 = " & "''"
                    sql = sql & ",J100312 = " & "''"
                    sql = sql & ",J100313 = " & "''"
                    sql = sql & ",J100314 = " & "''"
                    sql = sql & ",J100315 = " & "''"
                    ' Five text groups (1001, 1002, 1003, 1004 and 1040) with fifteen columns each
                    ' give the 75 text columns of the J1 half.
                    sql = sql & ",J100401 = " & "''"
                    sql = sql & ",J100402 = " & "''"
                    sql = sql & ",J100403 = " & "''"
                    sql = sql & ",J100404 = " & "''"
                    sql = sql & ",J100405 = " & "''"
                    sql = sql & ",J100406 = " & "''"
                    sql = sql & ",J100407 = " & "''"
                    sql = sql & ",J100408 = " & "''"
                    sql = sql & ",J100409 = " & "''"
                    sql = sql & ",J100410 = " & "''"
                    sql = sql & ",J100411 = " & "''"
                    sql = sql & ",J100412 = " & "''"
                    sql = sql & ",J100413 = " & "''"
                    sql = sql & ",J100414 = " & "''"
                    sql = sql & ",J100415 = " & "''"
                    ' The 1040 group is blanked as text like the 1001 to 1004 groups. 1041, 1044
                    ' and 1045 below are set to zero instead.
                    sql = sql & ",J104001 = " & "''"
                    sql = sql & ",J104002 = " & "''"
                    sql = sql & ",J104003 = " & "''"
                    sql = sql & ",J104004 = " & "''"
                    sql = sql & ",J104005 = " & "''"
                    sql = sql & ",J104006 = " & "''"
                    sql = sql & ",J104007 = " & "''"
                    sql = sql & ",J104008 = " & "''"
                    sql = sql & ",J104009 = " & "''"
                    sql = sql & ",J104010 = " & "''"
                    sql = sql & ",J104011 = " & "''"
                    sql = sql & ",J104012 = " & "''"
                    sql = sql & ",J104013 = " & "''"
                    sql = sql & ",J104014 = " & "''"
                    sql = sql & ",J104015 = " & "''"
                    ' " " & 0 gives the text " 0", so these columns receive the numeric literal 0.
                    ' Per row the update sets 75 text and 45 numeric columns for J1 and the same
                    ' again for J2, 240 columns in all.
                    sql = sql & ",J104101 = " & " " & 0
                    sql = sql & ",J104102 = " & " " & 0
                    sql = sql & ",J104103 = " & " " & 0
                    sql = sql & ",J104104 = " & " " & 0
                    sql = sql & ",J104105 = " & " " & 0
                    sql = sql & ",J104106 = " & " " & 0
                    sql = sql & ",J104107 = " & " " & 0
                    sql = sql & ",J104108 = " & " " & 0
                    sql = sql & ",J104109 = " & " " & 0
                    sql = sql & ",J104110 = " & " " & 0
                    sql = sql & ",J104111 = " & " " & 0
                    sql = sql & ",J104112 = " & " " & 0
                    sql = sql & ",J104113 = " & " " & 0
                    sql = sql & ",J104114 = " & " " & 0
                    sql = sql & ",J104115 = " & " " & 0
                    ' Here 1044 follows 1041 directly, while the select listed 1042, 1047 and 1048
                    ' between them. Three numeric groups (1041, 1044 and 1045) with fifteen
                    ' columns each give the 45 zeroed J1 columns.
                    sql = sql & ",J104401 = " & " " & 0
                    sql = sql & ",J104402 = " & " " & 0
                    sql = sql & ",J104403 = " & " " & 0
                    sql = sql & ",J104404 = " & " " & 0
                    sql = sql & ",J104405 = " & " " & 0
                    sql = sql & ",J104406 = " & " " & 0
                    sql = sql & ",J104407 = " & " " & 0
                    sql = sql & ",J104408 = " & " " & 0
                    sql = sql & ",J104409 = " & " " & 0
                    sql = sql & ",J104410 = " & " " & 0
                    sql = sql & ",J104411 = " & " " & 0
                    sql = sql & ",J104412 = " & " " & 0
                    sql = sql & ",J104413 = " & " " & 0
                    sql = sql & ",J104414 = " & " " & 0
                    sql = sql & ",J104415 = " & " " & 0
                    ' 1045 is the last J1 group. The J2 items below extend the same SET list
                    ' without starting a new statement, so each row's J1 and J2 columns change in
                    ' one UPDATE.
                    sql = sql & ",J104501 = " & " " & 0
                    sql = sql & ",J104502 = " & " " & 0
                    sql = sql & ",J104503 = " & " " & 0
                    sql = sql & ",J104504 = " & " " & 0
                    sql = sql & ",J104505 = " & " " & 0
                    sql = sql & ",J104506 = " & " " & 0
                    sql = sql & ",J104507 = " & " " & 0
                    sql = sql & ",J104508 = " & " " & 0
                    sql = sql & ",J104509 = " & " " & 0
                    sql = sql & ",J104510 = " & " " & 0
                    sql = sql & ",J104511 = " & " " & 0
                    sql = sql & ",J104512 = " & " " & 0
                    sql = sql & ",J104513 = " & " " & 0
                    sql = sql & ",J104514 = " & " " & 0
                    sql = sql & ",J104515 = " & " " & 0
                    ' The J2 columns follow the same rule as J1. 2001 to 2004 and 2040 are
                    ' blanked, and 2041, 2044 and 2045 are zeroed.
                    sql = sql & ",J200101 = " & "''"
                    sql = sql & ",J200102 = " & "''"
                    sql = sql & ",J200103 = " & "''"
                    sql = sql & ",J200104 = " & "''"
                    sql = sql & ",J200105 = " & "''"
                    sql = sql & ",J200106 = " & "''"
                    sql = sql & ",J200107 = " & "''"
                    sql = sql & ",J200108 = " & "''"
                    sql = sql & ",J200109 = " & "''"
                    sql = sql & ",J200110 = " & "''"
                    sql = sql & ",J200111 = " & "''"
                    sql = sql & ",J200112 = " & "''"
                    sql = sql & ",J200113 = " & "''"
                    sql = sql & ",J200114 = " & "''"
                    sql = sql & ",J200115 = " & "''"
                    ' Each J2 group in this list mirrors the J1 group with the same last two
                    ' digits, so 2002 is cleared exactly as 1002 is.
                    sql = sql & ",J200201 = " & "''"
                    sql = sql & ",J200202 = " & "''"
                    sql = sql & ",J200203 = " & "''"
                    sql = sql & ",J200204 = " & "''"
                    sql = sql & ",J200205 = " & "''"
                    sql = sql & ",J200206 = " & "''"
                    sql = sql & ",J200207 = " & "''"
                    sql = sql & ",J200208 = " & "''"
                    sql = sql & ",J200209 = " & "''"
                    sql = sql & ",J200210 = " & "''"
                    sql = sql & ",J200211 = " & "''"
                    sql = sql & ",J200212 = " & "''"
                    sql = sql & ",J200213 = " & "''"
                    sql = sql & ",J200214 = " & "''"
                    sql = sql & ",J200215 = " & "''"
                    sql = sql & ",J200301 = " & "''"
                    sql = sql & ",J200302 = " & "''"
                    sql = sql & ",J200303 = " & "''"
                    sql = sql & ",J200304 = " & "''"
                    sql = sql & ",J200305 = " & "''"
                    sql = sql & ",J200306 = " & "''"
                    sql = sql & ",J200307 = " & "''"
                    sql = sql & ",J200308 = " & "''"
                    sql = sql & ",J200309 = " & "''"
                    sql = sql & ",J200310 = " & "''"
                    sql = sql & ",J200311 = " & "''"
                    sql = sql & ",J200312 = " & "''"
                    sql = sql & ",J200313 = " & "''"
                    sql = sql & ",J200314 = " & "''"
                    sql = sql & ",J200315 = " & "''"
                    ' Once the 2004 group is set, 60 of the 75 J2 text columns are covered. The
                    ' 2040 group below supplies the other 15.
                    sql = sql & ",J200401 = " & "''"
                    sql = sql & ",J200402 = " & "''"
                    sql = sql & ",J200403 = " & "''"
                    sql = sql & ",J200404 = " & "''"
                    sql = sql & ",J200405 = " & "''"
                    sql = sql & ",J200406 = " & "''"
                    sql = sql & ",J200407 = " & "''"
                    sql = sql & ",J200408 = " & "''"
                    sql = sql & ",J200409 = " & "''"
                    sql = sql & ",J200410 = " & "''"
                    sql = sql & ",J200411 = " & "''"
                    sql = sql & ",J200412 = " & "''"
                    sql = sql & ",J200413 = " & "''"
                    sql = sql & ",J200414 = " & "''"
                    sql = sql & ",J200415 = " & "''"
                    sql = sql & ",J204001 = " & "''"
                    sql = sql & ",J204002 = " & "''"
                    sql = sql & ",J204003 = " & "''"
                    sql = sql & ",J204004 = " & "''"
                    sql = sql & ",J204005 = " & "''"
                    sql = sql & ",J204006 = " & "''"
                    sql = sql & ",J204007 = " & "''"
                    sql = sql & ",J204008 = " & "''"
                    sql = sql & ",J204009 = " & "''"
                    sql = sql & ",J204010 = " & "''"
                    sql = sql & ",J204011 = " & "''"
                    sql = sql & ",J204012 = " & "''"
                    sql = sql & ",J204013 = " & "''"
                    sql = sql & ",J204014 = " & "''"
                    sql = sql & ",J204015 = " & "''"
                    ' The 2041, 2044 and 2045 groups that start here give 45 zeroed J2 columns,
                    ' the same count as J1.
                    sql = sql & ",J204101 = " & " " & 0
                    sql = sql & ",J204102 = " & " " & 0
                    sql = sql & ",J204103 = " & " " & 0
                    sql = sql & ",J204104 = " & " " & 0
                    sql = sql & ",J204105 = " & " " & 0
                    sql = sql & ",J204106 = " & " " & 0
                    sql = sql & ",J204107 = " & " " & 0
                    sql = sql & ",J204108 = " & " " & 0
                    sql = sql & ",J204109 = " & " " & 0
                    sql = sql & ",J204110 = " & " " & 0
                    sql = sql & ",J204111 = " & " " & 0
                    sql = sql & ",J204112 = " & " " & 0
                    sql = sql & ",J204113 = " & " " & 0
                    sql = sql & ",J204114 = " & " " & 0
                    sql = sql & ",J204115 = " & " " & 0
                    sql = sql & ",J204401 = " & " " & 0
                    sql = sql & ",J204402 = " & " " & 0
                    sql = sql & ",J204403 = " & " " & 0
                    sql = sql & ",J204404 = " & " " & 0
                    sql = sql & ",J204405 = " & " " & 0
                    sql = sql & ",J204406 = " & " " & 0
                    sql = sql & ",J204407 = " & " " & 0
                    sql = sql & ",J204408 = " & " " & 0
                    sql = sql & ",J204409 = " & " " & 0
                    sql = sql & ",J204410 = " & " " & 0
                    sql = sql & ",J204411 = " & " " & 0
                    sql = sql & ",J204412 = " & " " & 0
                    sql = sql & ",J204413 = " & " " & 0
                    sql = sql & ",J204414 = " & " " & 0
                    sql = sql & ",J204415 = " & " " & 0
                    sql = sql & ",J204501 = " & " " & 0
                    sql = sql & ",J204502 = " & " " & 0
                    sql = sql & ",J204503 = " & " " & 0
                    sql = sql & ",J204504 = " & " " & 0
                    sql = sql & ",J204505 = " & " " & 0
                    sql = sql & ",J204506 = " & " " & 0
                    sql = sql & ",J204507 = " & " " & 0
                    sql = sql & ",J204508 = " & " " & 0
                    sql = sql & ",J204509 = " & " " & 0
                    sql = sql & ",J204510 = " & " " & 0
                    sql = sql & ",J204511 = " & " " & 0
                    sql = sql & ",J204512 = " & " " & 0
                    sql = sql & ",J204513 = " & " " & 0
                    sql = sql & ",J204514 = " & " " & 0
                    ' The last SET item has no trailing comma because the where clause is appended
                    ' right after it. An item added after this one must begin with a comma.
                    sql = sql & ",J204515 = " & " " & 0
                    ' Rows are matched by PKSEQ alone, taken through the tb1_PKSEQ alias.
                    ' Concatenating the reader's Object value with a String depends on Option
                    ' Strict Off in this file.
                    sql += " where PKSEQ = " & MyRead("tb1_PKSEQ") & ";"
                    ' Each cleared row is written here before the reader moves to the next row.
                    db.ExecuteSql(sql)
                Loop
            End If
        Catch ex As Exception
            '例外が発生した時の処理
            Throw New Exception("J06002更CL1 " & ex.Message, ex)
        Finally
            'データリーダーのクローズ
            If MyRead IsNot Nothing Then MyRead.Dispose()
        End Try

        ' The function never returns False. Any failure surfaces as the exception built in the
        ' Catch block. Its message starts with the method name and keeps the original exception as
        ' its inner exception.
        Return (True)

    End Function


End Class
