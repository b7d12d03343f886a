' Builds and runs two report queries. Each function assembles one SELECT over the monthly tables
' GETUF0 and GETUF04, joins them to master, status and GENGO tables, and passes the report id and
' SQL text to PrintExec. The filter values gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gikbn1 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' are read at call time and spliced into the SQL as text, so they must be set before either
' function is called. GF0印61 covers HCD 1 to 299 and also needs GETUF05, while GFS印52 covers HCD
' 000 and codes above 888. Both return True only when PrintExec does, and rethrow failures with
' the report id prefixed.
Partial Public Class ClsPrint
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Builds one SQL string for report GF0印61, which joins three monthly tables per TCD/HCD/TUKI
    ''' with names, status, creator and era data, then hands it to PrintExec.
    ''' </summary>
    Public Function GF0印61_Print() As Boolean
        ' The function result starts as False and stays False unless PrintExec returns exactly
        ' True.
        GF0印61_Print = False
        Dim SQLTTT As String = ""

        ' The fragments are concatenated with no separator added, so each one starts with a space
        ' or comma to keep the SQL tokens apart.
        SQLTTT = "select "
        SQLTTT += " tb1.TUKI as tb1_TUKI"
        SQLTTT += ",tb1.NENDO as tb1_NENDO"
        SQLTTT += ",tb1.TCD as tb1_TCD"
        SQLTTT += ",tb1.HCD as tb1_HCD"
        ' Every column is aliased with its table prefix, such as tb1_G0F002, so result names stay
        ' unique across the joined tables.
        SQLTTT += ",tb1.G0F002 as tb1_G0F002"
        SQLTTT += ",tb1.G0F001 as tb1_G0F001"
        SQLTTT += ",tb1.G0F109 as tb1_G0F109"
        SQLTTT += ",tb1.G0F007 as tb1_G0F007"
        SQLTTT += ",tb1.G0F013 as tb1_G0F013"
        SQLTTT += ",tb1.G0F019 as tb1_G0F019"
        SQLTTT += ",tb1.G0F114 as tb1_G0F114"
        SQLTTT += ",tb1.G0F025 as tb1_G0F025"
        SQLTTT += ",tb1.G0F003 as tb1_G0F003"
        SQLTTT += ",tb1.G0F004 as tb1_G0F004"
        SQLTTT += ",tb1.G0F006 as tb1_G0F006"
        SQLTTT += ",tb1.G0F110 as tb1_G0F110"
        SQLTTT += ",tb1.G0F111 as tb1_G0F111"
        SQLTTT += ",tb1.G0F113 as tb1_G0F113"
        SQLTTT += ",tb1.G0F008 as tb1_G0F008"
        SQLTTT += ",tb1.G0F009 as tb1_G0F009"
        SQLTTT += ",tb1.G0F010 as tb1_G0F010"
        SQLTTT += ",tb1.G0F012 as tb1_G0F012"
        SQLTTT += ",tb1.G0F014 as tb1_G0F014"
        SQLTTT += ",tb1.G0F015 as tb1_G0F015"
        SQLTTT += ",tb1.G0F016 as tb1_G0F016"
        SQLTTT += ",tb1.G0F018 as tb1_G0F018"
        SQLTTT += ",tb1.G0F020 as tb1_G0F020"
        SQLTTT += ",tb1.G0F021 as tb1_G0F021"
        SQLTTT += ",tb1.G0F022 as tb1_G0F022"
        SQLTTT += ",tb1.G0F024 as tb1_G0F024"
        SQLTTT += ",tb1.G0F115 as tb1_G0F115"
        SQLTTT += ",tb1.G0F116 as tb1_G0F116"
        SQLTTT += ",tb1.G0F117 as tb1_G0F117"
        SQLTTT += ",tb1.G0F119 as tb1_G0F119"
        SQLTTT += ",tb1.G0F026 as tb1_G0F026"
        SQLTTT += ",tb1.G0F027 as tb1_G0F027"
        SQLTTT += ",tb1.G0F028 as tb1_G0F028"
        SQLTTT += ",tb1.G0F030 as tb1_G0F030"
        SQLTTT += ",tb1.G0F211 as tb1_G0F211"
        SQLTTT += ",tb1.G0F212 as tb1_G0F212"
        SQLTTT += ",tb1.G0F213 as tb1_G0F213"
        SQLTTT += ",tb1.G0F214 as tb1_G0F214"
        SQLTTT += ",tb1.G0F216 as tb1_G0F216"
        SQLTTT += ",tb1.G0F064 as tb1_G0F064"
        SQLTTT += ",tb1.G0F031 as tb1_G0F031"
        SQLTTT += ",tb1.G0F032 as tb1_G0F032"
        SQLTTT += ",tb1.G0F033 as tb1_G0F033"
        SQLTTT += ",tb1.G0F034 as tb1_G0F034"
        SQLTTT += ",tb1.G0F035 as tb1_G0F035"
        SQLTTT += ",tb1.G0F036 as tb1_G0F036"
        SQLTTT += ",tb1.G0F043 as tb1_G0F043"
        SQLTTT += ",tb1.G0F044 as tb1_G0F044"
        SQLTTT += ",tb1.G0F045 as tb1_G0F045"
        SQLTTT += ",tb1.G0F046 as tb1_G0F046"
        SQLTTT += ",tb1.G0F047 as tb1_G0F047"
        SQLTTT += ",tb1.G0F048 as tb1_G0F048"
        SQLTTT += ",tb1.G0F176 as tb1_G0F176"
        SQLTTT += ",tb1.G0F177 as tb1_G0F177"
        SQLTTT += ",tb1.G0F178 as tb1_G0F178"
        SQLTTT += ",tb1.G0F179 as tb1_G0F179"
        SQLTTT += ",tb1.G0F182 as tb1_G0F182"
        SQLTTT += ",tb1.MSG101 as tb1_MSG101"
        SQLTTT += ",tb1.MSG102 as tb1_MSG102"
        SQLTTT += ",tb1.MSG103 as tb1_MSG103"
        ' The tb2 columns come from GETUF04, which is inner-joined below, so these values are
        ' always present for each returned row.
        SQLTTT += ",tb2.G0F326 as tb2_G0F326"
        SQLTTT += ",tb2.G0F325 as tb2_G0F325"
        SQLTTT += ",tb2.G0F337 as tb2_G0F337"
        SQLTTT += ",tb2.G0F354 as tb2_G0F354"
        SQLTTT += ",tb2.G0F366 as tb2_G0F366"
        SQLTTT += ",tb2.G0F372 as tb2_G0F372"
        SQLTTT += ",tb2.G0F327 as tb2_G0F327"
        SQLTTT += ",tb2.G0F328 as tb2_G0F328"
        SQLTTT += ",tb2.G0F330 as tb2_G0F330"
        SQLTTT += ",tb2.G0F338 as tb2_G0F338"
        SQLTTT += ",tb2.G0F339 as tb2_G0F339"
        SQLTTT += ",tb2.G0F341 as tb2_G0F341"
        SQLTTT += ",tb2.G0F355 as tb2_G0F355"
        SQLTTT += ",tb2.G0F356 as tb2_G0F356"
        SQLTTT += ",tb2.G0F357 as tb2_G0F357"
        SQLTTT += ",tb2.G0F359 as tb2_G0F359"
        SQLTTT += ",tb2.G0F367 as tb2_G0F367"
        SQLTTT += ",tb2.G0F368 as tb2_G0F368"
        SQLTTT += ",tb2.G0F369 as tb2_G0F369"
        SQLTTT += ",tb2.G0F371 as tb2_G0F371"
        SQLTTT += ",tb2.G0F373 as tb2_G0F373"
        SQLTTT += ",tb2.G0F374 as tb2_G0F374"
        SQLTTT += ",tb2.G0F375 as tb2_G0F375"
        SQLTTT += ",tb2.G0F377 as tb2_G0F377"
        SQLTTT += ",tb2.G0F331 as tb2_G0F331"
        SQLTTT += ",tb2.G0F332 as tb2_G0F332"
        SQLTTT += ",tb2.G0F333 as tb2_G0F333"
        SQLTTT += ",tb2.G0F334 as tb2_G0F334"
        SQLTTT += ",tb2.G0F336 as tb2_G0F336"
        SQLTTT += ",tb2.G0F450 as tb2_G0F450"
        SQLTTT += ",tb2.G0F452 as tb2_G0F452"
        SQLTTT += ",tb2.G0F451 as tb2_G0F451"
        SQLTTT += ",tb2.G0F453 as tb2_G0F453"
        SQLTTT += ",tb2.G0F455 as tb2_G0F455"
        SQLTTT += ",tb2.G0F454 as tb2_G0F454"
        SQLTTT += ",tb2.G0F462 as tb2_G0F462"
        SQLTTT += ",tb2.G0F463 as tb2_G0F463"
        SQLTTT += ",tb2.G0F465 as tb2_G0F465"
        SQLTTT += ",tb2.G0F464 as tb2_G0F464"
        SQLTTT += ",tb2.G0F466 as tb2_G0F466"
        SQLTTT += ",tb2.G0F467 as tb2_G0F467"
        SQLTTT += ",tb2.G0F566 as tb2_G0F566"
        SQLTTT += ",tb2.G0F568 as tb2_G0F568"
        SQLTTT += ",tb2.G0F567 as tb2_G0F567"
        SQLTTT += ",tb2.G0F569 as tb2_G0F569"
        SQLTTT += ",tb2.G0F360 as tb2_G0F360"
        SQLTTT += ",tb2.G0F361 as tb2_G0F361"
        SQLTTT += ",tb2.G0F362 as tb2_G0F362"
        SQLTTT += ",tb2.G0F363 as tb2_G0F363"
        SQLTTT += ",tb2.G0F365 as tb2_G0F365"
        ' The tb3 columns come from GETUF05. Only this report reads them, and the inner join makes
        ' GETUF05 rows mandatory.
        SQLTTT += ",tb3.G0F562 as tb3_G0F562"
        SQLTTT += ",tb3.G0F565 as tb3_G0F565"
        SQLTTT += ",tb3.G0F540 as tb3_G0F540"
        SQLTTT += ",tb3.G0F541 as tb3_G0F541"
        SQLTTT += ",tb3.G0F542 as tb3_G0F542"
        SQLTTT += ",tb3.G0F543 as tb3_G0F543"
        SQLTTT += ",tb3.G0F544 as tb3_G0F544"
        SQLTTT += ",tb3.G0F545 as tb3_G0F545"
        SQLTTT += ",tb3.G0F546 as tb3_G0F546"
        SQLTTT += ",tb3.G0F547 as tb3_G0F547"
        SQLTTT += ",tb3.G0F548 as tb3_G0F548"
        SQLTTT += ",tb3.G0F549 as tb3_G0F549"
        SQLTTT += ",tb3.G0F550 as tb3_G0F550"
        SQLTTT += ",tb3.G0F551 as tb3_G0F551"
        SQLTTT += ",tb3.G0F552 as tb3_G0F552"
        SQLTTT += ",tb3.G0F553 as tb3_G0F553"
        SQLTTT += ",tb3.G0F554 as tb3_G0F554"
        SQLTTT += ",tb3.G0F555 as tb3_G0F555"
        SQLTTT += ",tb3.G0F556 as tb3_G0F556"
        SQLTTT += ",tb3.G0F557 as tb3_G0F557"
        SQLTTT += ",tb3.G0F558 as tb3_G0F558"
        SQLTTT += ",tb3.G0F559 as tb3_G0F559"
        SQLTTT += ",tb3.G0F560 as tb3_G0F560"
        SQLTTT += ",tb3.G0F563 as tb3_G0F563"
        SQLTTT += ",tb3.G0F561 as tb3_G0F561"
        SQLTTT += ",tb3.G0F564 as tb3_G0F564"
        SQLTTT += ",tb3.G0F570 as tb3_G0F570"
        SQLTTT += ",tb3.G0F571 as tb3_G0F571"
        ' hm1.TNM and tm1.TNM share a column name, and only the aliases hm1_TNM and tm1_TNM keep
        ' them apart in the result.
        SQLTTT += ", hm1.TNM as hm1_TNM"
        SQLTTT += ", hm1.HNM as hm1_HNM"
        SQLTTT += ", tm1.TNM as tm1_TNM"
        ' Shows oldhcd when it is positive, otherwise hcd, padded to three digits. For example,
        ' oldhcd 7 gives '007', and oldhcd 0 with hcd 42 gives '042'. With no hm1 match both are
        ' null and the result is null.
        SQLTTT += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQLTTT += ", jm1.印刷F as jm1_印刷F"
        SQLTTT += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Formats the check time as 24-hour text, so 2:05:09 pm becomes '14:05:09'.
        SQLTTT += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SQLTTT += ", sm1.NAME as sm1_NAME"
        ' gm1 holds the GENGO row whose range contains gﾈﾝﾄﾞ, and gm2 holds the row for gﾈﾝｹﾞﾂ.
        ' Both are the same for every row of the result.
        SQLTTT += ", gm1.GENGO as gm1_GENGO"
        SQLTTT += ", gm1.SDATE as gm1_SDATE"
        SQLTTT += ", gm2.GENGO as gm2_GENGO"
        SQLTTT += ", gm2.SDATE as gm2_SDATE"

        SQLTTT += " from GETUF0 as tb1"
        ' Inner joins on TCD, HCD and TUKI drop any GETUF0 row that lacks a matching GETUF04 or
        ' GETUF05 row.
        SQLTTT += " inner join GETUF04 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        SQLTTT += " inner join GETUF05 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        ' Left joins keep the GETUF0 row even when there is no master, status, creator or era
        ' match, and leave those columns null.
        SQLTTT += " left join 保険者マスタ as hm1 on "
        ' This fragment has no leading space and relies on the trailing space after "on" in the
        ' previous fragment.
        SQLTTT += "hm1.TCD = tb1.TCD and "
        SQLTTT += " hm1.HCD = tb1.HCD"
        SQLTTT += " left join 都道府県ﾏｽﾀ as tm1 on "
        SQLTTT += "tm1.TCD = tb1.TCD"
        ' Grouping by every selected column collapses identical 状況F rows, so exact duplicates do
        ' not repeat report rows. Only rows with DIV 'G' for the same TUKI, TCD and HCD attach.
        ' Rows that differ in any column still multiply the output.
        SQLTTT += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Attaches only the 作成者マスタ entry with SCD 1 and DIV 'F' for the row's TCD and HCD.
        SQLTTT += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='F'"
        ' The dates are compared as yyyyMMdd text, which sorts the same as the dates because the
        ' width is fixed. If no range covers the date, the gm1 columns are null. If several ranges
        ' cover it, each row repeats once per match.
        SQLTTT += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLTTT += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQLTTT += " "
        ' TUKI is compared with gﾈﾝｹﾞﾂ's default string conversion, not the yyyyMMdd form used for
        ' the GENGO joins above.
        SQLTTT += " where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        SQLTTT += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' Both bounds are inclusive, and the numeric literal 001 equals 1.
        SQLTTT += " and  tb1.HCD between 001 and 299 "
        ' With gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5 the text reads "(( 0 = 0 and tb1.HCD = 5) or ( 0= 1
        ' and ...))", so only HCD 5 is kept. With gikbn1 = 1, every HCD whose 保険者マスタ SEL is 1 is
        ' kept. Any other value matches neither branch and yields no rows.
        SQLTTT += " and  (( " & gikbn1.ToString & " = 0 "
        SQLTTT += " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") "
        SQLTTT += " or  ( " & gikbn1.ToString & "= 1 "
        SQLTTT += " and  "
        ' If no 保険者マスタ row exists, the subquery is null and the comparison excludes the row.
        SQLTTT += " (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"

        ' Rows reach PrintExec ordered by TCD and then HCD.
        SQLTTT += " order by tb1.tcd, tb1.hcd"

        SQLTTT += ";"
        ' PrintExec receives the report id and the finished SQL, and its Boolean result decides
        ' this function's result.
        Try
            If PrintExec("GF0印61", SQLTTT) = True Then GF0印61_Print = True
        Catch ex As Exception
            ' The report id is prepended with no separator, giving for example "GF0印61" followed
            ' directly by the message. The original exception is kept as the inner exception.
            Throw New Exception("GF0印61" & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds report GFS印52. It uses the same structure as GF0印61 but has no GETUF05 or creator
    ''' join, reads a different set of columns and HCD range, and takes its status from 状況県F.
    ''' </summary>
    Public Function GFS印52_Print() As Boolean
        ' Stays False unless PrintExec returns True.
        GFS印52_Print = False
        Dim SQLTTT As String = ""

        SQLTTT = "select "
        SQLTTT += " tb1.TUKI as tb1_TUKI"
        SQLTTT += ",tb1.NENDO as tb1_NENDO"
        SQLTTT += ",tb1.TCD as tb1_TCD"
        SQLTTT += ",tb1.HCD as tb1_HCD"
        SQLTTT += ",tb1.G0F065 as tb1_G0F065"
        SQLTTT += ",tb1.G0F083 as tb1_G0F083"
        SQLTTT += ",tb1.G0F066 as tb1_G0F066"
        SQLTTT += ",tb1.G0F084 as tb1_G0F084"
        SQLTTT += ",tb1.G0F067 as tb1_G0F067"
        SQLTTT += ",tb1.G0F085 as tb1_G0F085"
        SQLTTT += ",tb1.G0F068 as tb1_G0F068"
        SQLTTT += ",tb1.G0F086 as tb1_G0F086"
        SQLTTT += ",tb1.G0F069 as tb1_G0F069"
        SQLTTT += ",tb1.G0F087 as tb1_G0F087"
        SQLTTT += ",tb1.G0F120 as tb1_G0F120"
        SQLTTT += ",tb1.G0F123 as tb1_G0F123"
        SQLTTT += ",tb1.G0F126 as tb1_G0F126"
        SQLTTT += ",tb1.G0F129 as tb1_G0F129"
        SQLTTT += ",tb1.G0F070 as tb1_G0F070"
        SQLTTT += ",tb1.G0F088 as tb1_G0F088"
        SQLTTT += ",tb1.G0F071 as tb1_G0F071"
        SQLTTT += ",tb1.G0F090 as tb1_G0F090"
        SQLTTT += ",tb1.G0F072 as tb1_G0F072"
        SQLTTT += ",tb1.G0F091 as tb1_G0F091"
        SQLTTT += ",tb1.G0F073 as tb1_G0F073"
        SQLTTT += ",tb1.G0F092 as tb1_G0F092"
        SQLTTT += ",tb1.G0F074 as tb1_G0F074"
        SQLTTT += ",tb1.G0F093 as tb1_G0F093"
        SQLTTT += ",tb1.G0F075 as tb1_G0F075"
        SQLTTT += ",tb1.G0F094 as tb1_G0F094"
        SQLTTT += ",tb1.G0F121 as tb1_G0F121"
        SQLTTT += ",tb1.G0F124 as tb1_G0F124"
        SQLTTT += ",tb1.G0F127 as tb1_G0F127"
        SQLTTT += ",tb1.G0F130 as tb1_G0F130"
        SQLTTT += ",tb1.G0F076 as tb1_G0F076"
        SQLTTT += ",tb1.G0F095 as tb1_G0F095"
        SQLTTT += ",tb1.G0F077 as tb1_G0F077"
        SQLTTT += ",tb1.G0F078 as tb1_G0F078"
        SQLTTT += ",tb1.G0F079 as tb1_G0F079"
        SQLTTT += ",tb1.G0F080 as tb1_G0F080"
        SQLTTT += ",tb1.G0F081 as tb1_G0F081"
        SQLTTT += ",tb1.G0F122 as tb1_G0F122"
        SQLTTT += ",tb1.G0F128 as tb1_G0F128"
        SQLTTT += ",tb1.G0F082 as tb1_G0F082"
        SQLTTT += ",tb1.G0F097 as tb1_G0F097"
        SQLTTT += ",tb1.G0F098 as tb1_G0F098"
        SQLTTT += ",tb1.G0F099 as tb1_G0F099"
        SQLTTT += ",tb1.G0F100 as tb1_G0F100"
        SQLTTT += ",tb1.G0F101 as tb1_G0F101"
        SQLTTT += ",tb1.G0F125 as tb1_G0F125"
        SQLTTT += ",tb1.G0F131 as tb1_G0F131"
        SQLTTT += ",tb1.G0F102 as tb1_G0F102"
        ' MSG301 to MSG303 are read here, in place of the MSG101 to MSG103 columns read by GF0印61.
        SQLTTT += ",tb1.MSG301 as tb1_MSG301"
        SQLTTT += ",tb1.MSG302 as tb1_MSG302"
        SQLTTT += ",tb1.MSG303 as tb1_MSG303"
        ' Only GETUF04 is inner-joined for this report, so a missing GETUF05 row does not drop a
        ' row here.
        SQLTTT += ",tb2.G0F516 as tb2_G0F516"
        SQLTTT += ",tb2.G0F517 as tb2_G0F517"
        SQLTTT += ",tb2.G0F518 as tb2_G0F518"
        SQLTTT += ",tb2.G0F519 as tb2_G0F519"
        SQLTTT += ",tb2.G0F520 as tb2_G0F520"
        SQLTTT += ",tb2.G0F521 as tb2_G0F521"
        SQLTTT += ",tb2.G0F522 as tb2_G0F522"
        SQLTTT += ",tb2.G0F523 as tb2_G0F523"
        SQLTTT += ",tb2.G0F524 as tb2_G0F524"
        SQLTTT += ",tb2.G0F525 as tb2_G0F525"
        SQLTTT += ",tb2.G0F526 as tb2_G0F526"
        SQLTTT += ",tb2.G0F527 as tb2_G0F527"
        SQLTTT += ",tb2.G0F528 as tb2_G0F528"
        SQLTTT += ",tb2.G0F529 as tb2_G0F529"
        SQLTTT += ",tb2.G0F530 as tb2_G0F530"
        SQLTTT += ",tb2.G0F531 as tb2_G0F531"
        SQLTTT += ",tb2.G0F532 as tb2_G0F532"
        SQLTTT += ",tb2.G0F533 as tb2_G0F533"
        SQLTTT += ",tb2.G0F534 as tb2_G0F534"
        SQLTTT += ",tb2.G0F535 as tb2_G0F535"
        SQLTTT += ",tb2.G0F536 as tb2_G0F536"
        SQLTTT += ",tb2.G0F537 as tb2_G0F537"
        SQLTTT += ",tb2.G0F538 as tb2_G0F538"
        SQLTTT += ",tb2.G0F539 as tb2_G0F539"
        SQLTTT += ", hm1.TNM as hm1_TNM"
        SQLTTT += ", hm1.HNM as hm1_HNM"
        SQLTTT += ", tm1.TNM as tm1_TNM"
        ' Uses the same three-digit code rule as GF0印61: oldhcd when it is positive, otherwise
        ' hcd.
        SQLTTT += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        SQLTTT += ", jm1.印刷F as jm1_印刷F"
        SQLTTT += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        SQLTTT += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        SQLTTT += ", gm1.GENGO as gm1_GENGO"
        SQLTTT += ", gm1.SDATE as gm1_SDATE"
        SQLTTT += ", gm2.GENGO as gm2_GENGO"
        SQLTTT += ", gm2.SDATE as gm2_SDATE"

        SQLTTT += " from GETUF0 as tb1"
        SQLTTT += " inner join GETUF04 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        SQLTTT += " left join 保険者マスタ as hm1 on "
        SQLTTT += "hm1.TCD = tb1.TCD and "
        SQLTTT += " hm1.HCD = tb1.HCD"
        SQLTTT += " left join 都道府県ﾏｽﾀ as tm1 on "
        SQLTTT += "tm1.TCD = tb1.TCD"
        ' Status comes from 状況県F at HCD 000 rather than the row's own HCD, so every row of one TCD
        ' and TUKI shares the same status columns.
        SQLTTT += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"
        ' Uses the same era lookup as GF0印61, with gﾈﾝﾄﾞ for gm1 and gﾈﾝｹﾞﾂ for gm2, both as
        ' yyyyMMdd text.
        SQLTTT += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        SQLTTT += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        SQLTTT += " "
        SQLTTT += " where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' "
        SQLTTT += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' Keeps only HCD 0 or codes of 889 and above, the complement of the 1 to 299 range used by
        ' GF0印61.
        SQLTTT += " and  (tb1.HCD = 000 or tb1.HCD>888) "
        ' With gikbn1 = 0, the number in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must itself be 0 or above 888, or the range
        ' filter above leaves no rows.
        SQLTTT += " and  (( " & gikbn1.ToString & " = 0 "
        SQLTTT += " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") "
        SQLTTT += " or  ( " & gikbn1.ToString & "= 1 "
        SQLTTT += " and  "
        ' Under gikbn1 = 1, rows are selected by SEL = 1 in 保険者マスタ. A missing master row excludes
        ' the row.
        SQLTTT += " (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"
        ' Sorts by TCD and then HCD, so an HCD 000 row comes before any rows above 888.
        SQLTTT += " order by tb1.tcd, tb1.hcd"
        SQLTTT += ";"
        Try
            ' Passes the report id GFS印52 with the SQL, and only a True result changes the return
            ' value.
            If PrintExec("GFS印52", SQLTTT) = True Then GFS印52_Print = True
        Catch ex As Exception
            ' Same wrapping as GF0印61: the report id is prepended without a separator and the
            ' cause is kept as the inner exception.
            Throw New Exception("GFS印52" & ex.Message, ex)
        End Try
    End Function

End Class
