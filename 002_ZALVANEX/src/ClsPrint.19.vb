' Builds and runs the SQL for two insurer-level report prints, HT012印51 and HT012印52. The two
' differ only in the statistic columns they take from the five joined HENKT12 tables. Each
' function builds one SELECT that joins HENKT12 through HENKT125 on month, prefecture code and
' insurer code. It adds the insurer and prefecture names, the print/check status from 状況F and
' three GENGO rows, then passes the report ID and the SQL text to PrintExec. Both read the shared
' values gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, and write every filter value
' straight into the SQL text rather than passing parameters.
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient

Partial Public Class ClsPrint
    Inherits System.Web.UI.Page

    '学習券発行状況（令和３年度）
    ' 厚労省帳票ID	UAP1990-01~02
    Public Function HT012印51_Print() As Boolean
        ' The result starts False and becomes True only when PrintExec returns True at the end of
        ' the function.
        HT012印51_Print = False

        Dim SQLtxt As String = ""
        'SQL文  
        SQLtxt = "select "

        ' Every selected column is aliased with its table prefix (tb1_, tb2_, hm1_ and so on), so
        ' the same column name in different tables cannot collide in the result set. Renaming an
        ' alias changes the column name that PrintExec receives.
        SQLtxt &= " tb1.TUKI as tb1_TUKI"
        SQLtxt &= ",tb1.NENDO as tb1_NENDO"
        SQLtxt &= ",tb1.TCD as tb1_TCD"
        SQLtxt &= ",tb1.HCD as tb1_HCD"
        SQLtxt &= ",tb1.H0012 as tb1_H0012"
        SQLtxt &= ",tb1.H0011 as tb1_H0011"
        SQLtxt &= ",tb1.H0021 as tb1_H0021"
        SQLtxt &= ",tb1.H0031 as tb1_H0031"
        SQLtxt &= ",tb1.H0041 as tb1_H0041"
        SQLtxt &= ",tb1.H0051 as tb1_H0051"
        SQLtxt &= ",tb1.H0071 as tb1_H0071"
        SQLtxt &= ",tb1.H0081 as tb1_H0081"
        SQLtxt &= ",tb1.H0013 as tb1_H0013"
        SQLtxt &= ",tb1.H0014 as tb1_H0014"
        SQLtxt &= ",tb1.H0017 as tb1_H0017"
        SQLtxt &= ",tb1.H0023 as tb1_H0023"
        SQLtxt &= ",tb1.H0024 as tb1_H0024"
        SQLtxt &= ",tb1.H0027 as tb1_H0027"
        SQLtxt &= ",tb1.H0032 as tb1_H0032"
        SQLtxt &= ",tb1.H0033 as tb1_H0033"
        SQLtxt &= ",tb1.H0034 as tb1_H0034"
        SQLtxt &= ",tb1.H0037 as tb1_H0037"
        SQLtxt &= ",tb1.H0042 as tb1_H0042"
        SQLtxt &= ",tb1.H0043 as tb1_H0043"
        SQLtxt &= ",tb1.H0044 as tb1_H0044"
        SQLtxt &= ",tb1.H0047 as tb1_H0047"
        SQLtxt &= ",tb1.H0052 as tb1_H0052"
        SQLtxt &= ",tb1.H0053 as tb1_H0053"
        SQLtxt &= ",tb1.H0054 as tb1_H0054"
        SQLtxt &= ",tb1.H0057 as tb1_H0057"
        SQLtxt &= ",tb1.H0072 as tb1_H0072"
        SQLtxt &= ",tb1.H0073 as tb1_H0073"
        SQLtxt &= ",tb1.H0074 as tb1_H0074"
        SQLtxt &= ",tb1.H0077 as tb1_H0077"
        SQLtxt &= ",tb1.H0082 as tb1_H0082"
        SQLtxt &= ",tb1.H0083 as tb1_H0083"
        SQLtxt &= ",tb1.H0084 as tb1_H0084"
        SQLtxt &= ",tb1.H0087 as tb1_H0087"
        SQLtxt &= ",tb1.H0301 as tb1_H0301"
        SQLtxt &= ",tb1.H0302 as tb1_H0302"
        SQLtxt &= ",tb1.H0303 as tb1_H0303"
        SQLtxt &= ",tb1.H0304 as tb1_H0304"
        SQLtxt &= ",tb1.H0307 as tb1_H0307"

        ' The tb2 to tb5 blocks read HENKT122 to HENKT125. Each of these tables is matched to tb1
        ' on the same TUKI, TCD and HCD key.
        SQLtxt &= ",tb2.H0312 as tb2_H0312"
        SQLtxt &= ",tb2.H0311 as tb2_H0311"
        SQLtxt &= ",tb2.H0331 as tb2_H0331"
        SQLtxt &= ",tb2.H0361 as tb2_H0361"
        SQLtxt &= ",tb2.H0381 as tb2_H0381"
        SQLtxt &= ",tb2.H0391 as tb2_H0391"
        SQLtxt &= ",tb2.H0313 as tb2_H0313"
        SQLtxt &= ",tb2.H0314 as tb2_H0314"
        SQLtxt &= ",tb2.H0317 as tb2_H0317"
        SQLtxt &= ",tb2.H0333 as tb2_H0333"
        SQLtxt &= ",tb2.H0334 as tb2_H0334"
        SQLtxt &= ",tb2.H0337 as tb2_H0337"
        SQLtxt &= ",tb2.H0362 as tb2_H0362"
        SQLtxt &= ",tb2.H0363 as tb2_H0363"
        SQLtxt &= ",tb2.H0364 as tb2_H0364"
        SQLtxt &= ",tb2.H0367 as tb2_H0367"
        SQLtxt &= ",tb2.H0382 as tb2_H0382"
        SQLtxt &= ",tb2.H0383 as tb2_H0383"
        SQLtxt &= ",tb2.H0384 as tb2_H0384"
        SQLtxt &= ",tb2.H0387 as tb2_H0387"
        SQLtxt &= ",tb2.H0392 as tb2_H0392"
        SQLtxt &= ",tb2.H0393 as tb2_H0393"
        SQLtxt &= ",tb2.H0394 as tb2_H0394"
        SQLtxt &= ",tb2.H0397 as tb2_H0397"
        SQLtxt &= ",tb2.H0321 as tb2_H0321"
        SQLtxt &= ",tb2.H0322 as tb2_H0322"
        SQLtxt &= ",tb2.H0323 as tb2_H0323"
        SQLtxt &= ",tb2.H0324 as tb2_H0324"
        SQLtxt &= ",tb2.H0327 as tb2_H0327"

        SQLtxt &= ",tb3.H0402 as tb3_H0402"
        SQLtxt &= ",tb3.H0401 as tb3_H0401"
        SQLtxt &= ",tb3.H0421 as tb3_H0421"
        SQLtxt &= ",tb3.H0451 as tb3_H0451"
        SQLtxt &= ",tb3.H0471 as tb3_H0471"
        SQLtxt &= ",tb3.H0481 as tb3_H0481"
        SQLtxt &= ",tb3.H0403 as tb3_H0403"
        SQLtxt &= ",tb3.H0404 as tb3_H0404"
        SQLtxt &= ",tb3.H0407 as tb3_H0407"
        SQLtxt &= ",tb3.H0423 as tb3_H0423"
        SQLtxt &= ",tb3.H0424 as tb3_H0424"
        SQLtxt &= ",tb3.H0427 as tb3_H0427"
        SQLtxt &= ",tb3.H0452 as tb3_H0452"
        SQLtxt &= ",tb3.H0453 as tb3_H0453"
        SQLtxt &= ",tb3.H0454 as tb3_H0454"
        SQLtxt &= ",tb3.H0457 as tb3_H0457"
        SQLtxt &= ",tb3.H0472 as tb3_H0472"
        SQLtxt &= ",tb3.H0473 as tb3_H0473"
        SQLtxt &= ",tb3.H0474 as tb3_H0474"
        SQLtxt &= ",tb3.H0477 as tb3_H0477"
        SQLtxt &= ",tb3.H0482 as tb3_H0482"
        SQLtxt &= ",tb3.H0483 as tb3_H0483"
        SQLtxt &= ",tb3.H0484 as tb3_H0484"
        SQLtxt &= ",tb3.H0487 as tb3_H0487"
        SQLtxt &= ",tb3.H0411 as tb3_H0411"
        SQLtxt &= ",tb3.H0412 as tb3_H0412"
        SQLtxt &= ",tb3.H0413 as tb3_H0413"
        SQLtxt &= ",tb3.H0414 as tb3_H0414"
        SQLtxt &= ",tb3.H0417 as tb3_H0417"

        SQLtxt &= ",tb4.H0492 as tb4_H0492"
        SQLtxt &= ",tb4.H0491 as tb4_H0491"
        SQLtxt &= ",tb4.H0511 as tb4_H0511"
        SQLtxt &= ",tb4.H0541 as tb4_H0541"
        SQLtxt &= ",tb4.H0561 as tb4_H0561"
        SQLtxt &= ",tb4.H0571 as tb4_H0571"
        SQLtxt &= ",tb4.H0493 as tb4_H0493"
        SQLtxt &= ",tb4.H0494 as tb4_H0494"
        SQLtxt &= ",tb4.H0497 as tb4_H0497"
        SQLtxt &= ",tb4.H0513 as tb4_H0513"
        SQLtxt &= ",tb4.H0514 as tb4_H0514"
        SQLtxt &= ",tb4.H0517 as tb4_H0517"
        SQLtxt &= ",tb4.H0542 as tb4_H0542"
        SQLtxt &= ",tb4.H0543 as tb4_H0543"
        SQLtxt &= ",tb4.H0544 as tb4_H0544"
        SQLtxt &= ",tb4.H0547 as tb4_H0547"
        SQLtxt &= ",tb4.H0562 as tb4_H0562"
        SQLtxt &= ",tb4.H0563 as tb4_H0563"
        SQLtxt &= ",tb4.H0564 as tb4_H0564"
        SQLtxt &= ",tb4.H0567 as tb4_H0567"
        SQLtxt &= ",tb4.H0572 as tb4_H0572"
        SQLtxt &= ",tb4.H0573 as tb4_H0573"
        SQLtxt &= ",tb4.H0574 as tb4_H0574"
        SQLtxt &= ",tb4.H0577 as tb4_H0577"
        SQLtxt &= ",tb4.H0501 as tb4_H0501"
        SQLtxt &= ",tb4.H0502 as tb4_H0502"
        SQLtxt &= ",tb4.H0503 as tb4_H0503"
        SQLtxt &= ",tb4.H0504 as tb4_H0504"
        SQLtxt &= ",tb4.H0507 as tb4_H0507"

        SQLtxt &= ",tb5.H1261 as tb5_H1261"
        SQLtxt &= ",tb5.H1262 as tb5_H1262"
        SQLtxt &= ",tb5.H1263 as tb5_H1263"
        SQLtxt &= ",tb5.H1264 as tb5_H1264"
        SQLtxt &= ",tb5.H1267 as tb5_H1267"
        SQLtxt &= ",tb5.H1271 as tb5_H1271"
        SQLtxt &= ",tb5.H1272 as tb5_H1272"
        SQLtxt &= ",tb5.H1273 as tb5_H1273"
        SQLtxt &= ",tb5.H1274 as tb5_H1274"
        SQLtxt &= ",tb5.H1277 as tb5_H1277"
        SQLtxt &= ",tb5.H1281 as tb5_H1281"
        SQLtxt &= ",tb5.H1282 as tb5_H1282"
        SQLtxt &= ",tb5.H1283 as tb5_H1283"
        SQLtxt &= ",tb5.H1284 as tb5_H1284"
        SQLtxt &= ",tb5.H1287 as tb5_H1287"
        SQLtxt &= ",tb5.H1291 as tb5_H1291"
        SQLtxt &= ",tb5.H1292 as tb5_H1292"
        SQLtxt &= ",tb5.H1293 as tb5_H1293"
        SQLtxt &= ",tb5.H1294 as tb5_H1294"
        SQLtxt &= ",tb5.H1297 as tb5_H1297"
        SQLtxt &= ",tb5.H1001 as tb5_H1001"
        SQLtxt &= ",tb5.H1002 as tb5_H1002"
        SQLtxt &= ",tb5.H1003 as tb5_H1003"
        SQLtxt &= ",tb5.H1004 as tb5_H1004"
        SQLtxt &= ",tb5.H1007 as tb5_H1007"
        SQLtxt &= ",tb5.H1011 as tb5_H1011"
        SQLtxt &= ",tb5.H1012 as tb5_H1012"
        SQLtxt &= ",tb5.H1013 as tb5_H1013"
        SQLtxt &= ",tb5.H1014 as tb5_H1014"
        SQLtxt &= ",tb5.H1017 as tb5_H1017"
        SQLtxt &= ",tb5.H1021 as tb5_H1021"
        SQLtxt &= ",tb5.H1023 as tb5_H1023"
        SQLtxt &= ",tb5.H1024 as tb5_H1024"
        SQLtxt &= ",tb5.H1027 as tb5_H1027"
        SQLtxt &= ",tb5.H1031 as tb5_H1031"
        SQLtxt &= ",tb5.H1032 as tb5_H1032"
        SQLtxt &= ",tb5.H1033 as tb5_H1033"
        SQLtxt &= ",tb5.H1034 as tb5_H1034"
        SQLtxt &= ",tb5.H1037 as tb5_H1037"
        SQLtxt &= ",tb5.H1041 as tb5_H1041"
        SQLtxt &= ",tb5.H1042 as tb5_H1042"
        SQLtxt &= ",tb5.H1043 as tb5_H1043"
        SQLtxt &= ",tb5.H1044 as tb5_H1044"
        SQLtxt &= ",tb5.H1047 as tb5_H1047"
        SQLtxt &= ",tb5.H1051 as tb5_H1051"
        SQLtxt &= ",tb5.H1052 as tb5_H1052"
        SQLtxt &= ",tb5.H1053 as tb5_H1053"
        SQLtxt &= ",tb5.H1054 as tb5_H1054"
        SQLtxt &= ",tb5.H1057 as tb5_H1057"

        ' These name columns come from left joins, so they are null when an insurer or prefecture
        ' has no master row; the report rows are still returned.
        SQLtxt &= ", hm1.TNM as hm1_TNM"
        SQLtxt &= ", hm1.HNM as hm1_HNM"
        SQLtxt &= ", tm1.TNM as tm1_TNM"
        ' The insurer code is printed as a three-digit, zero-padded string, and oldhcd takes
        ' priority over hcd when it is positive. For example, oldhcd 0 and hcd 42 give "042",
        ' while oldhcd 7 and hcd 350 give "007". FM suppresses the leading sign space that to_char
        ' would otherwise add.
        SQLtxt &= ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' Print flag and check date/time from the 状況F status rows joined as jm1. They are null
        ' when no DIV 'B' status exists for the insurer and month.
        SQLtxt &= ", jm1.印刷F as jm1_印刷F"
        SQLtxt &= ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as HH24:MI:SS text rather than as a time value.
        SQLtxt &= ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"

        ' GENGO name and start date for three reference dates. gm1 covers gﾈﾝﾄﾞ, gm2 covers gﾈﾝｹﾞﾂ
        ' and gm3 covers stuki.
        SQLtxt &= ", gm1.GENGO as gm1_GENGO"
        SQLtxt &= ", gm1.SDATE as gm1_SDATE"
        SQLtxt &= ", gm2.GENGO as gm2_GENGO"
        SQLtxt &= ", gm2.SDATE as gm2_SDATE"
        SQLtxt &= ", gm3.GENGO as gm3_GENGO"
        SQLtxt &= ", gm3.SDATE as gm3_SDATE"

        '-------future ---未来の日付のコントロール対応
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' stuki, computed just above, is three months before gﾈﾝｹﾞﾂ when the insurer number is 0,
        ' 999 or between 1 and 299. Otherwise it is two months before. And binds tighter than Or,
        ' so the 1–299 range is tested as one term. For example, insurer number 120 gives gﾈﾝｹﾞﾂ
        ' minus 3 months, and 350 gives minus 2. IIf evaluates both DateAdd calls and returns
        ' Object, which is converted to Date on assignment. Here stuki is written with the default
        ' Date-to-String conversion, not the yyyyMMdd form used in the gm3 join.
        SQLtxt &= ",'" & stuki & "' as stuki"

        ' Inner joins mean an insurer appears only when all five HENKT12 tables hold a row for the
        ' same month, prefecture and insurer code.
        SQLtxt &= " from HENKT12 as tb1"
        SQLtxt &= " inner join HENKT122 as tb2 on tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        SQLtxt &= " inner join HENKT123 as tb3 on tb1.TUKI =  tb3.TUKI and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        SQLtxt &= " inner join HENKT124 as tb4 on tb1.TUKI =  tb4.TUKI and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        SQLtxt &= " inner join HENKT125 as tb5 on tb1.TUKI =  tb5.TUKI and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"

        ' Left joins keep the statistic rows even if a master or status row is missing.
        SQLtxt &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLtxt &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' The grouped subquery collapses identical 状況F rows before the join. The DIV 'B' filter
        ' sits in the ON clause, so a missing status leaves nulls instead of dropping the insurer.
        ' Several distinct status rows for one key would repeat that insurer's row.
        SQLtxt &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='B'"

        ' Each GENGO row is chosen where SDATE ≤ date ≤ EDATE. The dates are compared as
        ' fixed-width yyyyMMdd strings, so text order matches date order. If no range matches, the
        ' gm columns are null. If two ranges match, every result row is repeated.
        SQLtxt &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLtxt &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQLtxt &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"


        ' gﾈﾝｹﾞﾂ is written here with the default Date-to-String conversion, so the match depends
        ' on TUKI holding text in that same form.
        SQLtxt &= "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        SQLtxt &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Only insurer codes 300 to 887 inclusive are printed by this report.
        SQLtxt &= " and  tb1.HCD between 300 and 887 "
        ' gikbn1 is written into the SQL as a literal, so the database evaluates the mode test.
        ' With gikbn1 = 0, only the insurer whose code equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is returned; for
        ' example, 350 gives at most that one insurer. With gikbn1 = 1, every insurer in range
        ' whose master row has SEL = 1 is returned. Any other gikbn1 value matches no rows. The
        ' scalar subquery fails if the master has more than one row for a TCD/HCD pair.
        SQLtxt &= " and  (( " & gikbn1 & " = 0 " & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") or ( " & gikbn1 & "= 1 " & " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"
        ' Rows reach PrintExec in ascending insurer code order.
        SQLtxt &= " ORDER BY tb1.hcd "
        SQLtxt &= ";"

        Try
            ' The report ID and the finished SQL go to PrintExec, and its Boolean result becomes
            ' this function's result.
            If PrintExec("HT012印51", SQLtxt) = True Then HT012印51_Print = True
        Catch ex As Exception
            ' The message is the report ID joined to the original message with no separator. The
            ' original exception is kept as InnerException, so its stack trace is preserved.
            Throw New Exception("HT012印51" & ex.Message, ex)
        End Try

    End Function

    '学習券発行状況（令和４年度）
    ' 厚労省帳票ID	UAP1990-03~04
    Public Function HT012印52_Print() As Boolean
        ' Same flow as HT012印51_Print: the function returns False unless PrintExec returns True.
        HT012印52_Print = False

        Dim SQLtxt As String = ""
        'SQL文  
        SQLtxt = "select "

        ' The key columns, name columns, joins, filters and stuki rule below are a separate copy
        ' of those in HT012印51_Print. Only the statistic columns taken from tb1 to tb5 differ, so
        ' a change to the shared parts in one function does not reach the other.
        SQLtxt &= " tb1.TUKI as tb1_TUKI"
        SQLtxt &= ",tb1.NENDO as tb1_NENDO"
        SQLtxt &= ",tb1.TCD as tb1_TCD"
        SQLtxt &= ",tb1.HCD as tb1_HCD"

        SQLtxt &= ",tb1.H0111 as tb1_H0111"
        SQLtxt &= ",tb1.H0112 as tb1_H0112"
        SQLtxt &= ",tb1.H0114 as tb1_H0114"
        SQLtxt &= ",tb1.H0115 as tb1_H0115"
        SQLtxt &= ",tb1.H0116 as tb1_H0116"
        SQLtxt &= ",tb1.H0118 as tb1_H0118"

        SQLtxt &= ",tb1.H0091 as tb1_H0091"
        SQLtxt &= ",tb1.H0092 as tb1_H0092"
        SQLtxt &= ",tb1.H0094 as tb1_H0094"
        SQLtxt &= ",tb1.H0095 as tb1_H0095"
        SQLtxt &= ",tb1.H0096 as tb1_H0096"
        SQLtxt &= ",tb1.H0098 as tb1_H0098"

        ' HENKT122 supplies the H06xx and H11xx columns for this report instead of the H03xx
        ' columns used by HT012印51.
        SQLtxt &= ",tb2.H0694 as tb2_H0694"
        SQLtxt &= ",tb2.H0695 as tb2_H0695"
        SQLtxt &= ",tb2.H0697 as tb2_H0697"
        SQLtxt &= ",tb2.H0698 as tb2_H0698"
        SQLtxt &= ",tb2.H0699 as tb2_H0699"

        SQLtxt &= ",tb2.H0674 as tb2_H0674"
        SQLtxt &= ",tb2.H0675 as tb2_H0675"
        SQLtxt &= ",tb2.H0677 as tb2_H0677"
        SQLtxt &= ",tb2.H0678 as tb2_H0678"
        SQLtxt &= ",tb2.H0679 as tb2_H0679"

        SQLtxt &= ",tb2.H0676 as tb2_H0676"
        SQLtxt &= ",tb2.H1101 as tb2_H1101"
        SQLtxt &= ",tb2.H1102 as tb2_H1102"
        SQLtxt &= ",tb2.H0696 as tb2_H0696"
        SQLtxt &= ",tb2.H1111 as tb2_H1111"
        SQLtxt &= ",tb2.H1112 as tb2_H1112"

        SQLtxt &= ",tb3.H0724 as tb3_H0724"
        SQLtxt &= ",tb3.H0725 as tb3_H0725"
        SQLtxt &= ",tb3.H0727 as tb3_H0727"
        SQLtxt &= ",tb3.H0728 as tb3_H0728"
        SQLtxt &= ",tb3.H0729 as tb3_H0729"

        SQLtxt &= ",tb3.H0704 as tb3_H0704"
        SQLtxt &= ",tb3.H0705 as tb3_H0705"
        SQLtxt &= ",tb3.H0707 as tb3_H0707"
        SQLtxt &= ",tb3.H0708 as tb3_H0708"
        SQLtxt &= ",tb3.H0709 as tb3_H0709"

        SQLtxt &= ",tb3.H0706 as tb3_H0706"
        SQLtxt &= ",tb3.H1121 as tb3_H1121"
        SQLtxt &= ",tb3.H1122 as tb3_H1122"
        SQLtxt &= ",tb3.H0726 as tb3_H0726"
        SQLtxt &= ",tb3.H1131 as tb3_H1131"
        SQLtxt &= ",tb3.H1132 as tb3_H1132"

        SQLtxt &= ",tb4.H0754 as tb4_H0754"
        SQLtxt &= ",tb4.H0755 as tb4_H0755"
        SQLtxt &= ",tb4.H0756 as tb4_H0756"
        SQLtxt &= ",tb4.H0757 as tb4_H0757"
        SQLtxt &= ",tb4.H0758 as tb4_H0758"
        SQLtxt &= ",tb4.H0759 as tb4_H0759"

        SQLtxt &= ",tb4.H0734 as tb4_H0734"
        SQLtxt &= ",tb4.H0735 as tb4_H0735"
        SQLtxt &= ",tb4.H0736 as tb4_H0736"
        SQLtxt &= ",tb4.H0737 as tb4_H0737"
        SQLtxt &= ",tb4.H0738 as tb4_H0738"
        SQLtxt &= ",tb4.H0739 as tb4_H0739"

        SQLtxt &= ",tb4.H1141 as tb4_H1141"
        SQLtxt &= ",tb4.H1142 as tb4_H1142"
        SQLtxt &= ",tb4.H1151 as tb4_H1151"
        SQLtxt &= ",tb4.H1152 as tb4_H1152"

        ' tb5 contributes fewer columns here than in HT012印51 (H106x to H109x, H1161 and H1171).
        ' Any column added to the layout must also be added to this list with a tb5_ alias.
        SQLtxt &= ",tb5.H1061 as tb5_H1061"
        SQLtxt &= ",tb5.H1062 as tb5_H1062"
        SQLtxt &= ",tb5.H1063 as tb5_H1063"

        SQLtxt &= ",tb5.H1071 as tb5_H1071"
        SQLtxt &= ",tb5.H1072 as tb5_H1072"
        SQLtxt &= ",tb5.H1073 as tb5_H1073"

        SQLtxt &= ",tb5.H1081 as tb5_H1081"
        SQLtxt &= ",tb5.H1082 as tb5_H1082"
        SQLtxt &= ",tb5.H1083 as tb5_H1083"
        SQLtxt &= ",tb5.H1084 as tb5_H1084"
        SQLtxt &= ",tb5.H1085 as tb5_H1085"
        SQLtxt &= ",tb5.H1086 as tb5_H1086"
        SQLtxt &= ",tb5.H1087 as tb5_H1087"
        SQLtxt &= ",tb5.H1088 as tb5_H1088"

        SQLtxt &= ",tb5.H1091 as tb5_H1091"
        SQLtxt &= ",tb5.H1092 as tb5_H1092"
        SQLtxt &= ",tb5.H1093 as tb5_H1093"
        SQLtxt &= ",tb5.H1094 as tb5_H1094"
        SQLtxt &= ",tb5.H1095 as tb5_H1095"
        SQLtxt &= ",tb5.H1096 as tb5_H1096"
        SQLtxt &= ",tb5.H1097 as tb5_H1097"
        SQLtxt &= ",tb5.H1098 as tb5_H1098"

        SQLtxt &= ",tb5.H1161 as tb5_H1161"
        SQLtxt &= ",tb5.H1171 as tb5_H1171"

        SQLtxt &= ", hm1.TNM as hm1_TNM"
        SQLtxt &= ", hm1.HNM as hm1_HNM"
        SQLtxt &= ", tm1.TNM as tm1_TNM"
        ' Zero-padded three-digit insurer code, using oldhcd when it is positive, exactly as in
        ' HT012印51_Print.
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

        '-------future ---未来の日付のコントロール対応
        Dim stuki As Date = IIf(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 299 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 0 Or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 999, DateAdd("m", -3, gﾈﾝｹﾞﾂ), DateAdd("m", -2, gﾈﾝｹﾞﾂ))
        ' Same stuki rule as the first report: three months back for insurer numbers 0, 999 and
        ' 1–299, two months back for all others. The value is again written here with the default
        ' Date-to-String conversion.
        SQLtxt &= ",'" & stuki & "' as stuki"

        SQLtxt &= " from HENKT12 as tb1"
        SQLtxt &= " inner join HENKT122 as tb2 on tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        SQLtxt &= " inner join HENKT123 as tb3 on tb1.TUKI =  tb3.TUKI and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        SQLtxt &= " inner join HENKT124 as tb4 on tb1.TUKI =  tb4.TUKI and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        SQLtxt &= " inner join HENKT125 as tb5 on tb1.TUKI =  tb5.TUKI and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"

        SQLtxt &= " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        SQLtxt &= " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Only DIV 'B' status rows are matched, so both reports read the same 状況F status for an
        ' insurer and month.
        SQLtxt &= " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='B'"

        SQLtxt &= " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLtxt &= " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' gm3 is resolved against stuki, so the three-or-two-month offset also decides which GENGO
        ' row is returned.
        SQLtxt &= " left join GENGO as gm3 on gm3.SDATE <= '" & stuki.ToString("yyyyMMdd") & "' AND gm3.EDATE >= '" & stuki.ToString("yyyyMMdd") & "'"

        SQLtxt &= "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        ' Prefecture and insurer numbers are appended as plain numbers, while TUKI on the line
        ' above is quoted as text.
        SQLtxt &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        SQLtxt &= " and  tb1.HCD between 300 and 887 "
        ' Same selection rule as HT012印51_Print: a single insurer when gikbn1 is 0, every SEL = 1
        ' insurer in the 300–887 range when it is 1, and no rows otherwise.
        SQLtxt &= " and  (( " & gikbn1 & " = 0 " & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") or ( " & gikbn1 & "= 1 " & " and   (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"
        SQLtxt &= " ORDER BY tb1.hcd "
        SQLtxt &= ";"

        Try
            ' PrintExec receives the HT012印52 report ID, so the same query pattern is printed
            ' through that report's handling.
            If PrintExec("HT012印52", SQLtxt) = True Then HT012印52_Print = True
        Catch ex As Exception
            ' The report ID is prefixed so the caller can tell which of the two reports failed,
            ' and the inner exception is kept for diagnosis.
            Throw New Exception("HT012印52" & ex.Message, ex)
        End Try

    End Function

End Class
