' Builds one SQL query for the 様式第７－４（その１） report and hands it to PrintExec under the report key
' J070411印. The query takes rows from JISY08K7 for the selected year, prefecture and form code,
' adds insurer and prefecture names, and adds the latest check status from 状況F. It also adds era
' (GENGO) rows for the year, the month and a derived reference month, plus Japanese-era year
' labels precomputed through cm.GetWareki. All selection input comes from class-level values
' (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gikbn1, gskbn1), so these must be filled in before
' the call.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI
Imports System.Data.OleDb

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page


#Region "様式第７－４（その１）　入力用データ印字"
    '***************** 様式第７－４（その１）　報告書 Start  ************************************************
    Public Function J070411印_Print() As Boolean
        ' Stays False unless PrintExec returns normally, because any exception is rethrown and
        ' never reaches the Return.
        Dim ret As Boolean = False
        Dim strsql As String = ""

        ' Every column gets a tb1_ alias so the report can bind to fixed field names, and the
        ' order of the list does not matter to it.
        strsql = "select "
        strsql += " tb1.NENDO as tb1_NENDO"
        strsql += ",tb1.TCD as tb1_TCD"
        strsql += ",tb1.HCD as tb1_HCD"
        strsql += ",tb1.J0011 as tb1_J0011"
        strsql += ",tb1.J0012 as tb1_J0012"
        strsql += ",tb1.J0013 as tb1_J0013"
        strsql += ",tb1.J0015 as tb1_J0015"
        strsql += ",tb1.J0016 as tb1_J0016"
        strsql += ",tb1.J0017 as tb1_J0017"
        strsql += ",tb1.J0018 as tb1_J0018"
        strsql += ",tb1.J0019 as tb1_J0019"
        strsql += ",tb1.J0021 as tb1_J0021"
        strsql += ",tb1.J0022 as tb1_J0022"
        strsql += ",tb1.J0023 as tb1_J0023"
        strsql += ",tb1.J0029 as tb1_J0029"
        strsql += ",tb1.J0025 as tb1_J0025"
        strsql += ",tb1.J0026 as tb1_J0026"
        strsql += ",tb1.J0027 as tb1_J0027"
        strsql += ",tb1.J0028 as tb1_J0028"
        strsql += ",tb1.J0031 as tb1_J0031"
        strsql += ",tb1.J0032 as tb1_J0032"
        strsql += ",tb1.J0033 as tb1_J0033"
        strsql += ",tb1.J0039 as tb1_J0039"
        strsql += ",tb1.J0035 as tb1_J0035"
        strsql += ",tb1.J0036 as tb1_J0036"
        strsql += ",tb1.J0037 as tb1_J0037"
        strsql += ",tb1.J0038 as tb1_J0038"
        strsql += ",tb1.J0041 as tb1_J0041"
        strsql += ",tb1.J0042 as tb1_J0042"
        strsql += ",tb1.J0043 as tb1_J0043"
        strsql += ",tb1.J0049 as tb1_J0049"
        strsql += ",tb1.J0045 as tb1_J0045"
        strsql += ",tb1.J0046 as tb1_J0046"
        strsql += ",tb1.J0047 as tb1_J0047"
        strsql += ",tb1.J0048 as tb1_J0048"
        strsql += ",tb1.J0051 as tb1_J0051"
        strsql += ",tb1.J0052 as tb1_J0052"
        strsql += ",tb1.J0053 as tb1_J0053"
        strsql += ",tb1.J0059 as tb1_J0059"
        strsql += ",tb1.J0055 as tb1_J0055"
        strsql += ",tb1.J0056 as tb1_J0056"
        strsql += ",tb1.J0057 as tb1_J0057"
        strsql += ",tb1.J0058 as tb1_J0058"
        strsql += ",tb1.J0061 as tb1_J0061"
        strsql += ",tb1.J0062 as tb1_J0062"
        strsql += ",tb1.J0071 as tb1_J0071"
        strsql += ",tb1.J0072 as tb1_J0072"
        strsql += ",tb1.J0073 as tb1_J0073"
        strsql += ",tb1.J0075 as tb1_J0075"
        strsql += ",tb1.J0076 as tb1_J0076"
        strsql += ",tb1.J0078 as tb1_J0078"
        strsql += ",tb1.J0079 as tb1_J0079"
        strsql += ",tb1.J0081 as tb1_J0081"
        strsql += ",tb1.J0082 as tb1_J0082"
        strsql += ",tb1.J0083 as tb1_J0083"
        strsql += ",tb1.J0085 as tb1_J0085"
        strsql += ",tb1.J0086 as tb1_J0086"
        strsql += ",tb1.J0088 as tb1_J0088"
        strsql += ",tb1.J0089 as tb1_J0089"
        strsql += ",tb1.J0091 as tb1_J0091"
        strsql += ",tb1.J0092 as tb1_J0092"
        strsql += ",tb1.J0093 as tb1_J0093"
        strsql += ",tb1.J0095 as tb1_J0095"
        strsql += ",tb1.J0096 as tb1_J0096"
        strsql += ",tb1.J0098 as tb1_J0098"
        strsql += ",tb1.J0099 as tb1_J0099"
        strsql += ",tb1.J0101 as tb1_J0101"
        strsql += ",tb1.J0102 as tb1_J0102"
        strsql += ",tb1.J0103 as tb1_J0103"
        strsql += ",tb1.J0105 as tb1_J0105"
        strsql += ",tb1.J0106 as tb1_J0106"
        strsql += ",tb1.J0108 as tb1_J0108"
        strsql += ",tb1.J0109 as tb1_J0109"
        strsql += ",tb1.J0111 as tb1_J0111"
        strsql += ",tb1.J0112 as tb1_J0112"
        strsql += ",tb1.J0113 as tb1_J0113"
        strsql += ",tb1.J0115 as tb1_J0115"
        strsql += ",tb1.J0116 as tb1_J0116"
        strsql += ",tb1.J0118 as tb1_J0118"
        strsql += ",tb1.J0119 as tb1_J0119"
        strsql += ",tb1.J0121 as tb1_J0121"
        strsql += ",tb1.J0122 as tb1_J0122"
        strsql += ",tb1.J0131 as tb1_J0131"
        strsql += ",tb1.J0132 as tb1_J0132"
        strsql += ",tb1.J0133 as tb1_J0133"
        strsql += ",tb1.J0139 as tb1_J0139"
        strsql += ",tb1.J0135 as tb1_J0135"
        strsql += ",tb1.J0136 as tb1_J0136"
        strsql += ",tb1.J0137 as tb1_J0137"
        strsql += ",tb1.J0138 as tb1_J0138"
        strsql += ",tb1.J0141 as tb1_J0141"
        strsql += ",tb1.J0142 as tb1_J0142"
        strsql += ",tb1.J0143 as tb1_J0143"
        strsql += ",tb1.J0149 as tb1_J0149"
        strsql += ",tb1.J0145 as tb1_J0145"
        strsql += ",tb1.J0146 as tb1_J0146"
        strsql += ",tb1.J0147 as tb1_J0147"
        strsql += ",tb1.J0148 as tb1_J0148"
        strsql += ",tb1.J0151 as tb1_J0151"
        strsql += ",tb1.J0152 as tb1_J0152"
        strsql += ",tb1.J0161 as tb1_J0161"
        strsql += ",tb1.J0162 as tb1_J0162"
        strsql += ",tb1.J0163 as tb1_J0163"
        strsql += ",tb1.J0165 as tb1_J0165"
        strsql += ",tb1.J0166 as tb1_J0166"
        strsql += ",tb1.J0167 as tb1_J0167"
        strsql += ",tb1.J0168 as tb1_J0168"
        strsql += ",tb1.J0169 as tb1_J0169"
        strsql += ",tb1.J0171 as tb1_J0171"
        strsql += ",tb1.J0172 as tb1_J0172"
        strsql += ",tb1.J0173 as tb1_J0173"
        strsql += ",tb1.J0175 as tb1_J0175"
        strsql += ",tb1.J0176 as tb1_J0176"
        strsql += ",tb1.J0177 as tb1_J0177"
        strsql += ",tb1.J0178 as tb1_J0178"
        strsql += ",tb1.J0179 as tb1_J0179"
        strsql += ",tb1.J0181 as tb1_J0181"
        strsql += ",tb1.J0182 as tb1_J0182"
        strsql += ",tb1.J0191 as tb1_J0191"
        strsql += ",tb1.J0192 as tb1_J0192"
        strsql += ",tb1.J0193 as tb1_J0193"
        ' These three columns are appended after the block above, and the aliases keep the report
        ' bindings independent of that position.
        strsql += ",tb1.J0001 as tb1_J0001"
        strsql += ",tb1.J0063 as tb1_J0063"
        strsql += ",tb1.J0123 as tb1_J0123"
        ' A correlated lookup of the insurer name; it yields NULL when no 保険者マスタ row matches,
        ' without dropping the tb1 row.
        strsql += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Era-year labels are computed in VB and embedded as string literals, so every result row
        ' carries the same values; spaces are stripped from what GetWareki returns.
        strsql += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' Negative offsets cover the five years before gﾈﾝﾄﾞ, matching the positive Wareki1 to
        ' Wareki5 columns after it.
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strsql += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        strsql += ", hm1.TNM as hm1_TNM"
        strsql += ", hm1.HNM as hm1_HNM"
        strsql += ", tm1.TNM as tm1_TNM"
        ' Prints the old insurer code when one is set (greater than 0), otherwise the current
        ' code, zero-padded to three digits: oldhcd 0 with hcd 42 gives '042', and oldhcd 7 gives
        ' '007'.
        strsql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsql += ", jm1.印刷F as jm1_印刷F"
        strsql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Only the time part is kept and formatted as a 24-hour HH24:MI:SS string so the report
        ' shows it as text.
        strsql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strsql += ", gm1.GENGO as gm1_GENGO"
        strsql += ", gm1.SDATE as gm1_SDATE"
        strsql += ", gm2.GENGO as gm2_GENGO"
        strsql += ", gm2.SDATE as gm2_SDATE"
        strsql += ", gm3.GENGO as gm3_GENGO"
        strsql += ", gm3.SDATE as gm3_SDATE"

        ' Reference month for the report, also used for the gm3 era join below.
        Dim stuki As Date
        ' In VB, And binds tighter than Or, so the test is (1..299) or 0 or 999; for those insurer
        ' numbers the month goes back three months, and for any other number (e.g. 350) it goes
        ' back two. IIf evaluates both DateAdd calls and returns Object, which is converted to
        ' Date here.
        stuki = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 _
                    Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The Date is concatenated using the default string conversion, unlike the yyyyMMdd form
        ' used in the GENGO joins.
        strsql += ",'" & stuki & "' as stuki"

        ' The form code selects the printed form title and the covered-year caption, and the same
        ' code filters tb1.KBN in the WHERE clause.
        Select Case gskbn1
            Case "7411"
                strsql += ",'様式第７－４（その１－１）' as 様式名"
                strsql += ",'（国保組合従来分（平成27年度以前分再掲）/未就学児分）' as 対象年度"
            Case "7412"
                strsql += ",'様式第７－４（その１－２）' as 様式名"
                strsql += ",'（国保組合従来分（平成28年度分再掲）/未就学児分）' as 対象年度"
            Case "7413"
                strsql += ",'様式第７－４（その１－３）' as 様式名"
                strsql += ",'（国保組合従来分（平成29年度分再掲）/未就学児分）' as 対象年度"
            Case "7414"
                strsql += ",'様式第７－４（その１－４）' as 様式名"
                strsql += ",'（国保組合従来分（平成30年度分再掲）/未就学児分）' as 対象年度"
            Case "7415"
                strsql += ",'様式第７－４（その１－５）' as 様式名"
                strsql += ",'（国保組合従来分（令和１年度分再掲）/未就学児分）' as 対象年度"
            Case "7416"
                strsql += ",'様式第７－４（その１－６）' as 様式名"
                strsql += ",'（国保組合従来分（令和２年度分再掲）/未就学児分）' as 対象年度"
            Case "7417"
                strsql += ",'様式第７－４（その１－７）' as 様式名"
                strsql += ",'（国保組合従来分（令和３年度分再掲）/未就学児分）' as 対象年度"
            Case "7418"
                strsql += ",'様式第７－４（その１－８）' as 様式名"
                strsql += ",'（国保組合従来分（令和４年度分再掲）/未就学児分）' as 対象年度"
            Case "7419"
                strsql += ",'様式第７－４（その１－９）' as 様式名"
                strsql += ",'（国保組合従来分（令和５年度分再掲）/未就学児分）' as 対象年度"
            Case "741A"
                strsql += ",'様式第７－４（その１－１０）' as 様式名"
                strsql += ",'（国保組合従来分（令和６年度分再掲）/未就学児分）' as 対象年度"
            ' Unknown codes still emit both columns, as empty strings, so the result shape the
            ' report expects never changes.
            Case Else
                strsql += ",'' as 様式名"
                strsql += ",'' as 対象年度"
        End Select

        strsql += " from JISY08K7 as tb1"
        strsql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column acts as a DISTINCT, so identical 状況F rows do not
        ' multiply report rows; only DIV 'J' status rows are joined.
        strsql += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO join picks the era whose SDATE..EDATE range contains the date, compared as
        ' yyyyMMdd strings; if no era matches, the gm columns are NULL.
        strsql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"
        ' gikbn1 is spliced in as a literal, so the database sees a constant test. When it is 0,
        ' only the single insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken; when it is 1, every insurer flagged SEL =
        ' 1 in 保険者マスタ is taken. Either way, HCD must lie in 300..887, and gskbn1 has its quotes
        ' doubled before it is embedded.
        strsql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                    & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                    & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" _
                    & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) " _
                    & " and  tb1.HCD between 300 and 887 " _
                    & " and  tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"
        ' Sorting by insurer code fixes the order in which insurers are printed when several are
        ' selected.
        strsql += " order by tb1.hcd"
        strsql += ";"

        Try
            ' The SQL string and the report key are the only inputs PrintExec receives from this
            ' method, and its Boolean is passed straight back to the caller.
            ret = PrintExec("J070411印", strsql)
        Catch ex As Exception
            ' The exception is rewrapped with the method name and form code so a failure shows
            ' which sub-form was being printed; the original is kept as InnerException.
            Throw New Exception("J070411印(" & gskbn1 & ") " & ex.Message, ex)
        Finally
        End Try

        ' Returns PrintExec's result; this line is reached only when no exception occurred.
        Return ret
    End Function
#End Region

End Class
