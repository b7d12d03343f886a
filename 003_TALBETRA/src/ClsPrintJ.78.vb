' Builds one SQL query per report for a single prefecture and fiscal year, then hands it with a
' report identifier to PrintExec, which runs it and prints. Each query returns one row per
' insurer, with its figures, master names, print and check status from 状況F, and era (GENGO)
' labels. Both methods read the shared fields gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' gikbn1 and the helper cm, so these must be set before either is called. Their values are placed
' into the SQL text directly. J06022印_Print pairs JISY07021 with JISY07022 under DIV 01, while
' J06031Z印_Print reads JISY07031 alone under DIV 02 and converts two of its date columns to era
' text per row.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports BASECLASS
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    '都道府県単位保険者・組合状況管理情報（押印用)
    Public Function J06022印_Print() As Boolean
        ' Stays False unless PrintExec reports success, so the caller gets False whenever the
        ' print does not go through.
        Dim ret As Boolean = False
        Dim SQL As String = ""

        ' Each column is renamed to its table alias, an underscore and its column name, such as
        ' tb1_J2201. Renaming one changes the column name that PrintExec receives.
        SQL = "select "
        SQL = SQL & " tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.J2021 as tb1_J2021"
        SQL = SQL & ",tb1.J2031 as tb1_J2031"
        SQL = SQL & ",tb1.J2201 as tb1_J2201"
        SQL = SQL & ",tb1.J2211 as tb1_J2211"
        SQL = SQL & ",tb1.J2205 as tb1_J2205"
        SQL = SQL & ",tb1.J2215 as tb1_J2215"
        ' The J204 columns come in groups 40, 41, 44 and 45, each with items 01 to 07, and are
        ' selected in that order.
        SQL = SQL & ",tb1.J204001 as tb1_J204001"
        SQL = SQL & ",tb1.J204002 as tb1_J204002"
        SQL = SQL & ",tb1.J204003 as tb1_J204003"
        SQL = SQL & ",tb1.J204004 as tb1_J204004"
        SQL = SQL & ",tb1.J204005 as tb1_J204005"
        SQL = SQL & ",tb1.J204006 as tb1_J204006"
        SQL = SQL & ",tb1.J204007 as tb1_J204007"
        SQL = SQL & ",tb1.J204101 as tb1_J204101"
        SQL = SQL & ",tb1.J204102 as tb1_J204102"
        SQL = SQL & ",tb1.J204103 as tb1_J204103"
        SQL = SQL & ",tb1.J204104 as tb1_J204104"
        SQL = SQL & ",tb1.J204105 as tb1_J204105"
        SQL = SQL & ",tb1.J204106 as tb1_J204106"
        SQL = SQL & ",tb1.J204107 as tb1_J204107"
        SQL = SQL & ",tb1.J204401 as tb1_J204401"
        SQL = SQL & ",tb1.J204402 as tb1_J204402"
        SQL = SQL & ",tb1.J204403 as tb1_J204403"
        SQL = SQL & ",tb1.J204404 as tb1_J204404"
        SQL = SQL & ",tb1.J204405 as tb1_J204405"
        SQL = SQL & ",tb1.J204406 as tb1_J204406"
        SQL = SQL & ",tb1.J204407 as tb1_J204407"
        SQL = SQL & ",tb1.J204501 as tb1_J204501"
        SQL = SQL & ",tb1.J204502 as tb1_J204502"
        SQL = SQL & ",tb1.J204503 as tb1_J204503"
        SQL = SQL & ",tb1.J204504 as tb1_J204504"
        SQL = SQL & ",tb1.J204505 as tb1_J204505"
        SQL = SQL & ",tb1.J204506 as tb1_J204506"
        SQL = SQL & ",tb1.J204507 as tb1_J204507"
        ' Every tb2 column here has a value source on each row, because the inner join below drops
        ' any tb1 row that has no tb2 partner.
        SQL = SQL & ",tb2.J3021 as tb2_J3021"
        SQL = SQL & ",tb2.J3031 as tb2_J3031"
        SQL = SQL & ",tb2.J3201 as tb2_J3201"
        SQL = SQL & ",tb2.J3205 as tb2_J3205"
        SQL = SQL & ",tb2.J3211 as tb2_J3211"
        SQL = SQL & ",tb2.J3215 as tb2_J3215"
        SQL = SQL & ",tb2.J5211 as tb2_J5211"
        SQL = SQL & ",tb2.J5215 as tb2_J5215"
        SQL = SQL & ",tb2.J3191 as tb2_J3191"
        SQL = SQL & ",tb2.J5191 as tb2_J5191"
        SQL = SQL & ",tb2.J2191 as tb2_J2191"
        SQL = SQL & ",tb2.J304001 as tb2_J304001"
        SQL = SQL & ",tb2.J304002 as tb2_J304002"
        SQL = SQL & ",tb2.J304003 as tb2_J304003"
        SQL = SQL & ",tb2.J304004 as tb2_J304004"
        SQL = SQL & ",tb2.J304005 as tb2_J304005"
        SQL = SQL & ",tb2.J304006 as tb2_J304006"
        SQL = SQL & ",tb2.J304007 as tb2_J304007"
        SQL = SQL & ",tb2.J304101 as tb2_J304101"
        SQL = SQL & ",tb2.J304102 as tb2_J304102"
        SQL = SQL & ",tb2.J304103 as tb2_J304103"
        SQL = SQL & ",tb2.J304104 as tb2_J304104"
        SQL = SQL & ",tb2.J304105 as tb2_J304105"
        SQL = SQL & ",tb2.J304106 as tb2_J304106"
        SQL = SQL & ",tb2.J304107 as tb2_J304107"
        SQL = SQL & ",tb2.J304401 as tb2_J304401"
        SQL = SQL & ",tb2.J304402 as tb2_J304402"
        SQL = SQL & ",tb2.J304403 as tb2_J304403"
        SQL = SQL & ",tb2.J304404 as tb2_J304404"
        SQL = SQL & ",tb2.J304405 as tb2_J304405"
        SQL = SQL & ",tb2.J304406 as tb2_J304406"
        SQL = SQL & ",tb2.J304407 as tb2_J304407"
        SQL = SQL & ",tb2.J304501 as tb2_J304501"
        SQL = SQL & ",tb2.J304502 as tb2_J304502"
        SQL = SQL & ",tb2.J304503 as tb2_J304503"
        SQL = SQL & ",tb2.J304504 as tb2_J304504"
        SQL = SQL & ",tb2.J304505 as tb2_J304505"
        SQL = SQL & ",tb2.J304506 as tb2_J304506"
        SQL = SQL & ",tb2.J304507 as tb2_J304507"
        ' This subquery must return at most one 保険者マスタ row per TCD and HCD, or the query fails.
        SQL = SQL & ",(select HNM from 保険者マスタ where " & _
                    " TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD)" & _
                    " as HNAME"
        ' Era labels for gﾈﾝﾄﾞ and the five years on either side are computed once in .NET,
        ' stripped of spaces, and repeated as constants on every row.
        SQL = SQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", +2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", +3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", +4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", +5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' The offsets below go backward: the leading zero in Wareki01 to Wareki05 marks one to
        ' five years before gﾈﾝﾄﾞ, while Wareki1 to Wareki5 count forward.
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        ' hm1 is a left join, so these columns are null for an insurer code missing from 保険者マスタ.
        ' HNAME above reads the same HNM through a subquery on the same keys.
        SQL = SQL & ", hm1.TNM as hm1_TNM"
        SQL = SQL & ", hm1.HNM as hm1_HNM"
        ' tm1 joins on TCD alone, so more than one 都道府県ﾏｽﾀ row for a prefecture would repeat every
        ' report row.
        SQL = SQL & ", tm1.TNM as tm1_TNM"
        ' A positive oldhcd is shown instead of the current code, padded to three digits, so
        ' oldhcd 5 prints 005.
        SQL = SQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' With no matching 状況F record these three columns are null. The check time is formatted as
        ' a 24-hour clock text, for example 14:05:09.
        SQL = SQL & ", jm1.印刷F as jm1_印刷F"
        SQL = SQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQL = SQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' The era start dates are returned with each name so that an era year can be worked out
        ' from them. gm1 matches gﾈﾝﾄﾞ, gm2 matches gﾈﾝｹﾞﾂ and gm3 matches writeDate.
        SQL = SQL & ", gm1.GENGO as gm1_GENGO"
        SQL = SQL & ", gm1.SDATE as gm1_SDATE"
        SQL = SQL & ", gm2.GENGO as gm2_GENGO"
        SQL = SQL & ", gm2.SDATE as gm2_SDATE"
        SQL = SQL & ", gm3.GENGO as gm3_GENGO"
        SQL = SQL & ", gm3.SDATE as gm3_SDATE"
        ' Rows are dated three months before gﾈﾝｹﾞﾂ when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 0, 999 or in 1..299, and
        ' two months before otherwise. For example, gﾈﾝｹﾞﾂ 2020-06-01 gives 2020-03-01 or
        ' 2020-04-01. The choice follows the parameter, not each row's HCD, so under gikbn1 = 1
        ' every row gets the same date.
        Dim writeDate As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The date is inserted through Date's default string conversion, which follows the current
        ' culture, while the gm3 join below uses yyyyMMdd.
        SQL = SQL & ",'" & writeDate & "' as stuki"
        ' Only JISY07021 rows that pass the where clause further down appear in the output.
        SQL = SQL & " from JISY07021 as tb1"
        ' The inner join drops any JISY07021 row that has no JISY07022 row matching on all four
        ' keys.
        SQL = SQL & " inner join JISY07022 as tb2 on tb1.NENDO =  tb2.NENDO" & _
                    " and tb1.TCD =  tb2.TCD" & _
                    " and tb1.HCD =  tb2.HCD" & _
                    " and tb1.DIV =  tb2.DIV"
        ' A tb1 row with no 保険者マスタ match still appears under gikbn1 = 0. Under gikbn1 = 1 its SEL
        ' subquery gives null, and null = 1 is not true, so the row is dropped.
        SQL = SQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQL = SQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column only collapses exact duplicate 状況F rows. Two records
        ' for one insurer with different flags or check times still produce two report rows. Only
        ' DIV 'J' records join.
        SQL = SQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO join picks the era whose SDATE..EDATE range contains the date. Plain string
        ' comparison works because yyyyMMdd text sorts in date order. With no matching era the
        ' columns are null, and overlapping ranges would duplicate every report row.
        SQL = SQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQL = SQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQL = SQL & " left join GENGO as gm3 on gm3.SDATE <= '" & writeDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & writeDate.ToString("yyyyMMdd") & "'"

        ' gikbn1 = 0 keeps only the insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1 = 1 keeps every insurer whose SEL
        ' is 1, and any other value matches nothing. Both paths stop at HCD 300..887, so an
        ' insurer number outside that range returns no rows.
        SQL = SQL & "  where " & _
            "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
            "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
            " and   tb1.DIV = 01" & _
            " and " & _
            " (" & _
            "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" & _
            " or " & _
            "( " & _
            "(select SEL from 保険者マスタ " & _
            "where  TCD = tb1.TCD " & _
            " and  HCD = tb1.HCD) " & _
            " = 1  and   " & gikbn1.ToString & "= 1" & _
            ")" & _
            ")" & _
            "  and  tb1.HCD between 300 and 887"

        ' Ordering uses the current tb1.HCD even when hm1_hcd prints the old code, so printed
        ' codes may appear out of numeric order.
        SQL = SQL & " order by tb1.hcd"
        SQL = SQL & ";"

        ' True comes back only when PrintExec reports success; a False from PrintExec is returned
        ' as False without an exception.
        Try
            ' PrintExec receives the report identifier together with the finished SQL, and its
            ' Boolean becomes this method's result.
            If PrintExec("J06022印", SQL) Then
                ret = True
            End If
        Catch ex As Exception
            ' The report identifier is prefixed to the message with no separator, and the original
            ' exception is kept as InnerException.
            Throw New Exception("J06022印" & ex.Message, ex)
        End Try

        ' Returns False when PrintExec returned False. Exceptions never reach this point, because
        ' the Catch block rethrows them.
        Return ret
    End Function

    '都道府県単位保険者・組合状況管理情報（前期高齢者交付金）
    Public Function J06031Z印_Print() As Boolean
        ' Same flag rule as J06022印_Print: True only when PrintExec succeeds.
        Dim ret As Boolean = False
        Dim SQL As String = ""

        ' Reads only JISY07031, with no second data table. The rest of the columns and joins
        ' follow J06022印_Print.
        SQL = "select "
        SQL = SQL & " tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        ' J0012 and J0021 are date columns. Beyond being selected raw, each is turned into era
        ' text by the gm10 and gm11 expressions below.
        SQL = SQL & ",tb1.J0012 as tb1_J0012"
        SQL = SQL & ",tb1.J2201 as tb1_J2201"
        SQL = SQL & ",tb1.J2202 as tb1_J2202"
        SQL = SQL & ",tb1.J2205 as tb1_J2205"
        SQL = SQL & ",tb1.J2207 as tb1_J2207"
        SQL = SQL & ",tb1.J0021 as tb1_J0021"
        SQL = SQL & ",tb1.J2208 as tb1_J2208"
        ' This report uses nine items, 01 to 09, in each of the groups 40, 41, 42, 44, 45, 47 and
        ' 48.
        SQL = SQL & ",tb1.J204001 as tb1_J204001"
        SQL = SQL & ",tb1.J204002 as tb1_J204002"
        SQL = SQL & ",tb1.J204003 as tb1_J204003"
        SQL = SQL & ",tb1.J204004 as tb1_J204004"
        SQL = SQL & ",tb1.J204005 as tb1_J204005"
        SQL = SQL & ",tb1.J204006 as tb1_J204006"
        SQL = SQL & ",tb1.J204007 as tb1_J204007"
        SQL = SQL & ",tb1.J204008 as tb1_J204008"
        SQL = SQL & ",tb1.J204009 as tb1_J204009"
        SQL = SQL & ",tb1.J204101 as tb1_J204101"
        SQL = SQL & ",tb1.J204102 as tb1_J204102"
        SQL = SQL & ",tb1.J204103 as tb1_J204103"
        SQL = SQL & ",tb1.J204104 as tb1_J204104"
        SQL = SQL & ",tb1.J204105 as tb1_J204105"
        SQL = SQL & ",tb1.J204106 as tb1_J204106"
        SQL = SQL & ",tb1.J204107 as tb1_J204107"
        SQL = SQL & ",tb1.J204108 as tb1_J204108"
        SQL = SQL & ",tb1.J204109 as tb1_J204109"
        SQL = SQL & ",tb1.J204201 as tb1_J204201"
        SQL = SQL & ",tb1.J204202 as tb1_J204202"
        SQL = SQL & ",tb1.J204203 as tb1_J204203"
        SQL = SQL & ",tb1.J204204 as tb1_J204204"
        SQL = SQL & ",tb1.J204205 as tb1_J204205"
        SQL = SQL & ",tb1.J204206 as tb1_J204206"
        SQL = SQL & ",tb1.J204207 as tb1_J204207"
        SQL = SQL & ",tb1.J204208 as tb1_J204208"
        SQL = SQL & ",tb1.J204209 as tb1_J204209"
        SQL = SQL & ",tb1.J204401 as tb1_J204401"
        SQL = SQL & ",tb1.J204402 as tb1_J204402"
        SQL = SQL & ",tb1.J204403 as tb1_J204403"
        SQL = SQL & ",tb1.J204404 as tb1_J204404"
        SQL = SQL & ",tb1.J204405 as tb1_J204405"
        SQL = SQL & ",tb1.J204406 as tb1_J204406"
        SQL = SQL & ",tb1.J204407 as tb1_J204407"
        SQL = SQL & ",tb1.J204408 as tb1_J204408"
        SQL = SQL & ",tb1.J204409 as tb1_J204409"
        SQL = SQL & ",tb1.J204501 as tb1_J204501"
        SQL = SQL & ",tb1.J204502 as tb1_J204502"
        SQL = SQL & ",tb1.J204503 as tb1_J204503"
        SQL = SQL & ",tb1.J204504 as tb1_J204504"
        SQL = SQL & ",tb1.J204505 as tb1_J204505"
        SQL = SQL & ",tb1.J204506 as tb1_J204506"
        SQL = SQL & ",tb1.J204507 as tb1_J204507"
        SQL = SQL & ",tb1.J204508 as tb1_J204508"
        SQL = SQL & ",tb1.J204509 as tb1_J204509"
        SQL = SQL & ",tb1.J204701 as tb1_J204701"
        SQL = SQL & ",tb1.J204702 as tb1_J204702"
        SQL = SQL & ",tb1.J204703 as tb1_J204703"
        SQL = SQL & ",tb1.J204704 as tb1_J204704"
        SQL = SQL & ",tb1.J204705 as tb1_J204705"
        SQL = SQL & ",tb1.J204706 as tb1_J204706"
        SQL = SQL & ",tb1.J204707 as tb1_J204707"
        SQL = SQL & ",tb1.J204708 as tb1_J204708"
        SQL = SQL & ",tb1.J204709 as tb1_J204709"
        SQL = SQL & ",tb1.J204801 as tb1_J204801"
        SQL = SQL & ",tb1.J204802 as tb1_J204802"
        SQL = SQL & ",tb1.J204803 as tb1_J204803"
        SQL = SQL & ",tb1.J204804 as tb1_J204804"
        SQL = SQL & ",tb1.J204805 as tb1_J204805"
        SQL = SQL & ",tb1.J204806 as tb1_J204806"
        SQL = SQL & ",tb1.J204807 as tb1_J204807"
        SQL = SQL & ",tb1.J204808 as tb1_J204808"
        SQL = SQL & ",tb1.J204809 as tb1_J204809"
        ' gm10 is resolved per row from J0012, so rows can show different era names.
        SQL = SQL & ",gm10.GENGO as gm10_GENGO"
        ' The era year is the Gregorian year of J0012, minus the start year of the matching GENGO
        ' row, plus one. Month and day follow without leading zeros. J0012 2021-04-05 with SDATE
        ' 20190501 gives 3年4月5日.
        SQL = SQL & ",to_char(to_number(to_char(tb1.J0012,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0012,'FMMM月FMDD日') as gm10_WAREKI"
        SQL = SQL & ",gm11.GENGO as gm11_GENGO"
        ' Uses the same arithmetic as gm10_WAREKI, applied to J0021 and gm11. When J0021 is null
        ' or no GENGO range contains it, the year part comes out null.
        SQL = SQL & ",to_char(to_number(to_char(tb1.J0021,'YYYY'),'9999') - to_number(substr(gm11.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0021,'FMMM月FMDD日') as gm11_WAREKI"

        ' Duplicates hm1_HNM from the same TCD and HCD keys. It must find at most one master row,
        ' or the query fails.
        SQL = SQL & ",(select HNM from 保険者マスタ where " & _
                    " TCD=tb1.TCD " & _
                    " and  HCD=tb1.HCD)" & _
                    " as HNAME"
        ' These eleven era labels are computed from gﾈﾝﾄﾞ in the same way as in J06022印_Print and
        ' are repeated as constants on every row.
        SQL = SQL & ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", +2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", +3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", +4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", +5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQL = SQL & ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"
        SQL = SQL & ", hm1.TNM as hm1_TNM"
        SQL = SQL & ", hm1.HNM as hm1_HNM"
        SQL = SQL & ", tm1.TNM as tm1_TNM"
        ' Prints oldhcd when it is positive, otherwise the current code, each padded to three
        ' digits; hcd 42 prints 042.
        SQL = SQL & ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQL = SQL & ", jm1.印刷F as jm1_印刷F"
        SQL = SQL & ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQL = SQL & ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SQL = SQL & ", gm1.GENGO as gm1_GENGO"
        SQL = SQL & ", gm1.SDATE as gm1_SDATE"
        SQL = SQL & ", gm2.GENGO as gm2_GENGO"
        SQL = SQL & ", gm2.SDATE as gm2_SDATE"
        SQL = SQL & ", gm3.GENGO as gm3_GENGO"
        SQL = SQL & ", gm3.SDATE as gm3_SDATE"
        ' Same rule as J06022印_Print. The where clause keeps only HCD 300 to 887, and under gikbn1
        ' = 0 HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. So the three-month branch (0, 999 or 1 to 299) can only
        ' yield rows under gikbn1 = 1. For example, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 350 with gﾈﾝｹﾞﾂ 2020-06-01 gives
        ' 2020-04-01.
        Dim writeDate As Date = IIf((gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299) Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki uses Date's default string form, while gm3 below compares writeDate as yyyyMMdd
        ' text. The two can differ in layout for the same date.
        SQL = SQL & ",'" & writeDate & "' as stuki"
        ' Without an inner join, every JISY07031 row that passes the filter is printed.
        SQL = SQL & " from JISY07031 as tb1"
        SQL = SQL & " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQL = SQL & " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        SQL = SQL & " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' gm1 to gm3 use fixed parameter dates exactly as in J06022印_Print, so each returns the
        ' same era on every row.
        SQL = SQL & " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQL = SQL & " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQL = SQL & " left join GENGO as gm3 on gm3.SDATE <= '" & writeDate.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & writeDate.ToString("yyyyMMdd") & "'"
        ' gm10 and gm11 are resolved per row from J0012 and J0021. gm1 to gm3 instead use fixed
        ' parameter dates.
        SQL = SQL & " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0012, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0012, 'YYYYMMDD')"
        ' J0021 is turned into YYYYMMDD text so it can be compared with the text SDATE and EDATE
        ' columns. Overlapping era ranges would repeat the row.
        SQL = SQL & " left join GENGO As gm11 On gm11.SDATE <= to_char(tb1.J0021, 'YYYYMMDD') AND gm11.EDATE >= to_char(tb1.J0021, 'YYYYMMDD')"
        ' The filter matches J06022印_Print except for DIV 02. NENDO is compared with gﾈﾝﾄﾞ in the
        ' same default string form used for stuki, not the yyyyMMdd form used in the GENGO joins.
        SQL = SQL & "  where " & _
            "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
            "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
            "  and  " & _
            "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" & _
            " or " & _
            "( " & _
            "(select SEL from 保険者マスタ " & _
            "where  TCD = tb1.TCD " & _
            " and  HCD = tb1.HCD) " & _
            " = 1  and   " & gikbn1.ToString & "= 1" & _
            ")" & _
            ")" & _
            "  and  tb1.HCD between 300 and 887" & _
            "  and  tb1.DIV = 02"
        ' Ascending by the current HCD, as in J06022印_Print.
        SQL = SQL & " order by tb1.hcd"
        SQL = SQL & ";"

        Try
            ' Passes this report's identifier, which also serves as the prefix on any wrapped
            ' exception below.
            If PrintExec("J06031Z印", SQL) Then
                ret = True
            End If
        Catch ex As Exception
            ' The message becomes the identifier followed directly by the inner message, with the
            ' original exception kept as InnerException.
            Throw New Exception("J06031Z印" & ex.Message, ex)
        End Try

        ' Reached only when no exception occurred, and carries PrintExec's result.
        Return ret
    End Function

End Class
