' Builds two report queries and hands each one to PrintExec, which takes a report name and the
' query text. Both methods read the same shared page state: the fiscal year gﾈﾝﾄﾞ, the period
' month gﾈﾝｹﾞﾂ, the prefecture and insurer numbers, the selection flag gikbn1 and the helper cm.
' All of these must be set before either method is called. Each query selects one summary table's
' J-columns for one fiscal year and prefecture, adds insurer, prefecture, status and era lookups,
' and embeds era-year labels and a derived month as literal columns. J090112印_Print reads JISY1011
' rows with DIV 02 through cm.GetWarekiR, while J09011印_Print reads JISY101 rows with DIV 00
' through cm.GetWareki, and each returns True only when PrintExec reports success.
Imports System.Drawing.Color
Imports System.Drawing.Font
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Web.UI
Imports System.Web.UI.Page
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports TALBETRA.ClsCommon
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Partial Public Class ClsPrintJ
    Inherits System.Web.UI.Page

    '
    '共通処理サブルーチン
    '

    Public Function J090112印_Print() As Boolean

        Dim rtn As Boolean = False    'この関数の戻り値

        ' Builds the J090112印 query as one string; every tb1 column gets a tb1_ prefix so it
        ' cannot clash with the hm1, tm1, jm1 and gm columns joined in below.
        Dim SQLtxt As String = ""
        SQLtxt = "select "
        SQLtxt &= " tb1.J0111 as tb1_J0111"
        SQLtxt &= ",tb1.NENDO as tb1_NENDO"
        SQLtxt &= ",tb1.TCD as tb1_TCD"
        SQLtxt &= ",tb1.HCD as tb1_HCD"
        SQLtxt &= ",tb1.J0112 as tb1_J0112"
        SQLtxt &= ",tb1.J0121 as tb1_J0121"
        SQLtxt &= ",tb1.J0122 as tb1_J0122"
        SQLtxt &= ",tb1.J0131 as tb1_J0131"
        SQLtxt &= ",tb1.J0132 as tb1_J0132"
        SQLtxt &= ",tb1.J0141 as tb1_J0141"
        SQLtxt &= ",tb1.J0142 as tb1_J0142"
        SQLtxt &= ",tb1.J0151 as tb1_J0151"
        SQLtxt &= ",tb1.J0152 as tb1_J0152"
        SQLtxt &= ",tb1.J0211 as tb1_J0211"
        SQLtxt &= ",tb1.J0212 as tb1_J0212"
        SQLtxt &= ",tb1.J0221 as tb1_J0221"
        SQLtxt &= ",tb1.J0222 as tb1_J0222"
        SQLtxt &= ",tb1.J0231 as tb1_J0231"
        SQLtxt &= ",tb1.J0232 as tb1_J0232"
        SQLtxt &= ",tb1.J0241 as tb1_J0241"
        SQLtxt &= ",tb1.J0242 as tb1_J0242"
        SQLtxt &= ",tb1.J0251 as tb1_J0251"
        SQLtxt &= ",tb1.J0252 as tb1_J0252"
        SQLtxt &= ",tb1.J0311 as tb1_J0311"
        SQLtxt &= ",tb1.J0312 as tb1_J0312"
        SQLtxt &= ",tb1.J0321 as tb1_J0321"
        SQLtxt &= ",tb1.J0322 as tb1_J0322"
        SQLtxt &= ",tb1.J0331 as tb1_J0331"
        SQLtxt &= ",tb1.J0332 as tb1_J0332"
        SQLtxt &= ",tb1.J0341 as tb1_J0341"
        SQLtxt &= ",tb1.J0342 as tb1_J0342"
        SQLtxt &= ",tb1.J0351 as tb1_J0351"
        SQLtxt &= ",tb1.J0352 as tb1_J0352"
        SQLtxt &= ",tb1.J0411 as tb1_J0411"
        SQLtxt &= ",tb1.J0412 as tb1_J0412"
        SQLtxt &= ",tb1.J0421 as tb1_J0421"
        SQLtxt &= ",tb1.J0422 as tb1_J0422"
        SQLtxt &= ",tb1.J0431 as tb1_J0431"
        SQLtxt &= ",tb1.J0432 as tb1_J0432"
        SQLtxt &= ",tb1.J0441 as tb1_J0441"
        SQLtxt &= ",tb1.J0442 as tb1_J0442"
        SQLtxt &= ",tb1.J0451 as tb1_J0451"
        SQLtxt &= ",tb1.J0452 as tb1_J0452"
        SQLtxt &= ",tb1.J0511 as tb1_J0511"
        SQLtxt &= ",tb1.J0512 as tb1_J0512"
        SQLtxt &= ",tb1.J0531 as tb1_J0531"
        SQLtxt &= ",tb1.J0532 as tb1_J0532"
        SQLtxt &= ",tb1.J0541 as tb1_J0541"
        SQLtxt &= ",tb1.J0542 as tb1_J0542"
        SQLtxt &= ",tb1.J0551 as tb1_J0551"
        SQLtxt &= ",tb1.J0552 as tb1_J0552"
        SQLtxt &= ",tb1.J0521 as tb1_J0521"
        SQLtxt &= ",tb1.J0522 as tb1_J0522"
        SQLtxt &= ",tb1.J0113 as tb1_J0113"
        SQLtxt &= ",tb1.J0123 as tb1_J0123"
        SQLtxt &= ",tb1.J0133 as tb1_J0133"
        SQLtxt &= ",tb1.J0143 as tb1_J0143"
        SQLtxt &= ",tb1.J0153 as tb1_J0153"
        SQLtxt &= ",tb1.J0213 as tb1_J0213"
        SQLtxt &= ",tb1.J0223 as tb1_J0223"
        SQLtxt &= ",tb1.J0233 as tb1_J0233"
        SQLtxt &= ",tb1.J0243 as tb1_J0243"
        SQLtxt &= ",tb1.J0253 as tb1_J0253"
        SQLtxt &= ",tb1.J0313 as tb1_J0313"
        SQLtxt &= ",tb1.J0323 as tb1_J0323"
        SQLtxt &= ",tb1.J0333 as tb1_J0333"
        SQLtxt &= ",tb1.J0343 as tb1_J0343"
        SQLtxt &= ",tb1.J0353 as tb1_J0353"
        SQLtxt &= ",tb1.J0413 as tb1_J0413"
        SQLtxt &= ",tb1.J0423 as tb1_J0423"
        SQLtxt &= ",tb1.J0433 as tb1_J0433"
        SQLtxt &= ",tb1.J0443 as tb1_J0443"
        SQLtxt &= ",tb1.J0453 as tb1_J0453"
        SQLtxt &= ",tb1.J0523 as tb1_J0523"
        SQLtxt &= ",tb1.J0533 as tb1_J0533"
        SQLtxt &= ",tb1.J0543 as tb1_J0543"
        SQLtxt &= ",tb1.J0553 as tb1_J0553"
        SQLtxt &= ",tb1.J0513 as tb1_J0513"
        SQLtxt &= ",tb1.J0114 as tb1_J0114"
        SQLtxt &= ",tb1.J0124 as tb1_J0124"
        SQLtxt &= ",tb1.J0134 as tb1_J0134"
        SQLtxt &= ",tb1.J0144 as tb1_J0144"
        SQLtxt &= ",tb1.J0154 as tb1_J0154"
        SQLtxt &= ",tb1.J0214 as tb1_J0214"
        SQLtxt &= ",tb1.J0224 as tb1_J0224"
        SQLtxt &= ",tb1.J0234 as tb1_J0234"
        SQLtxt &= ",tb1.J0244 as tb1_J0244"
        SQLtxt &= ",tb1.J0254 as tb1_J0254"
        SQLtxt &= ",tb1.J0314 as tb1_J0314"
        SQLtxt &= ",tb1.J0324 as tb1_J0324"
        SQLtxt &= ",tb1.J0344 as tb1_J0344"
        SQLtxt &= ",tb1.J0354 as tb1_J0354"
        SQLtxt &= ",tb1.J0414 as tb1_J0414"
        SQLtxt &= ",tb1.J0424 as tb1_J0424"
        SQLtxt &= ",tb1.J0434 as tb1_J0434"
        SQLtxt &= ",tb1.J0444 as tb1_J0444"
        SQLtxt &= ",tb1.J0454 as tb1_J0454"
        SQLtxt &= ",tb1.J0524 as tb1_J0524"
        SQLtxt &= ",tb1.J0534 as tb1_J0534"
        SQLtxt &= ",tb1.J0544 as tb1_J0544"
        SQLtxt &= ",tb1.J0554 as tb1_J0554"
        SQLtxt &= ",tb1.J0514 as tb1_J0514"
        SQLtxt &= ",tb1.J0334 as tb1_J0334"
        SQLtxt &= ",tb1.J0115 as tb1_J0115"
        SQLtxt &= ",tb1.J0125 as tb1_J0125"
        SQLtxt &= ",tb1.J0135 as tb1_J0135"
        SQLtxt &= ",tb1.J0145 as tb1_J0145"
        SQLtxt &= ",tb1.J0155 as tb1_J0155"
        SQLtxt &= ",tb1.J0215 as tb1_J0215"
        SQLtxt &= ",tb1.J0225 as tb1_J0225"
        SQLtxt &= ",tb1.J0235 as tb1_J0235"
        SQLtxt &= ",tb1.J0245 as tb1_J0245"
        SQLtxt &= ",tb1.J0255 as tb1_J0255"
        SQLtxt &= ",tb1.J0315 as tb1_J0315"
        SQLtxt &= ",tb1.J0325 as tb1_J0325"
        SQLtxt &= ",tb1.J0345 as tb1_J0345"
        SQLtxt &= ",tb1.J0355 as tb1_J0355"
        SQLtxt &= ",tb1.J0415 as tb1_J0415"
        SQLtxt &= ",tb1.J0425 as tb1_J0425"
        SQLtxt &= ",tb1.J0435 as tb1_J0435"
        SQLtxt &= ",tb1.J0445 as tb1_J0445"
        SQLtxt &= ",tb1.J0455 as tb1_J0455"
        SQLtxt &= ",tb1.J0525 as tb1_J0525"
        SQLtxt &= ",tb1.J0535 as tb1_J0535"
        SQLtxt &= ",tb1.J0545 as tb1_J0545"
        SQLtxt &= ",tb1.J0555 as tb1_J0555"
        SQLtxt &= ",tb1.J0515 as tb1_J0515"
        SQLtxt &= ",tb1.J0335 as tb1_J0335"
        SQLtxt &= ",tb1.J0116 as tb1_J0116"
        SQLtxt &= ",tb1.J0126 as tb1_J0126"
        SQLtxt &= ",tb1.J0136 as tb1_J0136"
        SQLtxt &= ",tb1.J0146 as tb1_J0146"
        SQLtxt &= ",tb1.J0156 as tb1_J0156"
        SQLtxt &= ",tb1.J0216 as tb1_J0216"
        SQLtxt &= ",tb1.J0226 as tb1_J0226"
        SQLtxt &= ",tb1.J0236 as tb1_J0236"
        SQLtxt &= ",tb1.J0246 as tb1_J0246"
        SQLtxt &= ",tb1.J0256 as tb1_J0256"
        SQLtxt &= ",tb1.J0316 as tb1_J0316"
        SQLtxt &= ",tb1.J0326 as tb1_J0326"
        SQLtxt &= ",tb1.J0346 as tb1_J0346"
        SQLtxt &= ",tb1.J0356 as tb1_J0356"
        SQLtxt &= ",tb1.J0416 as tb1_J0416"
        SQLtxt &= ",tb1.J0426 as tb1_J0426"
        SQLtxt &= ",tb1.J0436 as tb1_J0436"
        SQLtxt &= ",tb1.J0446 as tb1_J0446"
        SQLtxt &= ",tb1.J0456 as tb1_J0456"
        SQLtxt &= ",tb1.J0526 as tb1_J0526"
        SQLtxt &= ",tb1.J0536 as tb1_J0536"
        SQLtxt &= ",tb1.J0546 as tb1_J0546"
        SQLtxt &= ",tb1.J0556 as tb1_J0556"
        SQLtxt &= ",tb1.J0516 as tb1_J0516"
        SQLtxt &= ",tb1.J0336 as tb1_J0336"
        ' Scalar subquery that gives the insurer name for the row's TCD and HCD; it yields null
        ' when the insurer master has no match.
        SQLtxt &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD " _
        & " and  HCD=tb1.HCD) as HNAME"

        ' Era-year labels for the fiscal year and for one to five years after and before it, with
        ' spaces removed; they are computed once here and embedded as quoted literals, so every
        ' row carries the same eleven values.
        SQLtxt &= ",'" & cm.GetWarekiR(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQLtxt &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQLtxt &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQLtxt &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQLtxt &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQLtxt &= ",'" & cm.GetWarekiR(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        SQLtxt &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQLtxt &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQLtxt &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQLtxt &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQLtxt &= ",'" & cm.GetWarekiR(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        SQLtxt &= ", hm1.TNM as hm1_TNM"
        SQLtxt &= ", hm1.HNM as hm1_HNM"
        SQLtxt &= ", tm1.TNM as tm1_TNM"
        ' Reports the insurer code as three digits: the old code when it is positive, otherwise
        ' the current one, so oldhcd 0 and hcd 45 give 045; FM drops the padding space that
        ' to_char would otherwise add.
        SQLtxt &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' The jm1 status fields come from 状況F rows with DIV 'J' for the same year, prefecture and
        ' insurer, and stay null when no such status row exists.
        SQLtxt &= ", jm1.印刷F as jm1_印刷F"
        SQLtxt &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQLtxt &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SQLtxt &= ", gm1.GENGO as gm1_GENGO"
        SQLtxt &= ", gm1.SDATE as gm1_SDATE"
        SQLtxt &= ", gm2.GENGO as gm2_GENGO"
        SQLtxt &= ", gm2.SDATE as gm2_SDATE"
        SQLtxt &= ", gm3.GENGO as gm3_GENGO"
        SQLtxt &= ", gm3.SDATE as gm3_SDATE"

        ' Derived month stuki is three months before gﾈﾝｹﾞﾂ when the selected insurer number is 0,
        ' 999 or from 1 to 299, and two months before otherwise; And binds tighter than Or, so
        ' insurer 150 gives minus three months and 400 gives minus two. It follows gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' even when gikbn1 pulls in other insurers.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 _
                                       , DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        ' stuki is embedded through the default Date to String conversion, not the yyyyMMdd form
        ' used in the era join below.
        SQLtxt &= ",'" & stuki & "' as stuki"

        ' Left joins keep every matching JISY1011 row even when a master, status or era row is
        ' missing.
        SQLtxt &= " from JISY1011 as tb1"
        SQLtxt &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLtxt &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column only removes exact duplicate status rows; two
        ' differing rows for the same year, prefecture and insurer each join and yield a separate
        ' output row.
        SQLtxt &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD " _
                    & ", HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        ' Each GENGO join picks the era whose SDATE to EDATE range contains a date, compared as
        ' yyyyMMdd text so that string order matches date order: gm1 for the fiscal year, gm2 for
        ' the period month and gm3 for stuki.
        SQLtxt &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLtxt &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQLtxt &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Rows must match the fiscal year and prefecture, then either the single selected insurer
        ' when gikbn1 is 0 or every insurer flagged SEL = 1 when gikbn1 is 1; any other gikbn1
        ' matches nothing. The 300 to 887 bound applies in both cases, so gikbn1 0 with insurer
        ' 150 returns no rows.
        SQLtxt &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                & "   and   ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                & "   and    " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " _
                & "  and   HCD = tb1.HCD)  = 1   and    " & gikbn1.ToString() & "= 1))" _
                & "   and   tb1.HCD between 300 and 887" _
                & "   and   tb1.DIV = 02"

        ' Rows reach PrintExec in ascending insurer code order.
        SQLtxt &= " ORDER BY tb1.hcd "

        SQLtxt &= ";"

        ' PrintExec receives the report name and the finished query; a False result leaves rtn
        ' False without raising.
        Try
            If PrintExec("J090112印", SQLtxt) = True Then             'データ取得が成功した場合
                rtn = True                                'この関数の戻り値はtrue

            End If

        Catch ex As Exception
            ' Rewraps any failure with the report name prefixed to the message and keeps the
            ' original as InnerException, so callers can tell which report failed.
            Throw New Exception("J090112印" + ex.Message, ex)

        Finally


        End Try

        Return rtn

    End Function

    '
    ' 帳票印刷（必要な数だけソースを記述してください）
    '
    Public Function J09011印_Print() As Boolean

        Dim rtn As Boolean = False    'この関数の戻り値

        ' Builds the J09011印 query in the same shape as J090112印_Print, but with a shorter column
        ' list from JISY101 that includes J0051, J0061 and J0071.
        Dim SQLtxt As String = ""
        SQLtxt = "select "
        SQLtxt &= " tb1.J0132 as tb1_J0132"
        SQLtxt &= ",tb1.J0111 as tb1_J0111"
        SQLtxt &= ",tb1.NENDO as tb1_NENDO"
        SQLtxt &= ",tb1.TCD as tb1_TCD"
        SQLtxt &= ",tb1.HCD as tb1_HCD"
        SQLtxt &= ",tb1.J0232 as tb1_J0232"
        SQLtxt &= ",tb1.J0332 as tb1_J0332"
        SQLtxt &= ",tb1.J0432 as tb1_J0432"
        SQLtxt &= ",tb1.J0532 as tb1_J0532"
        SQLtxt &= ",tb1.J0121 as tb1_J0121"
        SQLtxt &= ",tb1.J0131 as tb1_J0131"
        SQLtxt &= ",tb1.J0211 as tb1_J0211"
        SQLtxt &= ",tb1.J0221 as tb1_J0221"
        SQLtxt &= ",tb1.J0231 as tb1_J0231"
        SQLtxt &= ",tb1.J0311 as tb1_J0311"
        SQLtxt &= ",tb1.J0321 as tb1_J0321"
        SQLtxt &= ",tb1.J0331 as tb1_J0331"
        SQLtxt &= ",tb1.J0411 as tb1_J0411"
        SQLtxt &= ",tb1.J0421 as tb1_J0421"
        SQLtxt &= ",tb1.J0431 as tb1_J0431"
        SQLtxt &= ",tb1.J0511 as tb1_J0511"
        SQLtxt &= ",tb1.J0521 as tb1_J0521"
        SQLtxt &= ",tb1.J0531 as tb1_J0531"
        SQLtxt &= ",tb1.J0051 as tb1_J0051"
        SQLtxt &= ",tb1.J0061 as tb1_J0061"
        SQLtxt &= ",tb1.J0071 as tb1_J0071"
        SQLtxt &= ",tb1.J0133 as tb1_J0133"
        SQLtxt &= ",tb1.J0233 as tb1_J0233"
        SQLtxt &= ",tb1.J0333 as tb1_J0333"
        SQLtxt &= ",tb1.J0433 as tb1_J0433"
        SQLtxt &= ",tb1.J0533 as tb1_J0533"
        SQLtxt &= ",(select HNM from 保険者マスタ where  TCD=tb1.TCD " _
        & " and  HCD=tb1.HCD) as HNAME"

        ' Produces the same eleven era-year labels as J090112印_Print, but through cm.GetWareki
        ' instead of cm.GetWarekiR.
        SQLtxt &= ",'" & cm.GetWareki(gﾈﾝﾄﾞ).Replace(" ", "") & "' as Wareki"
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki1"
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", 2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki2"
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", 3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki3"
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", 4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki4"
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", 5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki5"
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki01"
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki02"
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", -3, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki03"
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", -4, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki04"
        SQLtxt &= ",'" & cm.GetWareki(DateAdd("yyyy", -5, gﾈﾝﾄﾞ)).Replace(" ", "") & "' as Wareki05"

        SQLtxt &= ", hm1.TNM as hm1_TNM"
        SQLtxt &= ", hm1.HNM as hm1_HNM"
        SQLtxt &= ", tm1.TNM as tm1_TNM"
        SQLtxt &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQLtxt &= ", jm1.印刷F as jm1_印刷F"
        SQLtxt &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQLtxt &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SQLtxt &= ", gm1.GENGO as gm1_GENGO"
        SQLtxt &= ", gm1.SDATE as gm1_SDATE"
        SQLtxt &= ", gm2.GENGO as gm2_GENGO"
        SQLtxt &= ", gm2.SDATE as gm2_SDATE"
        SQLtxt &= ", gm3.GENGO as gm3_GENGO"
        SQLtxt &= ", gm3.SDATE as gm3_SDATE"

        ' Uses the same stuki rule as J090112印_Print: minus three months for insurer 0, 999 or 1
        ' to 299, otherwise minus two.
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999 _
                                       , DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))

        SQLtxt &= ",'" & stuki & "' as stuki"

        ' Apart from the source table and the DIV value 00 in the filter, the joins repeat those
        ' of J090112印_Print, so any change to the shared lookups has to be made in both queries.
        SQLtxt &= " from JISY101 as tb1"
        SQLtxt &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLtxt &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        SQLtxt &= " left join (select NENDO , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by NENDO , TCD " _
                    & ", HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.NENDO=tb1.NENDO and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='J'"
        SQLtxt &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLtxt &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQLtxt &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        ' Uses the same insurer selection as J090112印_Print: the selected insurer for gikbn1 0 and
        ' SEL = 1 insurers for gikbn1 1, always limited to codes 300 to 887 and here to DIV 00.
        SQLtxt &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
                & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
                & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD" _
                & "  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" _
                & "  and  tb1.HCD between 300 and 887" _
                & "  and  tb1.DIV = 00"

        SQLtxt &= " order by tb1.hcd"

        SQLtxt &= ";"

        Try
            ' Success depends only on the result PrintExec returns for J09011印.
            If PrintExec("J09011印", SQLtxt) = True Then             'データ取得が成功した場合
                rtn = True                                'この関数の戻り値はtrue
            End If

        Catch ex As Exception
            ' Failures are rewrapped with the J09011印 name prefixed; this method joins with &
            ' rather than +, which gives the same text for string operands.
            Throw New Exception("J09011印" & ex.Message, ex)
        Finally

        End Try

        Return rtn

    End Function

End Class
