' Builds one SQL query for the J070321印 report and hands it to PrintExec, returning whether
' printing succeeded. The query reads JISY08K7 rows for the chosen fiscal year and prefecture. It
' takes either one insurer or every insurer flagged SEL = 1, and adds insurer, prefecture, status
' and era data through left joins. Era strings for eleven years around gﾈﾝﾄﾞ, a cutoff date and
' two form labels are computed in VB and embedded as literal columns. All inputs come from shared
' fields (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gikbn1, gskbn1) and the cm helper, so they
' must be set before the call.
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls



Partial Public Class ClsPrintJ
	Inherits System.Web.UI.Page


#Region "J070321印"
    ''' <summary>
    ''' Returns True only when PrintExec reports success. A False from PrintExec leaves the initial
    ''' False in place, and any exception is rethrown with the report ID and gskbn1 added to its
    ''' message.
    ''' </summary>
    Public Function J070321印_Print() As Boolean

        J070321印_Print = False
        Dim SQLStr As String = ""

        SQLStr = "select "
        ' Key and J-numbered columns get a tb1_ prefix so their names cannot collide with the
        ' hm1_, tm1_, jm1_ and gm*_ columns from the joined tables.
        SQLStr &= " tb1.NENDO as tb1_NENDO"
        SQLStr &= ",tb1.TCD as tb1_TCD"
        SQLStr &= ",tb1.HCD as tb1_HCD"

        SQLStr &= ",tb1.J0011 as tb1_J0011"
        SQLStr &= ",tb1.J0012 as tb1_J0012"
        SQLStr &= ",tb1.J0013 as tb1_J0013"
        SQLStr &= ",tb1.J0015 as tb1_J0015"
        SQLStr &= ",tb1.J0016 as tb1_J0016"
        SQLStr &= ",tb1.J0017 as tb1_J0017"
        SQLStr &= ",tb1.J0018 as tb1_J0018"
        SQLStr &= ",tb1.J0019 as tb1_J0019"

        SQLStr &= ",tb1.J0021 as tb1_J0021"
        SQLStr &= ",tb1.J0022 as tb1_J0022"
        SQLStr &= ",tb1.J0023 as tb1_J0023"
        SQLStr &= ",tb1.J0029 as tb1_J0029"
        SQLStr &= ",tb1.J0025 as tb1_J0025"
        SQLStr &= ",tb1.J0026 as tb1_J0026"
        SQLStr &= ",tb1.J0027 as tb1_J0027"
        SQLStr &= ",tb1.J0028 as tb1_J0028"

        SQLStr &= ",tb1.J0031 as tb1_J0031"
        SQLStr &= ",tb1.J0032 as tb1_J0032"
        SQLStr &= ",tb1.J0033 as tb1_J0033"
        SQLStr &= ",tb1.J0039 as tb1_J0039"
        SQLStr &= ",tb1.J0035 as tb1_J0035"
        SQLStr &= ",tb1.J0036 as tb1_J0036"
        SQLStr &= ",tb1.J0037 as tb1_J0037"
        SQLStr &= ",tb1.J0038 as tb1_J0038"

        SQLStr &= ",tb1.J0041 as tb1_J0041"
        SQLStr &= ",tb1.J0042 as tb1_J0042"
        SQLStr &= ",tb1.J0043 as tb1_J0043"
        SQLStr &= ",tb1.J0049 as tb1_J0049"
        SQLStr &= ",tb1.J0045 as tb1_J0045"
        SQLStr &= ",tb1.J0046 as tb1_J0046"
        SQLStr &= ",tb1.J0047 as tb1_J0047"
        SQLStr &= ",tb1.J0048 as tb1_J0048"

        SQLStr &= ",tb1.J0051 as tb1_J0051"
        SQLStr &= ",tb1.J0052 as tb1_J0052"
        SQLStr &= ",tb1.J0053 as tb1_J0053"
        SQLStr &= ",tb1.J0059 as tb1_J0059"
        SQLStr &= ",tb1.J0055 as tb1_J0055"
        SQLStr &= ",tb1.J0056 as tb1_J0056"
        SQLStr &= ",tb1.J0057 as tb1_J0057"
        SQLStr &= ",tb1.J0058 as tb1_J0058"

        SQLStr &= ",tb1.J0061 as tb1_J0061"
        SQLStr &= ",tb1.J0062 as tb1_J0062"

        SQLStr &= ",tb1.J0071 as tb1_J0071"
        SQLStr &= ",tb1.J0072 as tb1_J0072"
        SQLStr &= ",tb1.J0073 as tb1_J0073"
        SQLStr &= ",tb1.J0075 as tb1_J0075"
        SQLStr &= ",tb1.J0076 as tb1_J0076"
        SQLStr &= ",tb1.J0078 as tb1_J0078"
        SQLStr &= ",tb1.J0079 as tb1_J0079"

        SQLStr &= ",tb1.J0081 as tb1_J0081"
        SQLStr &= ",tb1.J0082 as tb1_J0082"
        SQLStr &= ",tb1.J0083 as tb1_J0083"
        SQLStr &= ",tb1.J0085 as tb1_J0085"
        SQLStr &= ",tb1.J0086 as tb1_J0086"
        SQLStr &= ",tb1.J0088 as tb1_J0088"
        SQLStr &= ",tb1.J0089 as tb1_J0089"

        SQLStr &= ",tb1.J0091 as tb1_J0091"
        SQLStr &= ",tb1.J0092 as tb1_J0092"
        SQLStr &= ",tb1.J0093 as tb1_J0093"
        SQLStr &= ",tb1.J0095 as tb1_J0095"
        SQLStr &= ",tb1.J0096 as tb1_J0096"
        SQLStr &= ",tb1.J0098 as tb1_J0098"
        SQLStr &= ",tb1.J0099 as tb1_J0099"

        SQLStr &= ",tb1.J0101 as tb1_J0101"
        SQLStr &= ",tb1.J0102 as tb1_J0102"
        SQLStr &= ",tb1.J0103 as tb1_J0103"
        SQLStr &= ",tb1.J0105 as tb1_J0105"
        SQLStr &= ",tb1.J0106 as tb1_J0106"
        SQLStr &= ",tb1.J0108 as tb1_J0108"
        SQLStr &= ",tb1.J0109 as tb1_J0109"

        SQLStr &= ",tb1.J0111 as tb1_J0111"
        SQLStr &= ",tb1.J0112 as tb1_J0112"
        SQLStr &= ",tb1.J0113 as tb1_J0113"
        SQLStr &= ",tb1.J0115 as tb1_J0115"
        SQLStr &= ",tb1.J0116 as tb1_J0116"
        SQLStr &= ",tb1.J0118 as tb1_J0118"
        SQLStr &= ",tb1.J0119 as tb1_J0119"

        SQLStr &= ",tb1.J0121 as tb1_J0121"
        SQLStr &= ",tb1.J0122 as tb1_J0122"

        SQLStr &= ",tb1.J0131 as tb1_J0131"
        SQLStr &= ",tb1.J0132 as tb1_J0132"
        SQLStr &= ",tb1.J0133 as tb1_J0133"
        SQLStr &= ",tb1.J0139 as tb1_J0139"
        SQLStr &= ",tb1.J0135 as tb1_J0135"
        SQLStr &= ",tb1.J0136 as tb1_J0136"
        SQLStr &= ",tb1.J0137 as tb1_J0137"
        SQLStr &= ",tb1.J0138 as tb1_J0138"

        SQLStr &= ",tb1.J0141 as tb1_J0141"
        SQLStr &= ",tb1.J0142 as tb1_J0142"
        SQLStr &= ",tb1.J0143 as tb1_J0143"
        SQLStr &= ",tb1.J0149 as tb1_J0149"
        SQLStr &= ",tb1.J0145 as tb1_J0145"
        SQLStr &= ",tb1.J0146 as tb1_J0146"
        SQLStr &= ",tb1.J0147 as tb1_J0147"
        SQLStr &= ",tb1.J0148 as tb1_J0148"

        SQLStr &= ",tb1.J0151 as tb1_J0151"
        SQLStr &= ",tb1.J0152 as tb1_J0152"

        SQLStr &= ",tb1.J0161 as tb1_J0161"
        SQLStr &= ",tb1.J0162 as tb1_J0162"
        SQLStr &= ",tb1.J0163 as tb1_J0163"
        SQLStr &= ",tb1.J0165 as tb1_J0165"
        SQLStr &= ",tb1.J0166 as tb1_J0166"
        SQLStr &= ",tb1.J0167 as tb1_J0167"
        SQLStr &= ",tb1.J0168 as tb1_J0168"
        SQLStr &= ",tb1.J0169 as tb1_J0169"

        SQLStr &= ",tb1.J0171 as tb1_J0171"
        SQLStr &= ",tb1.J0172 as tb1_J0172"
        SQLStr &= ",tb1.J0173 as tb1_J0173"
        SQLStr &= ",tb1.J0175 as tb1_J0175"
        SQLStr &= ",tb1.J0176 as tb1_J0176"
        SQLStr &= ",tb1.J0177 as tb1_J0177"
        SQLStr &= ",tb1.J0178 as tb1_J0178"
        SQLStr &= ",tb1.J0179 as tb1_J0179"

        SQLStr &= ",tb1.J0181 as tb1_J0181"
        SQLStr &= ",tb1.J0182 as tb1_J0182"

        SQLStr &= ",tb1.J0191 as tb1_J0191"
        SQLStr &= ",tb1.J0192 as tb1_J0192"
        SQLStr &= ",tb1.J0193 as tb1_J0193"
        SQLStr &= ",tb1.J0001 as tb1_J0001"
        SQLStr &= ",tb1.J0063 as tb1_J0063"
        SQLStr &= ",tb1.J0123 as tb1_J0123"

        ' Correlated lookup of the insurer name by TCD and HCD. It yields NULL when no master row
        ' matches, and as a scalar subquery it raises an error if more than one row matches.
        SQLStr &= ",(select HNM from 保険者マスタ where " & _
                        " TCD=tb1.TCD " & _
                        " and " & _
                        " HCD=tb1.HCD" & _
                    ") as HNAME"

        ' Each Wareki column is the era-style year text for gﾈﾝﾄﾞ shifted by whole years, with
        ' spaces removed, and is embedded as a quoted literal. Every row therefore carries the
        ' same eleven values, from five years before to five years after.
        SQLStr &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQLStr &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQLStr &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQLStr &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQLStr &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQLStr &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' Negative offsets use a leading zero in the alias: Wareki01 is one year earlier and
        ' Wareki05 is five years earlier.
        SQLStr &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQLStr &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQLStr &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQLStr &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQLStr &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        SQLStr &= ", hm1.TNM as hm1_TNM"
        SQLStr &= ", hm1.HNM as hm1_HNM"
        SQLStr &= ", tm1.TNM as tm1_TNM"
        ' Uses the older insurer code when hm1.oldhcd is positive, otherwise hcd, formatted as
        ' three digits with leading zeros. For example, oldhcd 0 and hcd 42 give '042'. A NULL
        ' oldhcd (no hm1 match) also takes the else branch.
        SQLStr &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQLStr &= ", jm1.印刷F as jm1_印刷F"
        SQLStr &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQLStr &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 carry the era name and start date for gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ and the cutoff date
        ' s respectively, as matched by the joins below.
        SQLStr &= ", gm1.GENGO as gm1_GENGO"
        SQLStr &= ", gm1.SDATE as gm1_SDATE"
        SQLStr &= ", gm2.GENGO as gm2_GENGO"
        SQLStr &= ", gm2.SDATE as gm2_SDATE"

		SQLStr &= ", gm3.GENGO as gm3_GENGO"
		SQLStr &= ", gm3.SDATE as gm3_SDATE"

        ' And binds tighter than Or, so the test reads (1..299) or 0 or 999. Those insurer numbers
        ' get a date three months before gﾈﾝｹﾞﾂ, and any other number gets two months. For
        ' example, 150 or 999 goes back three months and 350 goes back two. IIf evaluates both
        ' DateAdd calls and returns Object, which is converted to Date here.
        Dim s As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 _
              Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
		' s is concatenated through the Date's default string conversion, so the text of stuki
		' follows the current culture's date format.
		SQLStr &= ",'" & s & "' as stuki"


        ' gskbn1 selects the two literal label columns. Codes 7321 to 7329 and 732A each map to
        ' one form variant, and any other code yields empty labels rather than an error. The same
        ' code also filters tb1.KBN below.
        Select Case gskbn1
            Case "7321"
                SQLStr &= ",'様式第７－３（その２－１）' as 様式名"
                SQLStr &= ",'（国保組合従来分（平成27年度以前分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7322"
                SQLStr &= ",'様式第７－３（その２－２）' as 様式名"
                SQLStr &= ",'（国保組合従来分（平成28年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7323"
                SQLStr &= ",'様式第７－３（その２－３）' as 様式名"
                SQLStr &= ",'（国保組合従来分（平成29年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7324"
                SQLStr &= ",'様式第７－３（その２－４）' as 様式名"
                SQLStr &= ",'（国保組合従来分（平成30年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7325"
                SQLStr &= ",'様式第７－３（その２－５）' as 様式名"
                SQLStr &= ",'（国保組合従来分（令和１年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7326"
                SQLStr &= ",'様式第７－３（その２－６）' as 様式名"
                SQLStr &= ",'（国保組合従来分（令和２年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7327"
                SQLStr &= ",'様式第７－３（その２－７）' as 様式名"
                SQLStr &= ",'（国保組合従来分（令和３年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7328"
                SQLStr &= ",'様式第７－３（その２－８）' as 様式名"
                SQLStr &= ",'（国保組合従来分（令和４年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
            Case "7329"
                SQLStr &= ",'様式第７－３（その２－９）' as 様式名"
                SQLStr &= ",'（国保組合従来分（令和５年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"
			Case "732A"
				SQLStr &= ",'様式第７－３（その２－１０）' as 様式名"
				SQLStr &= ",'（国保組合従来分（令和６年度分再掲）/70歳以上現役並み所得者の８割給付分）' as 対象年度"

			Case Else
                SQLStr &= ",'' as 様式名"
                SQLStr &= ",'' as 対象年度"
        End Select

        ' All joins are left joins, so a tb1 row still appears when its insurer, prefecture,
        ' status or era row is missing, with NULLs in those columns.
        SQLStr &= " from JISY08K7 as tb1"
        SQLStr &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLStr &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column collapses identical 状況F rows, and only rows with DIV =
        ' 'J' can match. Distinct combinations of 印刷F and check date/time for the same key still
        ' each join, which repeats the tb1 row.
        SQLStr &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Era lookup by range: the era whose SDATE..EDATE span contains gﾈﾝﾄﾞ is chosen. The date
        ' is written as yyyyMMdd text, which orders the same way as the date itself.
        SQLStr &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' " & _
               "AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"

        SQLStr &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' " & _
               "AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

		' gm3 finds the era containing the cutoff date s, so it can differ from gm2 when s falls
		' before an era change.
		SQLStr &= " left join GENGO as gm3 on gm3.SDATE <= '" & s.ToString("yyyyMMdd") & "' " & _
			   "AND gm3.EDATE >= '" & s.ToString("yyyyMMdd") & "'"


		' Filters on fiscal year and prefecture. It then takes either one insurer (gikbn1 = 0, HCD
		' equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) or every insurer whose master SEL is 1 (gikbn1 = 1). Any other
		' gikbn1 value makes both branches false and returns no rows. HCD is further limited to
		' 300..887, and single quotes in gskbn1 are doubled before it is embedded.
		SQLStr &= "  where" & _
                    " tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                    " and " & _
                    " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                    " and " & _
                    " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
                    " and  " & _
                    " " & gikbn1.ToString & " = 0)" & _
                    " or " & _
                    " ( " & _
                    "(select SEL from 保険者マスタ where " & _
                    " TCD = tb1.TCD " & _
                    " and " & _
                    " HCD = tb1.HCD)" & _
                    "  = 1 " & _
                    " and  " & _
                    " " & gikbn1.ToString & "= 1))" & _
                    " and " & _
                    " tb1.HCD between 300 and 887 " & _
                    " and " & _
                    " tb1.KBN = '" & Replace(gskbn1, "'", "''") & "'"

        ' Output follows ascending tb1.hcd.
        SQLStr &= " order by tb1.hcd"
        SQLStr &= ";"


        Try
            If PrintExec("J070321印", SQLStr) = True Then
                J070321印_Print = True
            End If
        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message gains the report
            ' ID and form code, e.g. 'J070321印(7325) ...'.
            Throw New Exception("J070321印(" & gskbn1 & ") " & ex.Message, ex)
        End Try


    End Function

#End Region

End Class
