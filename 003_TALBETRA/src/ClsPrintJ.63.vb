' Two report routines on this page part each build one SELECT text from shared page state (gﾈﾝﾄﾞ,
' gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1) and pass it, with a report key, to PrintExec.
' J03印_Print reads JISY041 and J04印_Print reads JISY05. Apart from the tb1 table and its column
' list, the two builders produce the same joins, computed literal columns and filter. Every value,
' including dates and the era strings from cm.GetWareki, is spliced into the text as a literal, so
' those fields must be set before either method runs. Each method returns PrintExec's result and
' rewraps any PrintExec exception with the report key in front of its message.
Imports System.Data.SqlClient
Imports CALBELIO.JJMCommon
Imports System.Web

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Builds the J03印 query over JISY041 and runs it. Returns True only when PrintExec returns
    ''' True, returns False when it returns anything else, and throws when PrintExec throws.
    ''' </summary>
    Public Function J03印_Print() As Boolean

        ' ret starts as False, so a PrintExec result other than True reaches Return ret unchanged.
        Dim ret As Boolean = False
        Dim sqlstr As String = ""
        sqlstr = "select "

        ' The tb1 columns come in pairs, J0011/J0012 up to J0151/J0152, with the key columns
        ' NENDO, TCD and HCD placed after the first one. Each alias carries its source prefix, as
        ' hm1_TNM and tm1_TNM do further down, so columns with the same name from different tables
        ' do not collide in the result set.
        sqlstr = sqlstr + " tb1.J0011 as tb1_J0011"

        sqlstr = sqlstr + ",tb1.NENDO as tb1_NENDO"

        sqlstr = sqlstr + ",tb1.TCD as tb1_TCD"

        sqlstr = sqlstr + ",tb1.HCD as tb1_HCD"

        sqlstr = sqlstr + ",tb1.J0012 as tb1_J0012"

        sqlstr = sqlstr + ",tb1.J0021 as tb1_J0021"

        sqlstr = sqlstr + ",tb1.J0022 as tb1_J0022"

        sqlstr = sqlstr + ",tb1.J0031 as tb1_J0031"

        sqlstr = sqlstr + ",tb1.J0032 as tb1_J0032"

        sqlstr = sqlstr + ",tb1.J0041 as tb1_J0041"

        sqlstr = sqlstr + ",tb1.J0042 as tb1_J0042"

        sqlstr = sqlstr + ",tb1.J0051 as tb1_J0051"

        sqlstr = sqlstr + ",tb1.J0052 as tb1_J0052"

        sqlstr = sqlstr + ",tb1.J0061 as tb1_J0061"

        sqlstr = sqlstr + ",tb1.J0062 as tb1_J0062"

        sqlstr = sqlstr + ",tb1.J0071 as tb1_J0071"

        sqlstr = sqlstr + ",tb1.J0072 as tb1_J0072"

        sqlstr = sqlstr + ",tb1.J0081 as tb1_J0081"

        sqlstr = sqlstr + ",tb1.J0082 as tb1_J0082"

        sqlstr = sqlstr + ",tb1.J0091 as tb1_J0091"

        sqlstr = sqlstr + ",tb1.J0092 as tb1_J0092"

        sqlstr = sqlstr + ",tb1.J0101 as tb1_J0101"

        sqlstr = sqlstr + ",tb1.J0102 as tb1_J0102"

        sqlstr = sqlstr + ",tb1.J0111 as tb1_J0111"

        sqlstr = sqlstr + ",tb1.J0112 as tb1_J0112"

        sqlstr = sqlstr + ",tb1.J0121 as tb1_J0121"

        sqlstr = sqlstr + ",tb1.J0122 as tb1_J0122"

        sqlstr = sqlstr + ",tb1.J0131 as tb1_J0131"

        sqlstr = sqlstr + ",tb1.J0132 as tb1_J0132"

        sqlstr = sqlstr + ",tb1.J0141 as tb1_J0141"

        sqlstr = sqlstr + ",tb1.J0142 as tb1_J0142"

        sqlstr = sqlstr + ",tb1.J0151 as tb1_J0151"

        sqlstr = sqlstr + ",tb1.J0152 as tb1_J0152"

        ' This scalar subquery reads the same 保険者マスタ row that the hm1 join reads. It yields null
        ' when no row matches, and the database rejects the query if a TCD/HCD pair matches more
        ' than one row.
        sqlstr = sqlstr + ",(select HNM from 保険者マスタ where " +
                          " TCD=tb1.TCD " +
                          " and " +
                          " HCD=tb1.HCD) as HNAME"


        ' The era text for gﾈﾝﾄﾞ is computed in VB by cm.GetWareki, stripped of every space and
        ' embedded as a quoted constant, so it has the same value on every result row.
        sqlstr = sqlstr + ",'" + cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"

        ' Wareki1 to Wareki5 shift gﾈﾝﾄﾞ forward 1 to 5 years with DateAdd before conversion. For
        ' example, a gﾈﾝﾄﾞ of 2020-04-01 gives Wareki3 from 2023-04-01.
        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki2"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki3"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki4"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki5"

        ' Wareki01 to Wareki05 are the backward counterparts, shifting -1 to -5 years. That makes
        ' eleven era columns in all, centred on gﾈﾝﾄﾞ.
        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki03"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki04"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki05"

        sqlstr = sqlstr + ", hm1.TNM as hm1_TNM"
        sqlstr = sqlstr + ", hm1.HNM as hm1_HNM"
        sqlstr = sqlstr + ", tm1.TNM as tm1_TNM"
        ' The code is printed as three zero-padded digits, and a positive oldhcd takes priority
        ' over hcd. For example, oldhcd 45 gives "045", while oldhcd 0 with hcd 312 gives "312".
        ' The value is null when no hm1 row joined.
        sqlstr = sqlstr + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"


        ' The jm1 columns are null for any tb1 row that has no matching 状況F row with DIV 'J'.
        sqlstr = sqlstr + ", jm1.印刷F as jm1_印刷F"
        sqlstr = sqlstr + ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is rendered on a 24-hour clock, so 2:05:09 pm becomes "14:05:09".
        sqlstr = sqlstr + ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 give the era row covering gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and st respectively, each with
        ' its start date.
        sqlstr = sqlstr + ", gm1.GENGO as gm1_GENGO"
        sqlstr = sqlstr + ", gm1.SDATE as gm1_SDATE"
        sqlstr = sqlstr + ", gm2.GENGO as gm2_GENGO"
        sqlstr = sqlstr + ", gm2.SDATE as gm2_SDATE"
        sqlstr = sqlstr + ", gm3.GENGO as gm3_GENGO"
        sqlstr = sqlstr + ", gm3.SDATE as gm3_SDATE"

        Dim st As Date
        ' VB gives And higher precedence than Or, so the test reads as (1 to 299) or 0 or 999.
        ' Those codes move st back three months from gﾈﾝｹﾞﾂ, and any other code moves it back two.
        ' With gﾈﾝｹﾞﾂ 2024-06-01, code 150 gives 2024-03-01 and code 500 gives 2024-04-01. IIf
        ' evaluates both DateAdd calls and returns an Object, which is converted to Date on
        ' assignment.
        st = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or
                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Concatenating st converts it to text by the implicit Date-to-String rule, which follows
        ' the current culture. This differs from the fixed yyyyMMdd form used in the GENGO joins
        ' below.
        sqlstr = sqlstr + ",'" + st + "' as stuki"

        ' Every join below is a left join, so each JISY041 row passing the filter is kept, with
        ' null columns where a master row is missing.
        sqlstr = sqlstr + " from JISY041 as tb1"
        sqlstr = sqlstr + " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " +
                            " hm1.HCD = tb1.HCD"
        ' tm1 is keyed by TCD alone, one prefecture row per tb1 row when TCD is unique there.
        sqlstr = sqlstr + " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column reduces jm1 to one row per distinct combination, and
        ' only DIV 'J' rows take part. If a NENDO/TCD/HCD key has several distinct 印刷F or check
        ' date/time combinations, the tb1 row appears once for each.
        sqlstr = sqlstr + " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO join matches rows whose SDATE to EDATE range contains the date written as
        ' yyyyMMdd. Fixed-width text in that form sorts in date order, so the string comparison
        ' works as a date comparison. No covering row leaves the gm columns null, and overlapping
        ' ranges repeat the tb1 row.
        sqlstr = sqlstr + " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        sqlstr = sqlstr + " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        ' gm3 uses the st computed above, so its era lookup follows the same three-or-two-month
        ' shift as the stuki column.
        sqlstr = sqlstr + " left join GENGO as gm3 on gm3.SDATE <= '" + st.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + st.ToString("yyyyMMdd") + "'"

        ' NENDO is compared with gﾈﾝﾄﾞ in its implicit culture-dependent text form, not yyyyMMdd.
        ' gikbn1 is written in as a number and compared with a constant: when gikbn1 is 0, this
        ' branch becomes "0 = 0" and keeps only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        sqlstr = sqlstr + "  where tb1.NENDO =  '" + gﾈﾝﾄﾞ + "' " +
                                  " and " +
                                  " tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString +
                                  " and " +
                                  " ((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + " " +
                                  " and " +
                                  " " + gikbn1.ToString + " = 0) "
        ' When gikbn1 is 1, the first branch becomes "1 = 0", and this branch instead takes every
        ' HCD whose 保険者マスタ SEL is 1. Any other gikbn1 value, such as 2, enables neither branch and
        ' returns no rows.
        sqlstr = sqlstr + " or ( " +
                          " (select SEL from 保険者マスタ where " +
                          " TCD = tb1.TCD " +
                          " and " +
                          " HCD = tb1.HCD) " +
                          " = 1 " +
                          " and " +
                          " " + gikbn1.ToString + "= 1))"

        '組合と政管退出対応
        sqlstr = sqlstr + " and tb1.HCD between 300 and 887"

        ' Whichever branch matched, the HCD 300 to 887 clause is ANDed on top. So when gikbn1 is 0
        ' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is outside that range, no rows come back. Sorting by hcd hands
        ' PrintExec rows in ascending HCD order.
        sqlstr = sqlstr + " order by tb1.hcd"
        sqlstr = sqlstr + ";"


        ' Only PrintExec is inside the Try. Exceptions raised while building the text, for
        ' instance inside cm.GetWareki or a date conversion, pass up without the report prefix.
        Try
            If PrintExec("J03印", sqlstr) = True Then
                ret = True
            End If
        Catch ex As Exception

            ' The report key is prepended with no separator, so the message is "J03印" followed
            ' directly by the original text. The original exception is kept as InnerException for
            ' the caller.
            Throw New Exception("J03印" + ex.Message, ex)
        End Try
        Return ret

    End Function

    ''' <summary>
    ''' Follows the same build-then-print pattern as J03印_Print, but reads JISY05 under the report
    ''' key J04印 and selects a much wider tb1 column set.
    ''' </summary>
    Public Function J04印_Print() As Boolean

        Dim ret As Boolean = False
        Dim sqlstr As String = ""
        sqlstr = "select "

        ' The list starts with J0217, the three keys, then J0219, J0210, J0211 and J0220. These
        ' are followed by ten blocks of twenty columns, J00gg01 to J00gg20, with gg running 11,
        ' 10, then 12 up to 19. Block 10 therefore comes after block 11, and the result's column
        ' order is not numeric.
        sqlstr = sqlstr + " tb1.J0217 as tb1_J0217"

        sqlstr = sqlstr + ",tb1.NENDO as tb1_NENDO"

        sqlstr = sqlstr + ",tb1.TCD as tb1_TCD"

        sqlstr = sqlstr + ",tb1.HCD as tb1_HCD"

        sqlstr = sqlstr + ",tb1.J0219 as tb1_J0219"

        sqlstr = sqlstr + ",tb1.J0210 as tb1_J0210"

        sqlstr = sqlstr + ",tb1.J0211 as tb1_J0211"

        sqlstr = sqlstr + ",tb1.J0220 as tb1_J0220"

        sqlstr = sqlstr + ",tb1.J001101 as tb1_J001101"

        sqlstr = sqlstr + ",tb1.J001102 as tb1_J001102"

        sqlstr = sqlstr + ",tb1.J001103 as tb1_J001103"

        sqlstr = sqlstr + ",tb1.J001104 as tb1_J001104"

        sqlstr = sqlstr + ",tb1.J001105 as tb1_J001105"

        sqlstr = sqlstr + ",tb1.J001106 as tb1_J001106"

        sqlstr = sqlstr + ",tb1.J001107 as tb1_J001107"

        sqlstr = sqlstr + ",tb1.J001108 as tb1_J001108"

        sqlstr = sqlstr + ",tb1.J001109 as tb1_J001109"

        sqlstr = sqlstr + ",tb1.J001110 as tb1_J001110"

        sqlstr = sqlstr + ",tb1.J001111 as tb1_J001111"

        sqlstr = sqlstr + ",tb1.J001112 as tb1_J001112"

        sqlstr = sqlstr + ",tb1.J001113 as tb1_J001113"

        sqlstr = sqlstr + ",tb1.J001114 as tb1_J001114"

        sqlstr = sqlstr + ",tb1.J001115 as tb1_J001115"

        sqlstr = sqlstr + ",tb1.J001116 as tb1_J001116"

        sqlstr = sqlstr + ",tb1.J001117 as tb1_J001117"

        sqlstr = sqlstr + ",tb1.J001118 as tb1_J001118"

        sqlstr = sqlstr + ",tb1.J001119 as tb1_J001119"

        sqlstr = sqlstr + ",tb1.J001120 as tb1_J001120"

        sqlstr = sqlstr + ",tb1.J001001 as tb1_J001001"

        sqlstr = sqlstr + ",tb1.J001002 as tb1_J001002"

        sqlstr = sqlstr + ",tb1.J001003 as tb1_J001003"

        sqlstr = sqlstr + ",tb1.J001004 as tb1_J001004"

        sqlstr = sqlstr + ",tb1.J001005 as tb1_J001005"

        sqlstr = sqlstr + ",tb1.J001006 as tb1_J001006"

        sqlstr = sqlstr + ",tb1.J001007 as tb1_J001007"

        sqlstr = sqlstr + ",tb1.J001008 as tb1_J001008"

        sqlstr = sqlstr + ",tb1.J001009 as tb1_J001009"

        sqlstr = sqlstr + ",tb1.J001010 as tb1_J001010"

        sqlstr = sqlstr + ",tb1.J001011 as tb1_J001011"

        sqlstr = sqlstr + ",tb1.J001012 as tb1_J001012"

        sqlstr = sqlstr + ",tb1.J001013 as tb1_J001013"

        sqlstr = sqlstr + ",tb1.J001014 as tb1_J001014"

        sqlstr = sqlstr + ",tb1.J001015 as tb1_J001015"

        sqlstr = sqlstr + ",tb1.J001016 as tb1_J001016"

        sqlstr = sqlstr + ",tb1.J001017 as tb1_J001017"

        sqlstr = sqlstr + ",tb1.J001018 as tb1_J001018"

        sqlstr = sqlstr + ",tb1.J001019 as tb1_J001019"

        sqlstr = sqlstr + ",tb1.J001020 as tb1_J001020"

        sqlstr = sqlstr + ",tb1.J001201 as tb1_J001201"

        sqlstr = sqlstr + ",tb1.J001202 as tb1_J001202"

        sqlstr = sqlstr + ",tb1.J001203 as tb1_J001203"

        sqlstr = sqlstr + ",tb1.J001204 as tb1_J001204"

        sqlstr = sqlstr + ",tb1.J001205 as tb1_J001205"

        sqlstr = sqlstr + ",tb1.J001206 as tb1_J001206"

        sqlstr = sqlstr + ",tb1.J001207 as tb1_J001207"

        sqlstr = sqlstr + ",tb1.J001208 as tb1_J001208"

        sqlstr = sqlstr + ",tb1.J001209 as tb1_J001209"

        sqlstr = sqlstr + ",tb1.J001210 as tb1_J001210"

        sqlstr = sqlstr + ",tb1.J001211 as tb1_J001211"

        sqlstr = sqlstr + ",tb1.J001212 as tb1_J001212"

        sqlstr = sqlstr + ",tb1.J001213 as tb1_J001213"

        sqlstr = sqlstr + ",tb1.J001214 as tb1_J001214"

        sqlstr = sqlstr + ",tb1.J001215 as tb1_J001215"

        sqlstr = sqlstr + ",tb1.J001216 as tb1_J001216"

        sqlstr = sqlstr + ",tb1.J001217 as tb1_J001217"

        sqlstr = sqlstr + ",tb1.J001218 as tb1_J001218"

        sqlstr = sqlstr + ",tb1.J001219 as tb1_J001219"

        sqlstr = sqlstr + ",tb1.J001220 as tb1_J001220"

        sqlstr = sqlstr + ",tb1.J001301 as tb1_J001301"

        sqlstr = sqlstr + ",tb1.J001302 as tb1_J001302"

        sqlstr = sqlstr + ",tb1.J001303 as tb1_J001303"

        sqlstr = sqlstr + ",tb1.J001304 as tb1_J001304"

        sqlstr = sqlstr + ",tb1.J001305 as tb1_J001305"

        sqlstr = sqlstr + ",tb1.J001306 as tb1_J001306"

        sqlstr = sqlstr + ",tb1.J001307 as tb1_J001307"

        sqlstr = sqlstr + ",tb1.J001308 as tb1_J001308"

        sqlstr = sqlstr + ",tb1.J001309 as tb1_J001309"

        sqlstr = sqlstr + ",tb1.J001310 as tb1_J001310"

        sqlstr = sqlstr + ",tb1.J001311 as tb1_J001311"

        sqlstr = sqlstr + ",tb1.J001312 as tb1_J001312"

        sqlstr = sqlstr + ",tb1.J001313 as tb1_J001313"

        sqlstr = sqlstr + ",tb1.J001314 as tb1_J001314"

        sqlstr = sqlstr + ",tb1.J001315 as tb1_J001315"

        sqlstr = sqlstr + ",tb1.J001316 as tb1_J001316"

        sqlstr = sqlstr + ",tb1.J001317 as tb1_J001317"

        sqlstr = sqlstr + ",tb1.J001318 as tb1_J001318"

        sqlstr = sqlstr + ",tb1.J001319 as tb1_J001319"

        sqlstr = sqlstr + ",tb1.J001320 as tb1_J001320"

        sqlstr = sqlstr + ",tb1.J001401 as tb1_J001401"

        sqlstr = sqlstr + ",tb1.J001402 as tb1_J001402"

        sqlstr = sqlstr + ",tb1.J001403 as tb1_J001403"

        sqlstr = sqlstr + ",tb1.J001404 as tb1_J001404"

        sqlstr = sqlstr + ",tb1.J001405 as tb1_J001405"

        sqlstr = sqlstr + ",tb1.J001406 as tb1_J001406"

        sqlstr = sqlstr + ",tb1.J001407 as tb1_J001407"

        sqlstr = sqlstr + ",tb1.J001408 as tb1_J001408"

        sqlstr = sqlstr + ",tb1.J001409 as tb1_J001409"

        sqlstr = sqlstr + ",tb1.J001410 as tb1_J001410"

        sqlstr = sqlstr + ",tb1.J001411 as tb1_J001411"

        sqlstr = sqlstr + ",tb1.J001412 as tb1_J001412"

        sqlstr = sqlstr + ",tb1.J001413 as tb1_J001413"

        sqlstr = sqlstr + ",tb1.J001414 as tb1_J001414"

        sqlstr = sqlstr + ",tb1.J001415 as tb1_J001415"

        sqlstr = sqlstr + ",tb1.J001416 as tb1_J001416"

        sqlstr = sqlstr + ",tb1.J001417 as tb1_J001417"

        sqlstr = sqlstr + ",tb1.J001418 as tb1_J001418"

        sqlstr = sqlstr + ",tb1.J001419 as tb1_J001419"

        sqlstr = sqlstr + ",tb1.J001420 as tb1_J001420"

        sqlstr = sqlstr + ",tb1.J001501 as tb1_J001501"

        sqlstr = sqlstr + ",tb1.J001502 as tb1_J001502"

        sqlstr = sqlstr + ",tb1.J001503 as tb1_J001503"

        sqlstr = sqlstr + ",tb1.J001504 as tb1_J001504"

        sqlstr = sqlstr + ",tb1.J001505 as tb1_J001505"

        sqlstr = sqlstr + ",tb1.J001506 as tb1_J001506"

        sqlstr = sqlstr + ",tb1.J001507 as tb1_J001507"

        sqlstr = sqlstr + ",tb1.J001508 as tb1_J001508"

        sqlstr = sqlstr + ",tb1.J001509 as tb1_J001509"

        sqlstr = sqlstr + ",tb1.J001510 as tb1_J001510"

        sqlstr = sqlstr + ",tb1.J001511 as tb1_J001511"

        sqlstr = sqlstr + ",tb1.J001512 as tb1_J001512"

        sqlstr = sqlstr + ",tb1.J001513 as tb1_J001513"

        sqlstr = sqlstr + ",tb1.J001514 as tb1_J001514"

        sqlstr = sqlstr + ",tb1.J001515 as tb1_J001515"

        sqlstr = sqlstr + ",tb1.J001516 as tb1_J001516"

        sqlstr = sqlstr + ",tb1.J001517 as tb1_J001517"

        sqlstr = sqlstr + ",tb1.J001518 as tb1_J001518"

        sqlstr = sqlstr + ",tb1.J001519 as tb1_J001519"

        sqlstr = sqlstr + ",tb1.J001520 as tb1_J001520"

        sqlstr = sqlstr + ",tb1.J001601 as tb1_J001601"

        sqlstr = sqlstr + ",tb1.J001602 as tb1_J001602"

        sqlstr = sqlstr + ",tb1.J001603 as tb1_J001603"

        sqlstr = sqlstr + ",tb1.J001604 as tb1_J001604"

        sqlstr = sqlstr + ",tb1.J001605 as tb1_J001605"

        sqlstr = sqlstr + ",tb1.J001606 as tb1_J001606"

        sqlstr = sqlstr + ",tb1.J001607 as tb1_J001607"

        sqlstr = sqlstr + ",tb1.J001608 as tb1_J001608"

        sqlstr = sqlstr + ",tb1.J001609 as tb1_J001609"

        sqlstr = sqlstr + ",tb1.J001610 as tb1_J001610"

        sqlstr = sqlstr + ",tb1.J001611 as tb1_J001611"

        sqlstr = sqlstr + ",tb1.J001612 as tb1_J001612"

        sqlstr = sqlstr + ",tb1.J001613 as tb1_J001613"

        sqlstr = sqlstr + ",tb1.J001614 as tb1_J001614"

        sqlstr = sqlstr + ",tb1.J001615 as tb1_J001615"

        sqlstr = sqlstr + ",tb1.J001616 as tb1_J001616"

        sqlstr = sqlstr + ",tb1.J001617 as tb1_J001617"

        sqlstr = sqlstr + ",tb1.J001618 as tb1_J001618"

        sqlstr = sqlstr + ",tb1.J001619 as tb1_J001619"

        sqlstr = sqlstr + ",tb1.J001620 as tb1_J001620"

        sqlstr = sqlstr + ",tb1.J001701 as tb1_J001701"

        sqlstr = sqlstr + ",tb1.J001702 as tb1_J001702"

        sqlstr = sqlstr + ",tb1.J001703 as tb1_J001703"

        sqlstr = sqlstr + ",tb1.J001704 as tb1_J001704"

        sqlstr = sqlstr + ",tb1.J001705 as tb1_J001705"

        sqlstr = sqlstr + ",tb1.J001706 as tb1_J001706"

        sqlstr = sqlstr + ",tb1.J001707 as tb1_J001707"

        sqlstr = sqlstr + ",tb1.J001708 as tb1_J001708"

        sqlstr = sqlstr + ",tb1.J001709 as tb1_J001709"

        sqlstr = sqlstr + ",tb1.J001710 as tb1_J001710"

        sqlstr = sqlstr + ",tb1.J001711 as tb1_J001711"

        sqlstr = sqlstr + ",tb1.J001712 as tb1_J001712"

        sqlstr = sqlstr + ",tb1.J001713 as tb1_J001713"

        sqlstr = sqlstr + ",tb1.J001714 as tb1_J001714"

        sqlstr = sqlstr + ",tb1.J001715 as tb1_J001715"

        sqlstr = sqlstr + ",tb1.J001716 as tb1_J001716"

        sqlstr = sqlstr + ",tb1.J001717 as tb1_J001717"

        sqlstr = sqlstr + ",tb1.J001718 as tb1_J001718"

        sqlstr = sqlstr + ",tb1.J001719 as tb1_J001719"

        sqlstr = sqlstr + ",tb1.J001720 as tb1_J001720"


        sqlstr = sqlstr + ",tb1.J001801 as tb1_J001801"

        sqlstr = sqlstr + ",tb1.J001802 as tb1_J001802"

        sqlstr = sqlstr + ",tb1.J001803 as tb1_J001803"

        sqlstr = sqlstr + ",tb1.J001804 as tb1_J001804"

        sqlstr = sqlstr + ",tb1.J001805 as tb1_J001805"

        sqlstr = sqlstr + ",tb1.J001806 as tb1_J001806"

        sqlstr = sqlstr + ",tb1.J001807 as tb1_J001807"

        sqlstr = sqlstr + ",tb1.J001808 as tb1_J001808"

        sqlstr = sqlstr + ",tb1.J001809 as tb1_J001809"

        sqlstr = sqlstr + ",tb1.J001810 as tb1_J001810"

        sqlstr = sqlstr + ",tb1.J001811 as tb1_J001811"

        sqlstr = sqlstr + ",tb1.J001812 as tb1_J001812"

        sqlstr = sqlstr + ",tb1.J001813 as tb1_J001813"

        sqlstr = sqlstr + ",tb1.J001814 as tb1_J001814"

        sqlstr = sqlstr + ",tb1.J001815 as tb1_J001815"

        sqlstr = sqlstr + ",tb1.J001816 as tb1_J001816"

        sqlstr = sqlstr + ",tb1.J001817 as tb1_J001817"

        sqlstr = sqlstr + ",tb1.J001818 as tb1_J001818"

        sqlstr = sqlstr + ",tb1.J001819 as tb1_J001819"

        sqlstr = sqlstr + ",tb1.J001820 as tb1_J001820"

        sqlstr = sqlstr + ",tb1.J001901 as tb1_J001901"

        sqlstr = sqlstr + ",tb1.J001902 as tb1_J001902"

        sqlstr = sqlstr + ",tb1.J001903 as tb1_J001903"

        sqlstr = sqlstr + ",tb1.J001904 as tb1_J001904"

        sqlstr = sqlstr + ",tb1.J001905 as tb1_J001905"

        sqlstr = sqlstr + ",tb1.J001906 as tb1_J001906"

        sqlstr = sqlstr + ",tb1.J001907 as tb1_J001907"

        sqlstr = sqlstr + ",tb1.J001908 as tb1_J001908"

        sqlstr = sqlstr + ",tb1.J001909 as tb1_J001909"

        sqlstr = sqlstr + ",tb1.J001910 as tb1_J001910"

        sqlstr = sqlstr + ",tb1.J001911 as tb1_J001911"

        sqlstr = sqlstr + ",tb1.J001912 as tb1_J001912"

        sqlstr = sqlstr + ",tb1.J001913 as tb1_J001913"

        sqlstr = sqlstr + ",tb1.J001914 as tb1_J001914"

        sqlstr = sqlstr + ",tb1.J001915 as tb1_J001915"

        sqlstr = sqlstr + ",tb1.J001916 as tb1_J001916"

        sqlstr = sqlstr + ",tb1.J001917 as tb1_J001917"

        sqlstr = sqlstr + ",tb1.J001918 as tb1_J001918"

        sqlstr = sqlstr + ",tb1.J001919 as tb1_J001919"

        sqlstr = sqlstr + ",tb1.J001920 as tb1_J001920"

        ' HNAME comes from the same scalar subquery as in J03印_Print, so a duplicated 保険者マスタ key
        ' makes this report fail as well.
        sqlstr = sqlstr + ",(select HNM from 保険者マスタ where " +
                          " TCD=tb1.TCD " +
                          " and " +
                          " HCD=tb1.HCD) as HNAME"


        ' The eleven era constants are computed exactly as in J03印_Print, from gﾈﾝﾄﾞ plus or minus
        ' up to five years.
        sqlstr = sqlstr + ",'" + cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") + "' as Wareki"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki1"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki2"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki3"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki4"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki5"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki01"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki02"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki03"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki04"

        sqlstr = sqlstr + ",'" + cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") + "' as Wareki05"

        sqlstr = sqlstr + ", hm1.TNM as hm1_TNM"
        sqlstr = sqlstr + ", hm1.HNM as hm1_HNM"
        sqlstr = sqlstr + ", tm1.TNM as tm1_TNM"
        ' This produces the same three-digit code as J03印, with oldhcd preferred when positive.
        sqlstr = sqlstr + ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"


        sqlstr = sqlstr + ", jm1.印刷F as jm1_印刷F"
        sqlstr = sqlstr + ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        sqlstr = sqlstr + ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        sqlstr = sqlstr + ", gm1.GENGO as gm1_GENGO"
        sqlstr = sqlstr + ", gm1.SDATE as gm1_SDATE"
        sqlstr = sqlstr + ", gm2.GENGO as gm2_GENGO"
        sqlstr = sqlstr + ", gm2.SDATE as gm2_SDATE"
        sqlstr = sqlstr + ", gm3.GENGO as gm3_GENGO"
        sqlstr = sqlstr + ", gm3.SDATE as gm3_SDATE"

        Dim st As Date
        ' The st rule is written out again here. Changing the month offsets or code ranges in one
        ' method leaves the other on the old rule, and stuki and gm3 would then differ between the
        ' two reports.
        st = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or
                gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999,
                DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        sqlstr = sqlstr + ",'" + st + "' as stuki"

        ' Rows come from JISY05; the joins, filter and ordering that follow match those of the
        ' J03印 query.
        sqlstr = sqlstr + " from JISY05 as tb1"
        sqlstr = sqlstr + " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and " +
                            " hm1.HCD = tb1.HCD"
        sqlstr = sqlstr + " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Status rows are joined with DIV 'J' here too, so both reports show the same 印刷F and
        ' check date/time for a given NENDO/TCD/HCD.
        sqlstr = sqlstr + " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        sqlstr = sqlstr + " left join GENGO as gm1 on gm1.SDATE <= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "' AND gm1.EDATE >= '" + gﾈﾝﾄﾞ.ToString("yyyyMMdd") + "'"
        sqlstr = sqlstr + " left join GENGO as gm2 on gm2.SDATE <= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "' AND gm2.EDATE >= '" + gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") + "'"
        sqlstr = sqlstr + " left join GENGO as gm3 on gm3.SDATE <= '" + st.ToString("yyyyMMdd") + "' AND gm3.EDATE >= '" + st.ToString("yyyyMMdd") + "'"

        ' The filter has the same shape as in J03印_Print: gikbn1 0 selects the single HCD equal to
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, subject to the same culture-dependent NENDO comparison.
        sqlstr = sqlstr + "  where tb1.NENDO =  '" + gﾈﾝﾄﾞ + "' " +
                                  " and " +
                                  " tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString +
                                  " and " +
                                  " ((tb1.HCD =  " + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString + " " +
                                  " and " +
                                  " " + gikbn1.ToString + " = 0) "
        ' gikbn1 1 switches to every HCD flagged SEL 1 in 保険者マスタ, and other gikbn1 values select
        ' nothing.
        sqlstr = sqlstr + " or ( " +
                          " (select SEL from 保険者マスタ where " +
                          " TCD = tb1.TCD " +
                          " and " +
                          " HCD = tb1.HCD) " +
                          " = 1 " +
                          " and " +
                          " " + gikbn1.ToString + "= 1))"

        '組合と政管退出対応
        sqlstr = sqlstr + " and tb1.HCD between 300 and 887"


        ' The HCD 300 to 887 limit also applies before this ascending sort, so both reports cover
        ' the same HCD range.
        sqlstr = sqlstr + " order by tb1.hcd"
        sqlstr = sqlstr + ";"


        ' As in J03印_Print, only the PrintExec call is guarded. Errors during string building
        ' escape unwrapped.
        Try
            If PrintExec("J04印", sqlstr) = True Then
                ret = True
            End If
        Catch ex As Exception

            ' The message becomes "J04印" directly followed by the PrintExec error text, with the
            ' cause kept as InnerException.
            Throw New Exception("J04印" + ex.Message, ex)
        End Try
        ' Returns True only after PrintExec returned True. Otherwise it returns False, or the
        ' exception above has already propagated.
        Return ret

    End Function

End Class
