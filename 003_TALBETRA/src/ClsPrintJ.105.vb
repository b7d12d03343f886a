' Two report routines each build one SQL SELECT over JISY1011 and hand it, under a fixed report
' id, to PrintExec. The filter values come from page-level fields (gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1), so those must be set before either function is called. The queries join
' master tables for names, a status table, and GENGO rows covering three dates, and they add
' computed literal columns shared by every row. The two functions differ only in the DIV value
' they select (01 or 03) and in the report id.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Web.UI

Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    '変数

    Public Function J090121印_Print() As Boolean
        ' The result stays False unless PrintExec reports success; an exception escapes instead of
        ' returning False.
        J090121印_Print = False

        Dim strSQL As String

        ' The SQL text is built by plain string concatenation, so every runtime value below is
        ' placed into the statement as literal text rather than passed as a parameter.
        strSQL = ""
        strSQL = "select "
        ' Each JISY1011 column is aliased with a tb1_ prefix, so the report layout that PrintExec
        ' fills must use these alias names; renaming one here breaks that binding.
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J0211 as tb1_J0211"
        strSQL += ",tb1.J0212 as tb1_J0212"
        strSQL += ",tb1.J0221 as tb1_J0221"
        strSQL += ",tb1.J0222 as tb1_J0222"
        strSQL += ",tb1.J0231 as tb1_J0231"
        strSQL += ",tb1.J0232 as tb1_J0232"
        strSQL += ",tb1.J0241 as tb1_J0241"
        strSQL += ",tb1.J0242 as tb1_J0242"
        strSQL += ",tb1.J0251 as tb1_J0251"
        strSQL += ",tb1.J0252 as tb1_J0252"
        strSQL += ",tb1.J0311 as tb1_J0311"
        strSQL += ",tb1.J0312 as tb1_J0312"
        strSQL += ",tb1.J0321 as tb1_J0321"
        strSQL += ",tb1.J0322 as tb1_J0322"
        strSQL += ",tb1.J0331 as tb1_J0331"
        strSQL += ",tb1.J0332 as tb1_J0332"
        strSQL += ",tb1.J0341 as tb1_J0341"
        strSQL += ",tb1.J0342 as tb1_J0342"
        strSQL += ",tb1.J0351 as tb1_J0351"
        strSQL += ",tb1.J0352 as tb1_J0352"
        strSQL += ",tb1.J0511 as tb1_J0511"
        strSQL += ",tb1.J0512 as tb1_J0512"
        strSQL += ",tb1.J0531 as tb1_J0531"
        strSQL += ",tb1.J0532 as tb1_J0532"
        strSQL += ",tb1.J0541 as tb1_J0541"
        strSQL += ",tb1.J0542 as tb1_J0542"
        strSQL += ",tb1.J0551 as tb1_J0551"
        strSQL += ",tb1.J0552 as tb1_J0552"
        strSQL += ",tb1.J0521 as tb1_J0521"
        strSQL += ",tb1.J0522 as tb1_J0522"
        strSQL += ",tb1.J0213 as tb1_J0213"
        strSQL += ",tb1.J0223 as tb1_J0223"
        strSQL += ",tb1.J0233 as tb1_J0233"
        strSQL += ",tb1.J0243 as tb1_J0243"
        strSQL += ",tb1.J0253 as tb1_J0253"
        strSQL += ",tb1.J0313 as tb1_J0313"
        strSQL += ",tb1.J0323 as tb1_J0323"
        strSQL += ",tb1.J0333 as tb1_J0333"
        strSQL += ",tb1.J0343 as tb1_J0343"
        strSQL += ",tb1.J0353 as tb1_J0353"
        strSQL += ",tb1.J0513 as tb1_J0513"
        strSQL += ",tb1.J0523 as tb1_J0523"
        strSQL += ",tb1.J0533 as tb1_J0533"
        strSQL += ",tb1.J0543 as tb1_J0543"
        strSQL += ",tb1.J0553 as tb1_J0553"
        strSQL += ",tb1.J0214 as tb1_J0214"
        strSQL += ",tb1.J0224 as tb1_J0224"
        strSQL += ",tb1.J0234 as tb1_J0234"
        strSQL += ",tb1.J0244 as tb1_J0244"
        strSQL += ",tb1.J0254 as tb1_J0254"
        strSQL += ",tb1.J0314 as tb1_J0314"
        strSQL += ",tb1.J0324 as tb1_J0324"
        strSQL += ",tb1.J0334 as tb1_J0334"
        strSQL += ",tb1.J0344 as tb1_J0344"
        strSQL += ",tb1.J0354 as tb1_J0354"
        strSQL += ",tb1.J0514 as tb1_J0514"
        strSQL += ",tb1.J0524 as tb1_J0524"
        strSQL += ",tb1.J0534 as tb1_J0534"
        strSQL += ",tb1.J0544 as tb1_J0544"
        strSQL += ",tb1.J0554 as tb1_J0554"
        strSQL += ",tb1.J0215 as tb1_J0215"
        strSQL += ",tb1.J0225 as tb1_J0225"
        strSQL += ",tb1.J0235 as tb1_J0235"
        strSQL += ",tb1.J0245 as tb1_J0245"
        strSQL += ",tb1.J0255 as tb1_J0255"
        strSQL += ",tb1.J0315 as tb1_J0315"
        strSQL += ",tb1.J0325 as tb1_J0325"
        strSQL += ",tb1.J0335 as tb1_J0335"
        strSQL += ",tb1.J0345 as tb1_J0345"
        strSQL += ",tb1.J0355 as tb1_J0355"
        strSQL += ",tb1.J0515 as tb1_J0515"
        strSQL += ",tb1.J0525 as tb1_J0525"
        strSQL += ",tb1.J0535 as tb1_J0535"
        strSQL += ",tb1.J0545 as tb1_J0545"
        strSQL += ",tb1.J0555 as tb1_J0555"
        strSQL += ",tb1.J0216 as tb1_J0216"
        strSQL += ",tb1.J0226 as tb1_J0226"
        strSQL += ",tb1.J0236 as tb1_J0236"
        strSQL += ",tb1.J0246 as tb1_J0246"
        strSQL += ",tb1.J0256 as tb1_J0256"
        strSQL += ",tb1.J0316 as tb1_J0316"
        strSQL += ",tb1.J0326 as tb1_J0326"
        strSQL += ",tb1.J0336 as tb1_J0336"
        strSQL += ",tb1.J0346 as tb1_J0346"
        strSQL += ",tb1.J0356 as tb1_J0356"
        strSQL += ",tb1.J0516 as tb1_J0516"
        strSQL += ",tb1.J0526 as tb1_J0526"
        strSQL += ",tb1.J0536 as tb1_J0536"
        strSQL += ",tb1.J0546 as tb1_J0546"
        strSQL += ",tb1.J0556 as tb1_J0556"
        ' The correlated subquery reads HNM from 保険者マスタ for the row's TCD/HCD pair and yields NULL
        ' when no master row exists.
        strSQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        ' The eleven Wareki columns are computed once in VB and sent as quoted constants, so every
        ' result row carries the same values. Spaces are stripped from cm.GetWarekiR's result
        ' before quoting. Wareki uses gﾈﾝﾄﾞ itself and Wareki1..Wareki5 add one to five years.
        strSQL += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", +2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", +3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", +4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", +5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        ' Wareki01..Wareki05 mirror the columns above with DateAdd subtracting one to five years
        ' from gﾈﾝﾄﾞ.
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        ' to_char with 'FM000' pads to three digits without a leading blank, so an oldhcd of 42
        ' gives "042"; when oldhcd is NULL or not above zero, the current hcd is formatted
        ' instead.
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is formatted as 24-hour text, so a value at half past two in the
        ' afternoon arrives as "14:30:00".
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        ' The gm1, gm2 and gm3 columns come from the GENGO rows matched by the three range joins
        ' below and are NULL when no range covers the date.
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"
        '前計算
        Dim ｻｲｼｮﾋ As Date
        ｻｲｼｮﾋ = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The ｻｲｼｮﾋ rule groups And before Or, so the earlier date applies for insurer numbers
        ' 1..299, 0 and 999. With gﾈﾝｹﾞﾂ in June, insurer 150 gets a March date and insurer 350
        ' gets April. DateAdd keeps the day but clamps it to the target month's length. The date
        ' is placed in stuki through VB's default Date-to-String conversion, not the yyyyMMdd form
        ' used in the joins.
        strSQL += ",'" & ｻｲｼｮﾋ & "' as stuki"

        ' JISY1011 drives the query; all other tables are left-joined, so a missing master or
        ' status row leaves NULLs rather than dropping the row.
        strSQL += " from JISY1011 as tb1"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping 状況F on every selected column collapses identical rows, and only DIV 'J' entries
        ' join. If several distinct status rows exist for one NENDO/TCD/HCD, the tb1 row is
        ' repeated once per status row.
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' The GENGO ranges are compared as eight-digit yyyyMMdd strings, whose text order matches
        ' date order. gm1 covers gﾈﾝﾄﾞ, gm2 covers gﾈﾝｹﾞﾂ and gm3 covers ｻｲｼｮﾋ.
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & ｻｲｼｮﾋ.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & ｻｲｼｮﾋ.ToString("yyyyMMdd") & "'"

        ' NENDO is compared against gﾈﾝﾄﾞ turned into text by the default Date conversion, so it
        ' matches only if the stored NENDO uses that same text form.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL += "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' gikbn1 selects the scope. With 0, only the insurer numbered gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With
        ' 1, every insurer in the prefecture whose 保険者マスタ.SEL is 1 qualifies. Any other value
        ' satisfies neither branch and returns no rows.
        strSQL += "   and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL += "   and    " & gikbn1.ToString & " = 0)"
        strSQL += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD   and   HCD = tb1.HCD)  = 1   and    " & gikbn1.ToString & "= 1))"
        ' The HCD range applies on top of the scope test. For example, gikbn1 = 0 with insurer 150
        ' yields no rows, because 150 lies outside 300..887. The bare 01 literal is the number 1
        ' to the database.
        strSQL += "   and   tb1.HCD between 300 and 887   and   tb1.DIV = 01"
        ' Sorting by hcd fixes the print order of insurers when gikbn1 = 1 returns several of
        ' them.
        strSQL += " ORDER BY tb1.hcd "
        strSQL += ";"

        Try
            ' PrintExec receives the report id and the finished SQL; this function passes its
            ' Boolean through unchanged.
            If Me.PrintExec("J090121印", strSQL) Then
                J090121印_Print = True
            End If
        Catch ex As Exception
            ' The report id is prefixed directly to the original message with no separator, and
            ' the original exception is kept as InnerException for the caller.
            Throw New Exception("J090121印" & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' The query below matches J090121印_Print column for column; only the DIV filter and the report
    ''' id differ, so changes to the select list or joins must be made in both functions.
    ''' </summary>
    Public Function J090122印_Print() As Boolean
        J090122印_Print = False

        Dim strSQL As String

        strSQL = ""
        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.J0211 as tb1_J0211"
        strSQL += ",tb1.J0212 as tb1_J0212"
        strSQL += ",tb1.J0221 as tb1_J0221"
        strSQL += ",tb1.J0222 as tb1_J0222"
        strSQL += ",tb1.J0231 as tb1_J0231"
        strSQL += ",tb1.J0232 as tb1_J0232"
        strSQL += ",tb1.J0241 as tb1_J0241"
        strSQL += ",tb1.J0242 as tb1_J0242"
        strSQL += ",tb1.J0251 as tb1_J0251"
        strSQL += ",tb1.J0252 as tb1_J0252"
        strSQL += ",tb1.J0311 as tb1_J0311"
        strSQL += ",tb1.J0312 as tb1_J0312"
        strSQL += ",tb1.J0321 as tb1_J0321"
        strSQL += ",tb1.J0322 as tb1_J0322"
        strSQL += ",tb1.J0331 as tb1_J0331"
        strSQL += ",tb1.J0332 as tb1_J0332"
        strSQL += ",tb1.J0341 as tb1_J0341"
        strSQL += ",tb1.J0342 as tb1_J0342"
        strSQL += ",tb1.J0351 as tb1_J0351"
        strSQL += ",tb1.J0352 as tb1_J0352"
        strSQL += ",tb1.J0511 as tb1_J0511"
        strSQL += ",tb1.J0512 as tb1_J0512"
        strSQL += ",tb1.J0531 as tb1_J0531"
        strSQL += ",tb1.J0532 as tb1_J0532"
        strSQL += ",tb1.J0541 as tb1_J0541"
        strSQL += ",tb1.J0542 as tb1_J0542"
        strSQL += ",tb1.J0551 as tb1_J0551"
        strSQL += ",tb1.J0552 as tb1_J0552"
        strSQL += ",tb1.J0521 as tb1_J0521"
        strSQL += ",tb1.J0522 as tb1_J0522"
        strSQL += ",tb1.J0213 as tb1_J0213"
        strSQL += ",tb1.J0223 as tb1_J0223"
        strSQL += ",tb1.J0233 as tb1_J0233"
        strSQL += ",tb1.J0243 as tb1_J0243"
        strSQL += ",tb1.J0253 as tb1_J0253"
        strSQL += ",tb1.J0313 as tb1_J0313"
        strSQL += ",tb1.J0323 as tb1_J0323"
        strSQL += ",tb1.J0333 as tb1_J0333"
        strSQL += ",tb1.J0343 as tb1_J0343"
        strSQL += ",tb1.J0353 as tb1_J0353"
        strSQL += ",tb1.J0513 as tb1_J0513"
        strSQL += ",tb1.J0523 as tb1_J0523"
        strSQL += ",tb1.J0533 as tb1_J0533"
        strSQL += ",tb1.J0543 as tb1_J0543"
        strSQL += ",tb1.J0553 as tb1_J0553"
        strSQL += ",tb1.J0214 as tb1_J0214"
        strSQL += ",tb1.J0224 as tb1_J0224"
        strSQL += ",tb1.J0234 as tb1_J0234"
        strSQL += ",tb1.J0244 as tb1_J0244"
        strSQL += ",tb1.J0254 as tb1_J0254"
        strSQL += ",tb1.J0314 as tb1_J0314"
        strSQL += ",tb1.J0324 as tb1_J0324"
        strSQL += ",tb1.J0334 as tb1_J0334"
        strSQL += ",tb1.J0344 as tb1_J0344"
        strSQL += ",tb1.J0354 as tb1_J0354"
        strSQL += ",tb1.J0514 as tb1_J0514"
        strSQL += ",tb1.J0524 as tb1_J0524"
        strSQL += ",tb1.J0534 as tb1_J0534"
        strSQL += ",tb1.J0544 as tb1_J0544"
        strSQL += ",tb1.J0554 as tb1_J0554"
        strSQL += ",tb1.J0215 as tb1_J0215"
        strSQL += ",tb1.J0225 as tb1_J0225"
        strSQL += ",tb1.J0235 as tb1_J0235"
        strSQL += ",tb1.J0245 as tb1_J0245"
        strSQL += ",tb1.J0255 as tb1_J0255"
        strSQL += ",tb1.J0315 as tb1_J0315"
        strSQL += ",tb1.J0325 as tb1_J0325"
        strSQL += ",tb1.J0335 as tb1_J0335"
        strSQL += ",tb1.J0345 as tb1_J0345"
        strSQL += ",tb1.J0355 as tb1_J0355"
        strSQL += ",tb1.J0515 as tb1_J0515"
        strSQL += ",tb1.J0525 as tb1_J0525"
        strSQL += ",tb1.J0535 as tb1_J0535"
        strSQL += ",tb1.J0545 as tb1_J0545"
        strSQL += ",tb1.J0555 as tb1_J0555"
        strSQL += ",tb1.J0216 as tb1_J0216"
        strSQL += ",tb1.J0226 as tb1_J0226"
        strSQL += ",tb1.J0236 as tb1_J0236"
        strSQL += ",tb1.J0246 as tb1_J0246"
        strSQL += ",tb1.J0256 as tb1_J0256"
        strSQL += ",tb1.J0316 as tb1_J0316"
        strSQL += ",tb1.J0326 as tb1_J0326"
        strSQL += ",tb1.J0336 as tb1_J0336"
        strSQL += ",tb1.J0346 as tb1_J0346"
        strSQL += ",tb1.J0356 as tb1_J0356"
        strSQL += ",tb1.J0516 as tb1_J0516"
        strSQL += ",tb1.J0526 as tb1_J0526"
        strSQL += ",tb1.J0536 as tb1_J0536"
        strSQL += ",tb1.J0546 as tb1_J0546"
        strSQL += ",tb1.J0556 as tb1_J0556"
        strSQL += ",(select HNM from 保険者マスタ where  TCD=tb1.TCD  and  HCD=tb1.HCD) as HNAME"

        strSQL += ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", +1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", +2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", +3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", +4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", +5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        strSQL += ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        strSQL += ", hm1.TNM as hm1_TNM"
        strSQL += ", hm1.HNM as hm1_HNM"
        strSQL += ", tm1.TNM as tm1_TNM"
        strSQL += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSQL += ", jm1.印刷F as jm1_印刷F"
        strSQL += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSQL += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSQL += ", gm1.GENGO as gm1_GENGO"
        strSQL += ", gm1.SDATE as gm1_SDATE"
        strSQL += ", gm2.GENGO as gm2_GENGO"
        strSQL += ", gm2.SDATE as gm2_SDATE"
        strSQL += ", gm3.GENGO as gm3_GENGO"
        strSQL += ", gm3.SDATE as gm3_SDATE"
        '前計算
        Dim ｻｲｼｮﾋ As Date
        ｻｲｼｮﾋ = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' The same insurer-number rule sets this stuki date: three months before gﾈﾝｹﾞﾂ for
        ' insurers 0, 1..299 and 999, and two months before it for any other number.
        strSQL += ",'" & ｻｲｼｮﾋ & "' as stuki"

        strSQL += " from JISY1011 as tb1"
        strSQL += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strSQL += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strSQL += " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        strSQL += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        strSQL += " left join GENGO as gm3 on gm3.SDATE <= '" & ｻｲｼｮﾋ.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & ｻｲｼｮﾋ.ToString("yyyyMMdd") & "'"

        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        strSQL += "   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSQL += "   and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        strSQL += "   and    " & gikbn1.ToString & " = 0)"
        strSQL += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD   and   HCD = tb1.HCD)  = 1   and    " & gikbn1.ToString & "= 1))"
        ' DIV 03 is the only filter that separates this report's rows from the DIV 01 rows printed
        ' by J090121印_Print; the same 300..887 HCD range applies.
        strSQL += "   and   tb1.HCD between 300 and 887   and   tb1.DIV = 03"
        strSQL += " ORDER BY tb1.hcd "
        strSQL += ";"

        Try
            ' The id J090122印 tells PrintExec which report layout to fill, so it must stay paired
            ' with this query's column aliases.
            If Me.PrintExec("J090122印", strSQL) Then
                J090122印_Print = True
            End If
        Catch ex As Exception
            ' As in the companion function, the report id is prefixed to the message and the
            ' original exception is kept as InnerException.
            Throw New Exception("J090122印" & ex.Message, ex)
        End Try

    End Function


End Class
