' Builds one SQL query for a report and passes it to PrintExec under the name "J070311印",
' returning whether that call reported success. The query takes the J-prefixed columns of JISY08K7
' for one year and prefecture. It adds insurer and prefecture names, a status row, three era rows,
' and era-formatted year labels for up to five years either side of gﾈﾝﾄﾞ. It also adds a form
' title chosen by gskbn1. Everything comes from the class's shared selection fields (gﾈﾝﾄﾞ,
' gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gikbn1, gskbn1), so they must hold the wanted selection
' before the call.
Imports Microsoft.Reporting.WebForms
Imports System.Data.OleDb

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when PrintExec returns True. Exceptions are not swallowed: they are
    ''' rethrown with the report name and gskbn1 added to the message.
    ''' </summary>
    Function J070311印_Print() As Boolean
        ' Starts as False, so a PrintExec result other than True leaves the function returning
        ' False.
        J070311印_Print = False
        Dim w_Sql As String = ""

        w_Sql = "select "

        ' Each column gets a tb1_ alias, like the hm1_, jm1_ and gm1_ aliases of the joined
        ' tables. Renaming an alias changes the field name the result set exposes to the report.
        w_Sql = w_Sql & " tb1.NENDO as tb1_NENDO"
        w_Sql = w_Sql & ",tb1.TCD as tb1_TCD"
        w_Sql = w_Sql & ",tb1.HCD as tb1_HCD"
        w_Sql = w_Sql & ",tb1.J0011 as tb1_J0011"
        w_Sql = w_Sql & ",tb1.J0012 as tb1_J0012"
        w_Sql = w_Sql & ",tb1.J0013 as tb1_J0013"
        w_Sql = w_Sql & ",tb1.J0015 as tb1_J0015"
        w_Sql = w_Sql & ",tb1.J0016 as tb1_J0016"
        w_Sql = w_Sql & ",tb1.J0017 as tb1_J0017"
        w_Sql = w_Sql & ",tb1.J0018 as tb1_J0018"
        w_Sql = w_Sql & ",tb1.J0019 as tb1_J0019"
        w_Sql = w_Sql & ",tb1.J0021 as tb1_J0021"
        w_Sql = w_Sql & ",tb1.J0022 as tb1_J0022"
        w_Sql = w_Sql & ",tb1.J0023 as tb1_J0023"
        w_Sql = w_Sql & ",tb1.J0029 as tb1_J0029"
        w_Sql = w_Sql & ",tb1.J0025 as tb1_J0025"
        w_Sql = w_Sql & ",tb1.J0026 as tb1_J0026"
        w_Sql = w_Sql & ",tb1.J0027 as tb1_J0027"
        w_Sql = w_Sql & ",tb1.J0028 as tb1_J0028"
        w_Sql = w_Sql & ",tb1.J0031 as tb1_J0031"
        w_Sql = w_Sql & ",tb1.J0032 as tb1_J0032"
        w_Sql = w_Sql & ",tb1.J0033 as tb1_J0033"
        w_Sql = w_Sql & ",tb1.J0039 as tb1_J0039"
        w_Sql = w_Sql & ",tb1.J0035 as tb1_J0035"
        w_Sql = w_Sql & ",tb1.J0036 as tb1_J0036"
        w_Sql = w_Sql & ",tb1.J0037 as tb1_J0037"
        w_Sql = w_Sql & ",tb1.J0038 as tb1_J0038"
        w_Sql = w_Sql & ",tb1.J0041 as tb1_J0041"
        w_Sql = w_Sql & ",tb1.J0042 as tb1_J0042"
        w_Sql = w_Sql & ",tb1.J0043 as tb1_J0043"
        w_Sql = w_Sql & ",tb1.J0049 as tb1_J0049"
        w_Sql = w_Sql & ",tb1.J0045 as tb1_J0045"
        w_Sql = w_Sql & ",tb1.J0046 as tb1_J0046"
        w_Sql = w_Sql & ",tb1.J0047 as tb1_J0047"
        w_Sql = w_Sql & ",tb1.J0048 as tb1_J0048"
        w_Sql = w_Sql & ",tb1.J0051 as tb1_J0051"
        w_Sql = w_Sql & ",tb1.J0052 as tb1_J0052"
        w_Sql = w_Sql & ",tb1.J0053 as tb1_J0053"
        w_Sql = w_Sql & ",tb1.J0059 as tb1_J0059"
        w_Sql = w_Sql & ",tb1.J0055 as tb1_J0055"
        w_Sql = w_Sql & ",tb1.J0056 as tb1_J0056"
        w_Sql = w_Sql & ",tb1.J0057 as tb1_J0057"
        w_Sql = w_Sql & ",tb1.J0058 as tb1_J0058"
        w_Sql = w_Sql & ",tb1.J0061 as tb1_J0061"
        w_Sql = w_Sql & ",tb1.J0062 as tb1_J0062"
        w_Sql = w_Sql & ",tb1.J0071 as tb1_J0071"
        w_Sql = w_Sql & ",tb1.J0072 as tb1_J0072"
        w_Sql = w_Sql & ",tb1.J0073 as tb1_J0073"
        w_Sql = w_Sql & ",tb1.J0075 as tb1_J0075"
        w_Sql = w_Sql & ",tb1.J0076 as tb1_J0076"
        w_Sql = w_Sql & ",tb1.J0078 as tb1_J0078"
        w_Sql = w_Sql & ",tb1.J0079 as tb1_J0079"
        w_Sql = w_Sql & ",tb1.J0081 as tb1_J0081"
        w_Sql = w_Sql & ",tb1.J0082 as tb1_J0082"
        w_Sql = w_Sql & ",tb1.J0083 as tb1_J0083"
        w_Sql = w_Sql & ",tb1.J0085 as tb1_J0085"
        w_Sql = w_Sql & ",tb1.J0086 as tb1_J0086"
        w_Sql = w_Sql & ",tb1.J0088 as tb1_J0088"
        w_Sql = w_Sql & ",tb1.J0089 as tb1_J0089"
        w_Sql = w_Sql & ",tb1.J0091 as tb1_J0091"
        w_Sql = w_Sql & ",tb1.J0092 as tb1_J0092"
        w_Sql = w_Sql & ",tb1.J0093 as tb1_J0093"
        w_Sql = w_Sql & ",tb1.J0095 as tb1_J0095"
        w_Sql = w_Sql & ",tb1.J0096 as tb1_J0096"
        w_Sql = w_Sql & ",tb1.J0098 as tb1_J0098"
        w_Sql = w_Sql & ",tb1.J0099 as tb1_J0099"
        w_Sql = w_Sql & ",tb1.J0101 as tb1_J0101"
        w_Sql = w_Sql & ",tb1.J0102 as tb1_J0102"
        w_Sql = w_Sql & ",tb1.J0103 as tb1_J0103"
        w_Sql = w_Sql & ",tb1.J0105 as tb1_J0105"
        w_Sql = w_Sql & ",tb1.J0106 as tb1_J0106"
        w_Sql = w_Sql & ",tb1.J0108 as tb1_J0108"
        w_Sql = w_Sql & ",tb1.J0109 as tb1_J0109"
        w_Sql = w_Sql & ",tb1.J0111 as tb1_J0111"
        w_Sql = w_Sql & ",tb1.J0112 as tb1_J0112"
        w_Sql = w_Sql & ",tb1.J0113 as tb1_J0113"
        w_Sql = w_Sql & ",tb1.J0115 as tb1_J0115"
        w_Sql = w_Sql & ",tb1.J0116 as tb1_J0116"
        w_Sql = w_Sql & ",tb1.J0118 as tb1_J0118"
        w_Sql = w_Sql & ",tb1.J0119 as tb1_J0119"
        w_Sql = w_Sql & ",tb1.J0121 as tb1_J0121"
        w_Sql = w_Sql & ",tb1.J0122 as tb1_J0122"
        w_Sql = w_Sql & ",tb1.J0131 as tb1_J0131"
        w_Sql = w_Sql & ",tb1.J0132 as tb1_J0132"
        w_Sql = w_Sql & ",tb1.J0133 as tb1_J0133"
        w_Sql = w_Sql & ",tb1.J0139 as tb1_J0139"
        w_Sql = w_Sql & ",tb1.J0135 as tb1_J0135"
        w_Sql = w_Sql & ",tb1.J0136 as tb1_J0136"
        w_Sql = w_Sql & ",tb1.J0137 as tb1_J0137"
        w_Sql = w_Sql & ",tb1.J0138 as tb1_J0138"
        w_Sql = w_Sql & ",tb1.J0141 as tb1_J0141"
        w_Sql = w_Sql & ",tb1.J0142 as tb1_J0142"
        w_Sql = w_Sql & ",tb1.J0143 as tb1_J0143"
        w_Sql = w_Sql & ",tb1.J0149 as tb1_J0149"
        w_Sql = w_Sql & ",tb1.J0145 as tb1_J0145"
        w_Sql = w_Sql & ",tb1.J0146 as tb1_J0146"
        w_Sql = w_Sql & ",tb1.J0147 as tb1_J0147"
        w_Sql = w_Sql & ",tb1.J0148 as tb1_J0148"
        w_Sql = w_Sql & ",tb1.J0151 as tb1_J0151"
        w_Sql = w_Sql & ",tb1.J0152 as tb1_J0152"
        w_Sql = w_Sql & ",tb1.J0161 as tb1_J0161"
        w_Sql = w_Sql & ",tb1.J0162 as tb1_J0162"
        w_Sql = w_Sql & ",tb1.J0163 as tb1_J0163"
        w_Sql = w_Sql & ",tb1.J0165 as tb1_J0165"
        w_Sql = w_Sql & ",tb1.J0166 as tb1_J0166"
        w_Sql = w_Sql & ",tb1.J0167 as tb1_J0167"
        w_Sql = w_Sql & ",tb1.J0168 as tb1_J0168"
        w_Sql = w_Sql & ",tb1.J0169 as tb1_J0169"
        w_Sql = w_Sql & ",tb1.J0171 as tb1_J0171"
        w_Sql = w_Sql & ",tb1.J0172 as tb1_J0172"
        w_Sql = w_Sql & ",tb1.J0173 as tb1_J0173"
        w_Sql = w_Sql & ",tb1.J0175 as tb1_J0175"
        w_Sql = w_Sql & ",tb1.J0176 as tb1_J0176"
        w_Sql = w_Sql & ",tb1.J0177 as tb1_J0177"
        w_Sql = w_Sql & ",tb1.J0178 as tb1_J0178"
        w_Sql = w_Sql & ",tb1.J0179 as tb1_J0179"
        w_Sql = w_Sql & ",tb1.J0181 as tb1_J0181"
        w_Sql = w_Sql & ",tb1.J0182 as tb1_J0182"
        w_Sql = w_Sql & ",tb1.J0191 as tb1_J0191"
        w_Sql = w_Sql & ",tb1.J0192 as tb1_J0192"
        w_Sql = w_Sql & ",tb1.J0193 as tb1_J0193"
        w_Sql = w_Sql & ",tb1.J0001 as tb1_J0001"
        w_Sql = w_Sql & ",tb1.J0063 as tb1_J0063"
        w_Sql = w_Sql & ",tb1.J0123 as tb1_J0123"


        ' Correlated lookup of the insurer name for each row, giving the same value as hm1_HNM
        ' through the join. As a scalar subquery it errors if 保険者マスタ holds more than one row for a
        ' TCD/HCD pair.
        w_Sql += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ' The era labels are computed in VB, not SQL, and embedded as quoted literals, so every
        ' row carries the same values with spaces removed. Wareki3 is gﾈﾝﾄﾞ plus three years;
        ' Wareki02 is gﾈﾝﾄﾞ minus two years.
        w_Sql = w_Sql & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        w_Sql = w_Sql & ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        w_Sql = w_Sql & ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        w_Sql = w_Sql & ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        w_Sql = w_Sql & ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        w_Sql = w_Sql & ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        w_Sql = w_Sql & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        w_Sql = w_Sql & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        w_Sql = w_Sql & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        w_Sql = w_Sql & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        w_Sql = w_Sql & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        w_Sql = w_Sql & ", hm1.TNM as hm1_TNM"
        w_Sql = w_Sql & ", hm1.HNM as hm1_HNM"
        w_Sql = w_Sql & ", tm1.TNM as tm1_TNM"

        ' Three-digit insurer code that prefers oldhcd when it is positive. With oldhcd 0 and hcd
        ' 305 it yields '305'; with oldhcd 12 it yields '012'. FM drops the sign padding. With no
        ' hm1 match, both are null and the result is null.
        w_Sql = w_Sql & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"

        w_Sql = w_Sql & ", jm1.印刷F as jm1_印刷F"
        w_Sql = w_Sql & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is formatted as 24-hour text, so the report receives a string rather than
        ' a time value.
        w_Sql = w_Sql & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the era rows covering gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and d, joined further down.
        w_Sql = w_Sql & ", gm1.GENGO as gm1_GENGO"
        w_Sql = w_Sql & ", gm1.SDATE as gm1_SDATE"

        w_Sql = w_Sql & ", gm2.GENGO as gm2_GENGO"
        w_Sql = w_Sql & ", gm2.SDATE as gm2_SDATE"

        w_Sql = w_Sql & ", gm3.GENGO as gm3_GENGO"
        w_Sql = w_Sql & ", gm3.SDATE as gm3_SDATE"

        ' VB's And binds tighter than Or, so the test reads "1 to 299, or 0, or 999". Those
        ' insurer numbers step gﾈﾝｹﾞﾂ back three months; any other number steps back two. For
        ' example, insurer 150 goes back three months and 305 goes back two. IIf evaluates both
        ' DateAdd calls either way.
        Dim d As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' d becomes text through the default Date-to-String conversion, so its format follows the
        ' current culture. This differs from the yyyyMMdd form used for the era joins.
        w_Sql = w_Sql & ",'" & d & "' as stuki"


        ' gskbn1 picks the form title and target-year caption: "7311"–"7319" and "731A" map to
        ' sub-forms 1 to 10. Any other value gives empty captions but the query still runs. The
        ' same gskbn1 also filters tb1.KBN below, so the title and rows stay tied to one code.
        Select Case gskbn1
            Case "7311"
                w_Sql = w_Sql & ",'様式第７－３（その１－１）' as 様式名"
                w_Sql = w_Sql & ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7312"
                w_Sql = w_Sql & ",'様式第７－３（その１－２）' as 様式名"
                w_Sql = w_Sql & ",'（国保組合従来分（平成28年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7313"
                w_Sql = w_Sql & ",'様式第７－３（その１－３）' as 様式名"
                w_Sql = w_Sql & ",'（国保組合従来分（平成29年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7314"
                w_Sql = w_Sql & ",'様式第７－３（その１－４）' as 様式名"
                w_Sql = w_Sql & ",'（国保組合従来分（平成30年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7315"
                w_Sql = w_Sql & ",'様式第７－３（その１－５）' as 様式名"
                w_Sql = w_Sql & ",'（国保組合従来分（令和１年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7316"
                w_Sql = w_Sql & ",'様式第７－３（その１－６）' as 様式名"
                w_Sql = w_Sql & ",'（国保組合従来分（令和２年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7317"
                w_Sql = w_Sql & ",'様式第７－３（その１－７）' as 様式名"
                w_Sql = w_Sql & ",'（国保組合従来分（令和３年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7318"
                w_Sql = w_Sql & ",'様式第７－３（その１－８）' as 様式名"
                w_Sql = w_Sql & ",'（国保組合従来分（令和４年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "7319"
                w_Sql = w_Sql & ",'様式第７－３（その１－９）' as 様式名"
                w_Sql = w_Sql & ",'（国保組合従来分（令和５年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case "731A"
                w_Sql = w_Sql & ",'様式第７－３（その１－１０）' as 様式名"
                w_Sql = w_Sql & ",'（国保組合従来分（令和６年度分再掲）/70歳以上現役並み所得者の７割給付分）' as 対象年度"
            Case Else
                w_Sql = w_Sql & ",'' as 様式名"
                w_Sql = w_Sql & ",'' as 対象年度"
        End Select


        ' JISY08K7 supplies the rows. Every other table only adds columns through left joins, so a
        ' missing match gives nulls rather than dropping the row.
        w_Sql = w_Sql & " from JISY08K7 as tb1"

        w_Sql = w_Sql & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        w_Sql = w_Sql & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping on every selected column collapses only exact duplicate 状況F rows. Two rows
        ' differing in, say, ﾁｪｯｸ時間 both match and duplicate the tb1 row. DIV='J' sits in the join
        ' condition, so rows without a status still appear.
        w_Sql = w_Sql & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The era ranges are compared as yyyyMMdd strings, which sort chronologically. A date
        ' inside more than one GENGO range would repeat each row.
        w_Sql = w_Sql & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        w_Sql = w_Sql & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        w_Sql = w_Sql & " left join GENGO as gm3 on gm3.SDATE <= '" & d.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & d.ToString("yyyyMMdd") & "'"

        ' With gikbn1 = 0 only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. With gikbn1 = 1 every insurer
        ' whose SEL is 1 is selected. Both cases are limited to HCD 300–887, so gikbn1 = 0 with
        ' insurer 150 returns no rows. NENDO is compared with gﾈﾝﾄﾞ's culture-formatted text, and
        ' only gskbn1 has its quotes doubled.
        w_Sql = w_Sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                             & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                             & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                             & "  and   " & gikbn1.ToString() & " = 0)" _
                             & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" _
                             & "  and   " & gikbn1.ToString() & "= 1))" _
                             & "  and  tb1.HCD between 300 and 887" _
                             & "  and  tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"
        ' Rows come back ordered by insurer number, which fixes the order the report receives
        ' them.
        w_Sql = w_Sql & " order by tb1.hcd"

        ' The statement ends with a semicolon before being handed to PrintExec.
        w_Sql = w_Sql & ";"

        Try
            ' PrintExec receives the report name and the finished SQL. Only a True result sets the
            ' return value.
            If PrintExec("J070311印", w_Sql) = True Then
                J070311印_Print = True
            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message gains a prefix
            ' such as "J070311印(7312) ", so the failing form can be identified.
            Throw New Exception("J070311印(" & gskbn1 & ") " & ex.Message, ex)
        End Try

        ' Returns the value held in the function-name variable, which is True only after PrintExec
        ' succeeded.
        Return J070311印_Print
    End Function

End Class
