' Builds two report queries from class-level selection values and hands each one, with its report
' name, to PrintExec. Each method assembles a single SELECT string from gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gikbn1, so those must hold the intended values before either
' method is called. The query returns one row per matching HCD between 300 and 887, ordered by
' HCD. Each row carries lookups from 保険者マスタ, 都道府県ﾏｽﾀ, 状況F and GENGO, plus era labels computed in
' VB. A method returns True only when PrintExec does, and any exception is rethrown with the
' report name in front of its message.
Imports System.Web.UI.WebControls
Imports System.Web.HttpContext
Imports System.Data.SqlClient

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Queries the JISY07031 rows joined to their JISY07032 counterparts for the selected year and
    ''' prefecture, then prints them under the name "J06032印".
    ''' </summary>
    Public Function J06032印_Print() As Boolean

        ' Stays False unless PrintExec reports success, so a False result means PrintExec ran
        ' without throwing but did not report success.
        J06032印_Print = False
        Dim SQL As String = ""
        SQL = "select "

        ' Each column is aliased as its table alias, an underscore and its name, so tb1 and tb2
        ' columns get distinct names in the result set.
        SQL += " tb1.J0011 as tb1_J0011"
        SQL += ",tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.J0012 as tb1_J0012"
        SQL += ",tb1.J0015 as tb1_J0015"
        SQL += ",tb1.J0019 as tb1_J0019"
        SQL += ",tb1.J0020 as tb1_J0020"
        SQL += ",tb1.J0021 as tb1_J0021"
        SQL += ",tb1.J0024 as tb1_J0024"

        SQL += ",tb1.J1212 as tb1_J1212"
        SQL += ",tb1.J1217 as tb1_J1217"
        SQL += ",tb1.J1218 as tb1_J1218"
        SQL += ",tb1.J2212 as tb1_J2212"
        SQL += ",tb1.J2217 as tb1_J2217"
        SQL += ",tb1.J2218 as tb1_J2218"
        SQL += ",tb1.J2021 as tb1_J2021"
        SQL += ",tb1.J2031 as tb1_J2031"
        SQL += ",tb1.J2201 as tb1_J2201"
        SQL += ",tb1.J2202 as tb1_J2202"
        SQL += ",tb1.J2207 as tb1_J2207"
        SQL += ",tb1.J2208 as tb1_J2208"
        SQL += ",tb1.J2205 as tb1_J2205"
        SQL += ",tb1.J2211 as tb1_J2211"
        SQL += ",tb1.J2215 as tb1_J2215"
        SQL += ",tb1.J204001 as tb1_J204001"
        SQL += ",tb1.J204002 as tb1_J204002"
        SQL += ",tb1.J204003 as tb1_J204003"
        SQL += ",tb1.J204004 as tb1_J204004"
        SQL += ",tb1.J204005 as tb1_J204005"
        SQL += ",tb1.J204006 as tb1_J204006"
        SQL += ",tb1.J204007 as tb1_J204007"
        SQL += ",tb1.J204101 as tb1_J204101"
        SQL += ",tb1.J204102 as tb1_J204102"
        SQL += ",tb1.J204103 as tb1_J204103"
        SQL += ",tb1.J204104 as tb1_J204104"
        SQL += ",tb1.J204105 as tb1_J204105"
        SQL += ",tb1.J204106 as tb1_J204106"
        SQL += ",tb1.J204107 as tb1_J204107"
        SQL += ",tb1.J204201 as tb1_J204201"
        SQL += ",tb1.J204202 as tb1_J204202"
        SQL += ",tb1.J204203 as tb1_J204203"
        SQL += ",tb1.J204204 as tb1_J204204"
        SQL += ",tb1.J204205 as tb1_J204205"
        SQL += ",tb1.J204206 as tb1_J204206"
        SQL += ",tb1.J204207 as tb1_J204207"
        SQL += ",tb1.J204701 as tb1_J204701"
        SQL += ",tb1.J204702 as tb1_J204702"
        SQL += ",tb1.J204703 as tb1_J204703"
        SQL += ",tb1.J204704 as tb1_J204704"
        SQL += ",tb1.J204705 as tb1_J204705"
        SQL += ",tb1.J204706 as tb1_J204706"
        SQL += ",tb1.J204707 as tb1_J204707"
        SQL += ",tb1.J204801 as tb1_J204801"
        SQL += ",tb1.J204802 as tb1_J204802"
        SQL += ",tb1.J204803 as tb1_J204803"
        SQL += ",tb1.J204804 as tb1_J204804"
        SQL += ",tb1.J204805 as tb1_J204805"
        SQL += ",tb1.J204806 as tb1_J204806"
        SQL += ",tb1.J204807 as tb1_J204807"
        SQL += ",tb1.J204401 as tb1_J204401"
        SQL += ",tb1.J204402 as tb1_J204402"
        SQL += ",tb1.J204403 as tb1_J204403"
        SQL += ",tb1.J204404 as tb1_J204404"
        SQL += ",tb1.J204405 as tb1_J204405"
        SQL += ",tb1.J204406 as tb1_J204406"
        SQL += ",tb1.J204407 as tb1_J204407"
        SQL += ",tb1.J204501 as tb1_J204501"
        SQL += ",tb1.J204502 as tb1_J204502"
        SQL += ",tb1.J204503 as tb1_J204503"
        SQL += ",tb1.J204504 as tb1_J204504"
        SQL += ",tb1.J204505 as tb1_J204505"
        SQL += ",tb1.J204506 as tb1_J204506"
        SQL += ",tb1.J204507 as tb1_J204507"

        ' These tb2 columns come through the inner join below, so a tb1 row with no JISY07032
        ' match on all four keys is dropped from the result.
        SQL += ",tb2.J3021 as tb2_J3021"
        SQL += ",tb2.J3031 as tb2_J3031"
        SQL += ",tb2.J3201 as tb2_J3201"
        SQL += ",tb2.J3202 as tb2_J3202"
        SQL += ",tb2.J3205 as tb2_J3205"
        SQL += ",tb2.J3211 as tb2_J3211"
        SQL += ",tb2.J3215 as tb2_J3215"
        SQL += ",tb2.J3207 as tb2_J3207"
        SQL += ",tb2.J5213 as tb2_J5213"
        SQL += ",tb2.J3212 as tb2_J3212"
        SQL += ",tb2.J3217 as tb2_J3217"
        SQL += ",tb2.J5212 as tb2_J5212"
        SQL += ",tb2.J5217 as tb2_J5217"
        SQL += ",tb2.J5211 as tb2_J5211"
        SQL += ",tb2.J5215 as tb2_J5215"
        SQL += ",tb2.J5218 as tb2_J5218"
        SQL += ",tb2.J3191 as tb2_J3191"
        SQL += ",tb2.J5191 as tb2_J5191"
        SQL += ",tb2.J3208 as tb2_J3208"
        SQL += ",tb2.J3218 as tb2_J3218"
        SQL += ",tb2.J5219 as tb2_J5219"
        SQL += ",tb2.J5220 as tb2_J5220"
        SQL += ",tb2.J4212 as tb2_J4212"
        SQL += ",tb2.J4217 as tb2_J4217"
        SQL += ",tb2.J4218 as tb2_J4218"
        SQL += ",tb2.J2191 as tb2_J2191"
        SQL += ",tb2.J304001 as tb2_J304001"
        SQL += ",tb2.J304002 as tb2_J304002"
        SQL += ",tb2.J304003 as tb2_J304003"
        SQL += ",tb2.J304004 as tb2_J304004"
        SQL += ",tb2.J304005 as tb2_J304005"
        SQL += ",tb2.J304006 as tb2_J304006"
        SQL += ",tb2.J304007 as tb2_J304007"
        SQL += ",tb2.J304101 as tb2_J304101"
        SQL += ",tb2.J304102 as tb2_J304102"
        SQL += ",tb2.J304103 as tb2_J304103"
        SQL += ",tb2.J304104 as tb2_J304104"
        SQL += ",tb2.J304105 as tb2_J304105"
        SQL += ",tb2.J304106 as tb2_J304106"
        SQL += ",tb2.J304107 as tb2_J304107"
        SQL += ",tb2.J304201 as tb2_J304201"
        SQL += ",tb2.J304202 as tb2_J304202"
        SQL += ",tb2.J304203 as tb2_J304203"
        SQL += ",tb2.J304204 as tb2_J304204"
        SQL += ",tb2.J304205 as tb2_J304205"
        SQL += ",tb2.J304206 as tb2_J304206"
        SQL += ",tb2.J304207 as tb2_J304207"
        SQL += ",tb2.J304401 as tb2_J304401"
        SQL += ",tb2.J304402 as tb2_J304402"
        SQL += ",tb2.J304403 as tb2_J304403"
        SQL += ",tb2.J304404 as tb2_J304404"
        SQL += ",tb2.J304405 as tb2_J304405"
        SQL += ",tb2.J304406 as tb2_J304406"
        SQL += ",tb2.J304407 as tb2_J304407"
        SQL += ",tb2.J304501 as tb2_J304501"
        SQL += ",tb2.J304502 as tb2_J304502"
        SQL += ",tb2.J304503 as tb2_J304503"
        SQL += ",tb2.J304504 as tb2_J304504"
        SQL += ",tb2.J304505 as tb2_J304505"
        SQL += ",tb2.J304506 as tb2_J304506"
        SQL += ",tb2.J304507 as tb2_J304507"
        SQL += ",tb2.J304701 as tb2_J304701"
        SQL += ",tb2.J304702 as tb2_J304702"
        SQL += ",tb2.J304703 as tb2_J304703"
        SQL += ",tb2.J304704 as tb2_J304704"
        SQL += ",tb2.J304705 as tb2_J304705"
        SQL += ",tb2.J304706 as tb2_J304706"
        SQL += ",tb2.J304707 as tb2_J304707"
        SQL += ",tb2.J304801 as tb2_J304801"
        SQL += ",tb2.J304802 as tb2_J304802"
        SQL += ",tb2.J304803 as tb2_J304803"
        SQL += ",tb2.J304804 as tb2_J304804"
        SQL += ",tb2.J304805 as tb2_J304805"
        SQL += ",tb2.J304806 as tb2_J304806"
        SQL += ",tb2.J304807 as tb2_J304807"

        SQL += ",gm10.GENGO as gm10_GENGO"
        ' Era year is J0012's calendar year minus the first four characters of the matching GENGO
        ' SDATE, plus one; if J0012's year is five above SDATE's year this gives "6年", followed by
        ' the month and day without leading zeros.
        SQL += ",to_char(to_number(to_char(tb1.J0012,'YYYY'),'9999') - to_number(substr(gm10.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0012,'FMMM月FMDD日') as gm10_WAREKI"

        SQL += ",gm11.GENGO as gm11_GENGO"
        ' Same era-date calculation as gm10_WAREKI, but for J0021 against its own GENGO match
        ' gm11.
        SQL += ",to_char(to_number(to_char(tb1.J0021,'YYYY'),'9999') - to_number(substr(gm11.SDATE,1,4),'9999') + 1,'FM99年') || to_char(tb1.J0021,'FMMM月FMDD日') as gm11_WAREKI"

        ' Correlated lookup on the same TCD and HCD keys used for hm1, so it gives the same name
        ' as hm1_HNM whenever the master holds one row for that pair.
        SQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Eleven literal columns hold cm.GetWareki results for gﾈﾝﾄﾞ shifted from five years back
        ' to five years ahead, with spaces removed; they are computed once in VB and repeat
        ' unchanged on every row.
        SQL += ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQL += ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQL += ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQL += ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQL += ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQL += ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        SQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQL += ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQL += ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQL += ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQL += ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        SQL += ", hm1.TNM as hm1_TNM"
        SQL += ", hm1.HNM as hm1_HNM"
        SQL += ", tm1.TNM as tm1_TNM"
        ' Prefers oldhcd when it is above zero, otherwise hcd, formatted to three digits with
        ' leading zeros, so a code of 5 prints as "005".
        SQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' Print flag and check date and time come from jm1; the check time is rendered as a
        ' 24-hour HH:MI:SS string.
        SQL += ", jm1.印刷F as jm1_印刷F"
        SQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' gm1, gm2 and gm3 are the GENGO rows whose SDATE to EDATE range contains gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ
        ' and stuki respectively.
        SQL += ", gm1.GENGO as gm1_GENGO"
        SQL += ", gm1.SDATE as gm1_SDATE"
        SQL += ", gm2.GENGO as gm2_GENGO"
        SQL += ", gm2.SDATE as gm2_SDATE"
        SQL += ", gm3.GENGO as gm3_GENGO"
        SQL += ", gm3.SDATE as gm3_SDATE"
        ' VB gives And priority over Or, so the three-month shift applies when gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 1
        ' to 299, 0 or 999; any other value, such as 350, moves gﾈﾝｹﾞﾂ back two months instead.
        Dim stuki As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Embedded with the default DateTime-to-string conversion, unlike the gm3 join below,
        ' which uses the fixed yyyyMMdd form of the same value.
        SQL += ",'" & stuki & "' as stuki"

        SQL += " from JISY07031 as tb1"
        ' The join requires NENDO, TCD, HCD and DIV to match, so each tb1 row pairs only with the
        ' tb2 row for the same year, insurer and division.
        SQL += " inner join JISY07032 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.DIV =  tb2.DIV"
        SQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"

        ' Grouping by every selected column makes jm1 a distinct list; if 状況F holds more than one
        ' distinct flag, date and time combination for a key, the tb1 row appears once per
        ' combination.
        SQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        ' The bounds are compared as yyyyMMdd strings, which sort in date order, so the join picks
        ' the era range that contains the date.
        SQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' These per-row joins match eras against each row's own J0012 and J0021, formatted as
        ' YYYYMMDD, rather than against a fixed selection date.
        SQL += " left join GENGO As gm10 On gm10.SDATE <= to_char(tb1.J0012, 'YYYYMMDD') AND gm10.EDATE >= to_char(tb1.J0012, 'YYYYMMDD')"
        SQL += " left join GENGO As gm11 On gm11.SDATE <= to_char(tb1.J0021, 'YYYYMMDD') AND gm11.EDATE >= to_char(tb1.J0021, 'YYYYMMDD')"

        ' With gikbn1 = 0 only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept; with gikbn1 = 1
        ' every row whose master SEL is 1 is kept; any other gikbn1 matches nothing. In every case
        ' HCD must lie between 300 and 887 and DIV must equal 1.
        SQL += " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and   tb1.DIV = 01 " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" & " and  tb1.HCD between 300 and 887"
        ' Orders rows by insurer code, so output runs from HCD 300 upward.
        SQL += " order by tb1.hcd"
        SQL += ";"

        Try
            ' PrintExec receives the report name and the finished SQL; only a True result turns
            ' the method's return value to True.
            If PrintExec("J06032印", SQL) Then
                J06032印_Print = True
            End If
        Catch ex As Exception
            ' The report name is joined to the message with no separator, and the original
            ' exception is kept as InnerException.
            Throw New Exception("J06032印" & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Prints the JISY07041 rows for the selected year and prefecture under the name "J0604印",
    ''' using the same row filter as J06032印_Print but with no second table, no per-row era columns
    ''' and no DIV condition.
    ''' </summary>
    Public Function J0604印_Print() As Boolean

        J0604印_Print = False
        Dim SQL As String = ""
        SQL = "select "

        SQL += " tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.J5222 as tb1_J5222"
        SQL += ",tb1.J5232 as tb1_J5232"
        SQL += ",tb1.J5242 as tb1_J5242"
        SQL += ",tb1.J5251 as tb1_J5251"
        SQL += ",tb1.J5252 as tb1_J5252"
        SQL += ",tb1.J5253 as tb1_J5253"
        SQL += ",tb1.J5291 as tb1_J5291"
        SQL += ",tb1.J5292 as tb1_J5292"
        SQL += ",tb1.J5293 as tb1_J5293"
        SQL += ",tb1.J5331 as tb1_J5331"
        SQL += ",tb1.J5332 as tb1_J5332"
        SQL += ",tb1.J5333 as tb1_J5333"
        SQL += ",tb1.J5441 as tb1_J5441"
        SQL += ",tb1.J5442 as tb1_J5442"
        SQL += ",tb1.J5443 as tb1_J5443"
        SQL += ",tb1.J5301 as tb1_J5301"
        SQL += ",tb1.J5303 as tb1_J5303"
        SQL += ",tb1.J5321 as tb1_J5321"
        SQL += ",tb1.J5323 as tb1_J5323"
        SQL += ",tb1.J5261 as tb1_J5261"
        SQL += ",tb1.J5262 as tb1_J5262"
        SQL += ",tb1.J5263 as tb1_J5263"
        SQL += ",tb1.J5471 as tb1_J5471"
        SQL += ",tb1.J5473 as tb1_J5473"
        SQL += ",tb1.J5281 as tb1_J5281"
        SQL += ",tb1.J5282 as tb1_J5282"
        SQL += ",tb1.J5283 as tb1_J5283"
        SQL += ",tb1.J5371 as tb1_J5371"
        SQL += ",tb1.J5373 as tb1_J5373"
        SQL += ",tb1.J5381 as tb1_J5381"
        SQL += ",tb1.J5383 as tb1_J5383"
        SQL += ",tb1.J5391 as tb1_J5391"
        SQL += ",tb1.J5393 as tb1_J5393"
        SQL += ",tb1.J5401 as tb1_J5401"
        SQL += ",tb1.J5403 as tb1_J5403"
        SQL += ",tb1.J5411 as tb1_J5411"
        SQL += ",tb1.J5413 as tb1_J5413"
        SQL += ",tb1.J5421 as tb1_J5421"
        SQL += ",tb1.J5423 as tb1_J5423"
        SQL += ",tb1.J5431 as tb1_J5431"
        SQL += ",tb1.J5432 as tb1_J5432"
        SQL += ",tb1.J5433 as tb1_J5433"
        SQL += ",tb1.J5451 as tb1_J5451"
        SQL += ",tb1.J5453 as tb1_J5453"
        SQL += ",tb1.J5302 as tb1_J5302"
        SQL += ",tb1.J5322 as tb1_J5322"
        SQL += ",tb1.J5372 as tb1_J5372"
        SQL += ",tb1.J5382 as tb1_J5382"
        SQL += ",tb1.J5392 as tb1_J5392"
        SQL += ",tb1.J5402 as tb1_J5402"
        SQL += ",tb1.J5412 as tb1_J5412"
        SQL += ",tb1.J5422 as tb1_J5422"
        SQL += ",tb1.J5434 as tb1_J5434"
        SQL += ",tb1.J5452 as tb1_J5452"
        SQL += ",tb1.J5472 as tb1_J5472"
        SQL += ",tb1.J5501 as tb1_J5501"
        SQL += ",tb1.J5511 as tb1_J5511"
        SQL += ",tb1.J5521 as tb1_J5521"
        SQL += ",tb1.J5531 as tb1_J5531"
        SQL += ",tb1.J5532 as tb1_J5532"
        SQL += ",tb1.J5533 as tb1_J5533"
        SQL += ",tb1.J5534 as tb1_J5534"
        SQL += ",tb1.J5541 as tb1_J5541"
        SQL += ",tb1.J5551 as tb1_J5551"
        SQL += ",tb1.J5561 as tb1_J5561"
        ' Insurer name from a correlated lookup on TCD and HCD; it is null when 保険者マスタ has no row
        ' for the pair.
        SQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"
        ' Offset-year labels for this report are built with cm.GetWarekiR, again with spaces
        ' removed and repeated on every row.
        SQL += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"

        SQL += ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        SQL += ", hm1.TNM as hm1_TNM"
        SQL += ", hm1.HNM as hm1_HNM"
        SQL += ", tm1.TNM as tm1_TNM"
        SQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQL += ", jm1.印刷F as jm1_印刷F"
        SQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        SQL += ", gm1.GENGO as gm1_GENGO"
        SQL += ", gm1.SDATE as gm1_SDATE"
        SQL += ", gm2.GENGO as gm2_GENGO"
        SQL += ", gm2.SDATE as gm2_SDATE"
        SQL += ", gm3.GENGO as gm3_GENGO"
        SQL += ", gm3.SDATE as gm3_SDATE"
        ' Same stuki rule as the J06032印 query: three months before gﾈﾝｹﾞﾂ for insurer numbers 0,
        ' 1 to 299 or 999, otherwise two months before.
        Dim stuki As DateTime = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        SQL += ",'" & stuki & "' as stuki"

        ' All joins here are left joins, so every JISY07041 row that passes the WHERE clause is
        ' returned even without master or status matches.
        SQL += " from JISY07041 as tb1"
        SQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Only status rows with DIV 'J' are attached, and duplicate combinations in 状況F can repeat
        ' a row, exactly as in the query above.
        SQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"

        SQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQL += " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' The row filter matches the J06032印 query except that tb1.DIV is not checked, so rows of
        ' every division for the selected insurers are returned.
        SQL += " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  " & " and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  " & " and    " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD   and   HCD = tb1.HCD)  = 1   and    " & gikbn1.ToString() & "= 1))  " & " and   tb1.HCD between 300 and 887"
        SQL += " ORDER BY tb1.hcd "
        SQL += ";"

        Try
            ' The report name passed here is also the prefix used when an exception is rethrown
            ' below.
            If PrintExec("J0604印", SQL) Then
                J0604印_Print = True
            End If
        Catch ex As Exception
            ' Wraps any failure from PrintExec, keeping the original exception as the inner one
            ' and prefixing its message with "J0604印".
            Throw New Exception("J0604印" & ex.Message, ex)
        End Try
    End Function

End Class
