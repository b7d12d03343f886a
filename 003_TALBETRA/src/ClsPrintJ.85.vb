' Builds one SQL query for a single form of the 様式第７－２ family and passes it, with the report name
' J070211印, to PrintExec; the method's Boolean result follows PrintExec's. The query reads
' JISY08K7 rows for one fiscal year, prefecture and form code. It adds insurer and prefecture
' names, print-status fields from 状況F, era rows from GENGO, and constant caption columns computed
' in VB. Every filter and caption comes from shared fields (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1, gskbn1), so they must be set before this method is called.
Imports System
Imports System.Data.OleDb
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page
'---------------------------------------------------------------------------
' プロパティ
'---------------------------------------------------------------------------

    Public Function J070211印_Print() As Boolean
        ' Stays False unless PrintExec reports success, so a False return means the report was not
        ' produced without any exception being raised.
        Dim rtn As Boolean = False
        Dim s As String = ""

        ' Every JISY08K7 column gets a tb1_ alias, in line with the hm1_, tm1_, jm1_ and gm
        ' prefixes on joined columns, so no two result columns share a name.
        s = "select "
        s += " tb1.NENDO as tb1_NENDO"
        s += ",tb1.TCD as tb1_TCD"
        s += ",tb1.HCD as tb1_HCD"
        s += ",tb1.J0011 as tb1_J0011"
        s += ",tb1.J0012 as tb1_J0012"
        s += ",tb1.J0013 as tb1_J0013"
        s += ",tb1.J0015 as tb1_J0015"
        s += ",tb1.J0016 as tb1_J0016"
        s += ",tb1.J0017 as tb1_J0017"
        s += ",tb1.J0018 as tb1_J0018"
        s += ",tb1.J0019 as tb1_J0019"
        s += ",tb1.J0021 as tb1_J0021"
        s += ",tb1.J0022 as tb1_J0022"
        s += ",tb1.J0023 as tb1_J0023"
        s += ",tb1.J0029 as tb1_J0029"
        s += ",tb1.J0025 as tb1_J0025"
        s += ",tb1.J0026 as tb1_J0026"
        s += ",tb1.J0027 as tb1_J0027"
        s += ",tb1.J0028 as tb1_J0028"
        s += ",tb1.J0031 as tb1_J0031"
        s += ",tb1.J0032 as tb1_J0032"
        s += ",tb1.J0033 as tb1_J0033"
        s += ",tb1.J0039 as tb1_J0039"
        s += ",tb1.J0035 as tb1_J0035"
        s += ",tb1.J0036 as tb1_J0036"
        s += ",tb1.J0037 as tb1_J0037"
        s += ",tb1.J0038 as tb1_J0038"
        s += ",tb1.J0041 as tb1_J0041"
        s += ",tb1.J0042 as tb1_J0042"
        s += ",tb1.J0043 as tb1_J0043"
        s += ",tb1.J0049 as tb1_J0049"
        s += ",tb1.J0045 as tb1_J0045"
        s += ",tb1.J0046 as tb1_J0046"
        s += ",tb1.J0047 as tb1_J0047"
        s += ",tb1.J0048 as tb1_J0048"
        s += ",tb1.J0051 as tb1_J0051"
        s += ",tb1.J0052 as tb1_J0052"
        s += ",tb1.J0053 as tb1_J0053"
        s += ",tb1.J0059 as tb1_J0059"
        s += ",tb1.J0055 as tb1_J0055"
        s += ",tb1.J0056 as tb1_J0056"
        s += ",tb1.J0057 as tb1_J0057"
        s += ",tb1.J0058 as tb1_J0058"
        s += ",tb1.J0061 as tb1_J0061"
        s += ",tb1.J0062 as tb1_J0062"
        s += ",tb1.J0071 as tb1_J0071"
        s += ",tb1.J0072 as tb1_J0072"
        s += ",tb1.J0073 as tb1_J0073"
        s += ",tb1.J0075 as tb1_J0075"
        s += ",tb1.J0076 as tb1_J0076"
        s += ",tb1.J0078 as tb1_J0078"
        s += ",tb1.J0079 as tb1_J0079"
        s += ",tb1.J0081 as tb1_J0081"
        s += ",tb1.J0082 as tb1_J0082"
        s += ",tb1.J0083 as tb1_J0083"
        s += ",tb1.J0085 as tb1_J0085"
        s += ",tb1.J0086 as tb1_J0086"
        s += ",tb1.J0088 as tb1_J0088"
        s += ",tb1.J0089 as tb1_J0089"
        s += ",tb1.J0091 as tb1_J0091"
        s += ",tb1.J0092 as tb1_J0092"
        s += ",tb1.J0093 as tb1_J0093"
        s += ",tb1.J0095 as tb1_J0095"
        s += ",tb1.J0096 as tb1_J0096"
        s += ",tb1.J0098 as tb1_J0098"
        s += ",tb1.J0099 as tb1_J0099"
        s += ",tb1.J0101 as tb1_J0101"
        s += ",tb1.J0102 as tb1_J0102"
        s += ",tb1.J0103 as tb1_J0103"
        s += ",tb1.J0105 as tb1_J0105"
        s += ",tb1.J0106 as tb1_J0106"
        s += ",tb1.J0108 as tb1_J0108"
        s += ",tb1.J0109 as tb1_J0109"
        s += ",tb1.J0111 as tb1_J0111"
        s += ",tb1.J0112 as tb1_J0112"
        s += ",tb1.J0113 as tb1_J0113"
        s += ",tb1.J0115 as tb1_J0115"
        s += ",tb1.J0116 as tb1_J0116"
        s += ",tb1.J0118 as tb1_J0118"
        s += ",tb1.J0119 as tb1_J0119"
        s += ",tb1.J0121 as tb1_J0121"
        s += ",tb1.J0122 as tb1_J0122"
        s += ",tb1.J0131 as tb1_J0131"
        s += ",tb1.J0132 as tb1_J0132"
        s += ",tb1.J0133 as tb1_J0133"
        s += ",tb1.J0139 as tb1_J0139"
        s += ",tb1.J0135 as tb1_J0135"
        s += ",tb1.J0136 as tb1_J0136"
        s += ",tb1.J0137 as tb1_J0137"
        s += ",tb1.J0138 as tb1_J0138"
        s += ",tb1.J0141 as tb1_J0141"
        s += ",tb1.J0142 as tb1_J0142"
        s += ",tb1.J0143 as tb1_J0143"
        s += ",tb1.J0149 as tb1_J0149"
        s += ",tb1.J0145 as tb1_J0145"
        s += ",tb1.J0146 as tb1_J0146"
        s += ",tb1.J0147 as tb1_J0147"
        s += ",tb1.J0148 as tb1_J0148"
        s += ",tb1.J0151 as tb1_J0151"
        s += ",tb1.J0152 as tb1_J0152"
        s += ",tb1.J0161 as tb1_J0161"
        s += ",tb1.J0162 as tb1_J0162"
        s += ",tb1.J0163 as tb1_J0163"
        s += ",tb1.J0165 as tb1_J0165"
        s += ",tb1.J0166 as tb1_J0166"
        s += ",tb1.J0167 as tb1_J0167"
        s += ",tb1.J0168 as tb1_J0168"
        s += ",tb1.J0169 as tb1_J0169"
        s += ",tb1.J0171 as tb1_J0171"
        s += ",tb1.J0172 as tb1_J0172"
        s += ",tb1.J0173 as tb1_J0173"
        s += ",tb1.J0175 as tb1_J0175"
        s += ",tb1.J0176 as tb1_J0176"
        s += ",tb1.J0177 as tb1_J0177"
        s += ",tb1.J0178 as tb1_J0178"
        s += ",tb1.J0179 as tb1_J0179"
        s += ",tb1.J0181 as tb1_J0181"
        s += ",tb1.J0182 as tb1_J0182"
        s += ",tb1.J0191 as tb1_J0191"
        s += ",tb1.J0192 as tb1_J0192"
        s += ",tb1.J0193 as tb1_J0193"
        s += ",tb1.J0001 as tb1_J0001"
        s += ",tb1.J0063 as tb1_J0063"
        s += ",tb1.J0123 as tb1_J0123"
        ' Correlated scalar subquery that takes the insurer name for this row's TCD/HCD. It must
        ' find at most one 保険者マスタ row, or the database rejects the query.
        s += ",(select HNM from 保険者マスタ where " 
        s += " TCD=tb1.TCD " 
        s += " and " 
        s += " HCD=tb1.HCD) as HNAME"
        ' The era strings are built in VB and embedded as quoted literals, so every row carries
        ' the same value. Spaces are stripped from GetWareki's output.
        s += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        ' Wareki1 to Wareki5 move gﾈﾝﾄﾞ forward 1 to 5 years, and Wareki01 to Wareki05 move it
        ' back 1 to 5 years. Wareki3, for example, is the era text for the fiscal year three years
        ' after gﾈﾝﾄﾞ.
        s += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        s += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        s += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        s += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        s += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        s += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        s += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        s += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        s += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        s += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        ' hm1_hcd shows oldhcd when it is positive and HCD otherwise, as three zero-padded digits
        ' with no leading space. For example, oldhcd 0 with HCD 42 gives 042.
        s += ", " &
            "hm1.TNM as hm1_TNM, " &
            "hm1.HNM as hm1_HNM, " &
            "tm1.TNM as tm1_TNM, " &
            "case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd, " &
            "jm1.印刷F as jm1_印刷F, " &
            "jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付, " &
            "to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間, " &
            "gm1.GENGO as gm1_GENGO, " &
            "gm1.SDATE as gm1_SDATE, " &
            "gm2.GENGO as gm2_GENGO, " &
            "gm2.SDATE as gm2_SDATE, " &
            "gm3.GENGO as gm3_GENGO, " &
            "gm3.SDATE as gm3_SDATE"
        ' Picks the start month for the year-month display. Because And binds tighter than Or, the
        ' test is (1..299) or 0 or 999. Example: with gﾈﾝｹﾞﾂ = 1 June, insurer 100 gives 1 March
        ' (three months back) and insurer 500 gives 1 April (two months back).
        Dim st As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1) And (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' CStr writes st in the current culture's short date form, so the text in stuki depends on
        ' the server locale.
        s += ",'" & CStr(st) & "' as stuki" '処理年月の表示に使う
        ' gskbn1 chooses the form title and target-year caption. The codes run 7211 to 7219, then
        ' 721A for the tenth form.
        Select Case gskbn1
            Case "7211"
                s += ",'様式第７－２（その１－１）' as 様式名"
                s += ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7212"
                s += ",'様式第７－２（その１－２）' as 様式名"
                s += ",'（国保組合従来分（平成28年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7213"
                s += ",'様式第７－２（その１－３）' as 様式名"
                s += ",'（国保組合従来分（平成29年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7214"
                s += ",'様式第７－２（その１－４）' as 様式名"
                s += ",'（国保組合従来分（平成30年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7215"
                s += ",'様式第７－２（その１－５）' as 様式名"
                s += ",'（国保組合従来分（令和１年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7216"
                s += ",'様式第７－２（その１－６）' as 様式名"
                s += ",'（国保組合従来分（令和２年度分再掲）/70歳以上一般の８割給付分）' as 対象年度" '2020/09
            Case "7217"
                s += ",'様式第７－２（その１－７）' as 様式名"
                s += ",'（国保組合従来分（令和３年度分再掲）/70歳以上一般の８割給付分）' as 対象年度" '2020/09
            Case "7218"
                s += ",'様式第７－２（その１－８）' as 様式名"
                s += ",'（国保組合従来分（令和４年度分再掲）/70歳以上一般の８割給付分）' as 対象年度"
            Case "7219"
                s += ",'様式第７－２（その１－９）' as 様式名"
                s += ",'（国保組合従来分（令和５年度分再掲）/70歳以上一般の８割給付分）' as 対象年度" '2020/09
            Case "721A"
                s += ",'様式第７－２（その１－１０）' as 様式名"
                s += ",'（国保組合従来分（令和６年度分再掲）/70歳以上一般の８割給付分）' as 対象年度" '2020/09

            ' Any other code still runs the query but leaves both captions empty. The same gskbn1
            ' also filters tb1.KBN below.
            Case Else
                s += ",'' as 様式名"
                s += ",'' as 対象年度"
        End Select
        s += " from JISY08K7 as tb1"
        s += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        s += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column makes jm1 distinct, so exact duplicate 状況F rows do not
        ' multiply report rows. Rows that differ in 印刷F or check date/time still produce one
        ' report row each.
        s += " left join " &
            "(select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 " &
            "from 状況F " &
            "group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 " &
            "on " &
            "jm1.NENDO=tb1.NENDO and " &
            "jm1.TCD=tb1.TCD and " &
            "jm1.HCD=tb1.HCD and " &
            "jm1.DIV='J'"
        ' GENGO is joined three times, each on the era whose SDATE..EDATE range contains a date
        ' given as yyyyMMdd text. The fixed width makes text order match date order. If no era
        ' covers the date, that gm's columns are null.
        s += " left join GENGO"
        ' gm1 uses the fiscal year date.
        s += " as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND " &
            "gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'" '処理年度の表示に使う
        s += " left join GENGO"
        ' gm2 uses the processing month.
        s += " as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND " &
            "gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'" '処理月の表示に使う
        s += " left join GENGO"
        ' gm3 uses the adjusted month st computed above.
        s += " as gm3 on gm3.SDATE <= '" & st.ToString("yyyyMMdd") & "' AND " &
            "gm3.EDATE >= '" & st.ToString("yyyyMMdd") & "'" '処理年月の実際の年月を表示する
        ' gikbn1 is spliced in as a bare number, so each branch works as a switch. With 0, only
        ' insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is read. With 1, every insurer whose 保険者マスタ.SEL is 1 is read. Any
        ' other value matches no rows. HCD is further limited to 300 to 887. Quotes in the KBN
        ' literal are doubled.
        s += "  where tb1.NENDO = " _
            & " '" & gﾈﾝﾄﾞ & "' " _
            & " and " _
            & " tb1.TCD = " _
            & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and " _
            & " ((tb1.HCD = " _
            & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and  " _
            & " " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  " _
            & " " & gikbn1.ToString & "= 1))" _
            & " and " _
            & " tb1.HCD between 300 and 887" _
            & " and " & " tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"
        ' Rows come back in insurer-code order, which sets the order of pages in the report.
        s += " order by tb1.hcd"
        s += ";"
        Try
            ' The report name chooses the layout that PrintExec uses with the query's columns.
            If PrintExec("J070211印", s) = True Then
                rtn = True
            End If
        Catch ex As Exception
            ' The new exception wraps the failure with the report name and form code so the caller
            ' can tell which form failed. The original exception is kept as InnerException.
            Throw New Exception("J070211印(" & gskbn1 & ") " & ex.Message, ex)
        End Try
        ' True only when PrintExec returned True.
        Return rtn
    End Function

End Class
