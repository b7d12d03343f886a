' Builds and runs two report queries, each keyed by a report name passed to PrintExec together
' with a hand-concatenated SELECT. Both functions join the same five monthly tables (GETUC0 to
' GETUC05) on TCD, HCD and TUKI, add lookups from master, status, creator and GENGO tables, and
' differ only in which G0C/MSG columns they select and which key they pass. The filters read
' shared class-level values (gﾈﾝｹﾞﾂ, gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1), so these must
' be set before either function is called. Each function returns True only when PrintExec does,
' and rewraps any exception with its report key.
Option Explicit On
Imports System.Math
Imports Microsoft.Reporting.WebForms
Imports iTextSharp.text.pdf
Imports iTextSharp.text

Partial Public Class ClsPrint
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' GC0印52
    ''' </summary>
    Public Function GC0印52_Print() As Boolean

        ' Stays False unless PrintExec returns True, so a False from PrintExec reaches the caller
        ' as False rather than as an exception.
        Dim wReturn As Boolean = False
        Dim strsql As String = ""

        ' Every column is aliased as tableAlias_column (for example tb1.HCD becomes tb1_HCD),
        ' which keeps names unique across the five joined tables; these aliases are the field
        ' names the result carries into PrintExec.
        strsql = "select "
        ' NENDO, TUKI, TCD and HCD are the key columns; TCD, HCD and TUKI also link tb1 to tb2
        ' through tb5.
        strsql += " tb1.NENDO as tb1_NENDO"
        strsql += ",tb1.TUKI as tb1_TUKI"
        strsql += ",tb1.TCD as tb1_TCD"
        strsql += ",tb1.HCD as tb1_HCD"
        ' The column order is not strictly numeric (G0C105 sits between G0C064 and G0C066), so
        ' keep each alias exactly as written when adding or moving columns.
        strsql += ",tb1.G0C031 as tb1_G0C031"
        strsql += ",tb1.G0C032 as tb1_G0C032"
        strsql += ",tb1.G0C033 as tb1_G0C033"
        strsql += ",tb1.G0C034 as tb1_G0C034"
        strsql += ",tb1.G0C035 as tb1_G0C035"
        strsql += ",tb1.G0C036 as tb1_G0C036"
        strsql += ",tb1.G0C043 as tb1_G0C043"
        strsql += ",tb1.G0C044 as tb1_G0C044"
        strsql += ",tb1.G0C045 as tb1_G0C045"
        strsql += ",tb1.G0C046 as tb1_G0C046"
        strsql += ",tb1.G0C047 as tb1_G0C047"
        strsql += ",tb1.G0C048 as tb1_G0C048"
        strsql += ",tb1.G0C064 as tb1_G0C064"
        strsql += ",tb1.G0C105 as tb1_G0C105"
        strsql += ",tb1.G0C066 as tb1_G0C066"
        strsql += ",tb1.G0C068 as tb1_G0C068"
        strsql += ",tb1.G0C069 as tb1_G0C069"
        strsql += ",tb1.G0C106 as tb1_G0C106"
        strsql += ",tb1.G0C071 as tb1_G0C071"
        strsql += ",tb1.G0C073 as tb1_G0C073"
        strsql += ",tb1.G0C074 as tb1_G0C074"
        ' MSG201 to MSG203 are this report's message columns; the second report reads MSG301 to
        ' MSG303 instead.
        strsql += ",tb1.MSG201 as tb1_MSG201"
        strsql += ",tb1.MSG202 as tb1_MSG202"
        strsql += ",tb1.MSG203 as tb1_MSG203"
        ' tb2 through tb5 each contribute their own block of G0C columns for the same TCD, HCD and
        ' TUKI row.
        strsql += ",tb2.G0C375 as tb2_G0C375"
        strsql += ",tb2.G0C376 as tb2_G0C376"
        strsql += ",tb2.G0C377 as tb2_G0C377"
        strsql += ",tb2.G0C378 as tb2_G0C378"
        strsql += ",tb2.G0C379 as tb2_G0C379"
        strsql += ",tb2.G0C391 as tb2_G0C391"
        strsql += ",tb2.G0C392 as tb2_G0C392"
        strsql += ",tb2.G0C393 as tb2_G0C393"
        strsql += ",tb2.G0C394 as tb2_G0C394"
        strsql += ",tb2.G0C395 as tb2_G0C395"
        strsql += ",tb2.G0C581 as tb2_G0C581"
        strsql += ",tb2.G0C582 as tb2_G0C582"
        strsql += ",tb2.G0C583 as tb2_G0C583"
        strsql += ",tb2.G0C584 as tb2_G0C584"
        strsql += ",tb2.G0C585 as tb2_G0C585"
        strsql += ",tb2.G0C586 as tb2_G0C586"
        strsql += ",tb3.G0C399 as tb3_G0C399"
        strsql += ",tb3.G0C400 as tb3_G0C400"
        strsql += ",tb3.G0C401 as tb3_G0C401"
        strsql += ",tb3.G0C402 as tb3_G0C402"
        strsql += ",tb3.G0C403 as tb3_G0C403"
        strsql += ",tb3.G0C415 as tb3_G0C415"
        strsql += ",tb3.G0C416 as tb3_G0C416"
        strsql += ",tb3.G0C417 as tb3_G0C417"
        strsql += ",tb3.G0C418 as tb3_G0C418"
        strsql += ",tb3.G0C419 as tb3_G0C419"
        strsql += ",tb3.G0C587 as tb3_G0C587"
        strsql += ",tb3.G0C590 as tb3_G0C590"
        strsql += ",tb3.G0C588 as tb3_G0C588"
        strsql += ",tb3.G0C591 as tb3_G0C591"
        strsql += ",tb3.G0C589 as tb3_G0C589"
        strsql += ",tb3.G0C592 as tb3_G0C592"
        strsql += ",tb4.G0C421 as tb4_G0C421"
        strsql += ",tb4.G0C422 as tb4_G0C422"
        strsql += ",tb4.G0C423 as tb4_G0C423"
        strsql += ",tb4.G0C424 as tb4_G0C424"
        strsql += ",tb4.G0C425 as tb4_G0C425"
        strsql += ",tb4.G0C433 as tb4_G0C433"
        strsql += ",tb4.G0C434 as tb4_G0C434"
        strsql += ",tb4.G0C435 as tb4_G0C435"
        strsql += ",tb4.G0C436 as tb4_G0C436"
        strsql += ",tb4.G0C437 as tb4_G0C437"
        strsql += ",tb4.G0C420 as tb4_G0C420"
        strsql += ",tb4.G0C432 as tb4_G0C432"
        strsql += ",tb4.G0C593 as tb4_G0C593"
        strsql += ",tb4.G0C595 as tb4_G0C595"
        strsql += ",tb4.G0C594 as tb4_G0C594"
        strsql += ",tb4.G0C596 as tb4_G0C596"
        strsql += ",tb5.G0C568 as tb5_G0C568"
        strsql += ",tb5.G0C569 as tb5_G0C569"
        strsql += ",tb5.G0C570 as tb5_G0C570"
        strsql += ",tb5.G0C572 as tb5_G0C572"
        strsql += ",tb5.G0C576 as tb5_G0C576"
        strsql += ",tb5.G0C577 as tb5_G0C577"
        strsql += ",tb5.G0C578 as tb5_G0C578"
        strsql += ",tb5.G0C580 as tb5_G0C580"
        strsql += ",tb5.G0C559 as tb5_G0C559"
        strsql += ",tb5.G0C560 as tb5_G0C560"
        strsql += ",tb5.G0C561 as tb5_G0C561"
        strsql += ",tb5.G0C562 as tb5_G0C562"
        strsql += ",tb5.G0C563 as tb5_G0C563"
        strsql += ",tb5.G0C564 as tb5_G0C564"
        strsql += ",tb5.G0C565 as tb5_G0C565"
        strsql += ",tb5.G0C567 as tb5_G0C567"
        strsql += ",tb5.G0C573 as tb5_G0C573"
        strsql += ",tb5.G0C575 as tb5_G0C575"
        strsql += ",tb5.G0C566 as tb5_G0C566"
        strsql += ",tb5.G0C574 as tb5_G0C574"
        strsql += ",tb5.G0C571 as tb5_G0C571"
        strsql += ",tb5.G0C579 as tb5_G0C579"
        strsql += ",tb5.G0C597 as tb5_G0C597"
        strsql += ",tb5.G0C598 as tb5_G0C598"
        strsql += ",tb5.G0C599 as tb5_G0C599"
        strsql += ",tb5.G0C600 as tb5_G0C600"
        strsql += ",tb5.G0C601 as tb5_G0C601"
        strsql += ",tb5.G0C602 as tb5_G0C602"
        ' These come from left joins, so they are null when no matching master row exists, and the
        ' report still receives the row.
        strsql += ", hm1.TNM as hm1_TNM"
        strsql += ", hm1.HNM as hm1_HNM"
        strsql += ", tm1.TNM as tm1_TNM"
        ' Yields a three-digit code, taken from oldhcd when it is positive and otherwise from hcd;
        ' FM000 zero-pads without the leading sign space. Example: oldhcd 0 with hcd 7 gives
        ' '007', and oldhcd 12 gives '012'. With no hm1 row, both are null and the result is null.
        strsql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsql += ", jm1.印刷F as jm1_印刷F"
        strsql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' The check time is returned as 24-hour text, such as '14:05:09', rather than as a time
        ' value.
        strsql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strsql += ", sm1.NAME as sm1_NAME"
        ' gm1 carries the era name and start date for gﾈﾝﾄﾞ, and gm2 carries them for gﾈﾝｹﾞﾂ.
        strsql += ", gm1.GENGO as gm1_GENGO"
        strsql += ", gm1.SDATE as gm1_SDATE"
        strsql += ", gm2.GENGO as gm2_GENGO"
        strsql += ", gm2.SDATE as gm2_SDATE"
        ' tb1 drives the result. Because tb2 through tb5 are inner joins, a TCD/HCD/TUKI present
        ' in GETUC0 but missing from any one of them is dropped from the report entirely.
        strsql += " from GETUC0 as tb1"
        strsql += " inner join GETUC02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        strsql += " inner join GETUC03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        strsql += " inner join GETUC04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        strsql += " inner join GETUC05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"
        strsql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping by every selected column makes the subquery behave like DISTINCT, so exact
        ' duplicate status rows do not multiply output. Rows that differ in 印刷F or in the check
        ' date or time still join separately and repeat the tb1 row. DIV='G' sits in the ON
        ' clause, so a missing status only nulls these fields.
        strsql += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the creator row with SCD=1 and DIV='C' is joined.
        strsql += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='C'"
        ' This join has no condition on tb1, so every row gets the era whose SDATE..EDATE range
        ' contains gﾈﾝﾄﾞ. The dates are compared as yyyyMMdd text, which sorts chronologically
        ' because the width is fixed. If two GENGO rows both cover the date, each tb1 row appears
        ' twice; if none covers it, the gm1 fields are null.
        strsql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' Same era lookup as gm1, but for gﾈﾝｹﾞﾂ.
        strsql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' The values are concatenated into the SQL text, not bound. TUKI is compared with
        ' CStr(gﾈﾝｹﾞﾂ), not with the yyyyMMdd form used above. HCD must fall within 1 to 887 (001
        ' is just the number 1). When gikbn1 is 0, only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept; when it is 1,
        ' every insurer whose 保険者マスタ SEL is 1 is kept; any other gikbn1 matches nothing. Example:
        ' gikbn1 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 900 returns no rows because of the range check. The SEL
        ' subquery must return at most one row per TCD/HCD, or the database raises an error.
        strsql += "  where tb1.TUKI =  '" & CStr(gﾈﾝｹﾞﾂ) & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and " & " tb1.HCD between 001 and 887 " & " and  (( " & gikbn1.ToString() & " = 0 " & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")" & " or  ( " & gikbn1.ToString() & "= 1 " & " and  " & " (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"
        ' Rows arrive ordered by prefecture code and then insurer code.
        strsql += " order by tb1.tcd, tb1.hcd"
        strsql += ";"

        Try
            ' PrintExec receives the report key and the finished query; only its True result sets
            ' wReturn.
            If PrintExec("GC0印52", strsql) = True Then
                wReturn = True
            End If
        Catch ex As Exception
            ' The key is prepended directly to the message with no separator, and the original
            ' exception is kept as InnerException.
            Throw New Exception("GC0印52" & ex.Message, ex)
        End Try

        Return wReturn
    End Function
    ''' <summary>
    ''' GC0印53
    ''' </summary>
    Public Function GC0印53_Print() As Boolean

        ' Same contract as GC0印52_Print: False unless PrintExec returns True.
        Dim wReturn As Boolean = False
        Dim strsql As String = ""

        ' Uses the same alias scheme as GC0印52_Print; only the selected data columns below differ.
        strsql = "select "
        strsql += " tb1.NENDO as tb1_NENDO"
        strsql += ",tb1.TUKI as tb1_TUKI"
        strsql += ",tb1.TCD as tb1_TCD"
        strsql += ",tb1.HCD as tb1_HCD"
        ' tb1 supplies G0C075 to G0C092 and G0C107 to G0C112 here, and G0C107 to G0C112 are listed
        ' between G0C089 and G0C090.
        strsql += ",tb1.G0C075 as tb1_G0C075"
        strsql += ",tb1.G0C076 as tb1_G0C076"
        strsql += ",tb1.G0C077 as tb1_G0C077"
        strsql += ",tb1.G0C078 as tb1_G0C078"
        strsql += ",tb1.G0C079 as tb1_G0C079"
        strsql += ",tb1.G0C080 as tb1_G0C080"
        strsql += ",tb1.G0C081 as tb1_G0C081"
        strsql += ",tb1.G0C082 as tb1_G0C082"
        strsql += ",tb1.G0C083 as tb1_G0C083"
        strsql += ",tb1.G0C084 as tb1_G0C084"
        strsql += ",tb1.G0C085 as tb1_G0C085"
        strsql += ",tb1.G0C086 as tb1_G0C086"
        strsql += ",tb1.G0C087 as tb1_G0C087"
        strsql += ",tb1.G0C088 as tb1_G0C088"
        strsql += ",tb1.G0C089 as tb1_G0C089"
        strsql += ",tb1.G0C107 as tb1_G0C107"
        strsql += ",tb1.G0C108 as tb1_G0C108"
        strsql += ",tb1.G0C109 as tb1_G0C109"
        strsql += ",tb1.G0C110 as tb1_G0C110"
        strsql += ",tb1.G0C111 as tb1_G0C111"
        strsql += ",tb1.G0C112 as tb1_G0C112"
        strsql += ",tb1.G0C090 as tb1_G0C090"
        strsql += ",tb1.G0C091 as tb1_G0C091"
        strsql += ",tb1.G0C092 as tb1_G0C092"
        ' MSG301 to MSG303 replace the MSG2xx columns of the other report.
        strsql += ",tb1.MSG301 as tb1_MSG301"
        strsql += ",tb1.MSG302 as tb1_MSG302"
        strsql += ",tb1.MSG303 as tb1_MSG303"
        strsql += ",tb2.G0C438 as tb2_G0C438"
        strsql += ",tb2.G0C439 as tb2_G0C439"
        strsql += ",tb2.G0C440 as tb2_G0C440"
        strsql += ",tb2.G0C441 as tb2_G0C441"
        strsql += ",tb2.G0C442 as tb2_G0C442"
        strsql += ",tb2.G0C443 as tb2_G0C443"
        strsql += ",tb2.G0C444 as tb2_G0C444"
        strsql += ",tb2.G0C445 as tb2_G0C445"
        strsql += ",tb2.G0C446 as tb2_G0C446"
        strsql += ",tb2.G0C447 as tb2_G0C447"
        strsql += ",tb2.G0C448 as tb2_G0C448"
        strsql += ",tb2.G0C449 as tb2_G0C449"
        strsql += ",tb2.G0C450 as tb2_G0C450"
        strsql += ",tb2.G0C451 as tb2_G0C451"
        strsql += ",tb2.G0C452 as tb2_G0C452"
        strsql += ",tb2.G0C454 as tb2_G0C454"
        strsql += ",tb2.G0C455 as tb2_G0C455"
        strsql += ",tb2.G0C456 as tb2_G0C456"
        strsql += ",tb2.G0C457 as tb2_G0C457"
        strsql += ",tb2.G0C458 as tb2_G0C458"
        strsql += ",tb2.G0C459 as tb2_G0C459"
        strsql += ",tb2.G0C460 as tb2_G0C460"
        strsql += ",tb2.G0C461 as tb2_G0C461"
        ' G0C453 is listed after G0C461 rather than in sequence; keep its alias as written.
        strsql += ",tb2.G0C453 as tb2_G0C453"
        ' tb3 and tb4 contribute consecutive column ranges, G0C462 to G0C485 and G0C486 to G0C509.
        strsql += ",tb3.G0C462 as tb3_G0C462"
        strsql += ",tb3.G0C463 as tb3_G0C463"
        strsql += ",tb3.G0C464 as tb3_G0C464"
        strsql += ",tb3.G0C465 as tb3_G0C465"
        strsql += ",tb3.G0C466 as tb3_G0C466"
        strsql += ",tb3.G0C467 as tb3_G0C467"
        strsql += ",tb3.G0C468 as tb3_G0C468"
        strsql += ",tb3.G0C469 as tb3_G0C469"
        strsql += ",tb3.G0C470 as tb3_G0C470"
        strsql += ",tb3.G0C471 as tb3_G0C471"
        strsql += ",tb3.G0C472 as tb3_G0C472"
        strsql += ",tb3.G0C473 as tb3_G0C473"
        strsql += ",tb3.G0C474 as tb3_G0C474"
        strsql += ",tb3.G0C475 as tb3_G0C475"
        strsql += ",tb3.G0C476 as tb3_G0C476"
        strsql += ",tb3.G0C477 as tb3_G0C477"
        strsql += ",tb3.G0C478 as tb3_G0C478"
        strsql += ",tb3.G0C479 as tb3_G0C479"
        strsql += ",tb3.G0C480 as tb3_G0C480"
        strsql += ",tb3.G0C481 as tb3_G0C481"
        strsql += ",tb3.G0C482 as tb3_G0C482"
        strsql += ",tb3.G0C483 as tb3_G0C483"
        strsql += ",tb3.G0C484 as tb3_G0C484"
        strsql += ",tb3.G0C485 as tb3_G0C485"
        strsql += ",tb4.G0C486 as tb4_G0C486"
        strsql += ",tb4.G0C487 as tb4_G0C487"
        strsql += ",tb4.G0C488 as tb4_G0C488"
        strsql += ",tb4.G0C489 as tb4_G0C489"
        strsql += ",tb4.G0C490 as tb4_G0C490"
        strsql += ",tb4.G0C491 as tb4_G0C491"
        strsql += ",tb4.G0C492 as tb4_G0C492"
        strsql += ",tb4.G0C493 as tb4_G0C493"
        strsql += ",tb4.G0C494 as tb4_G0C494"
        strsql += ",tb4.G0C495 as tb4_G0C495"
        strsql += ",tb4.G0C496 as tb4_G0C496"
        strsql += ",tb4.G0C497 as tb4_G0C497"
        strsql += ",tb4.G0C498 as tb4_G0C498"
        strsql += ",tb4.G0C499 as tb4_G0C499"
        strsql += ",tb4.G0C500 as tb4_G0C500"
        strsql += ",tb4.G0C501 as tb4_G0C501"
        strsql += ",tb4.G0C502 as tb4_G0C502"
        strsql += ",tb4.G0C503 as tb4_G0C503"
        strsql += ",tb4.G0C504 as tb4_G0C504"
        strsql += ",tb4.G0C505 as tb4_G0C505"
        strsql += ",tb4.G0C506 as tb4_G0C506"
        strsql += ",tb4.G0C507 as tb4_G0C507"
        strsql += ",tb4.G0C508 as tb4_G0C508"
        strsql += ",tb4.G0C509 as tb4_G0C509"
        ' tb5 supplies G0C603 to G0C626 in order.
        strsql += ",tb5.G0C603 as tb5_G0C603"
        strsql += ",tb5.G0C604 as tb5_G0C604"
        strsql += ",tb5.G0C605 as tb5_G0C605"
        strsql += ",tb5.G0C606 as tb5_G0C606"
        strsql += ",tb5.G0C607 as tb5_G0C607"
        strsql += ",tb5.G0C608 as tb5_G0C608"
        strsql += ",tb5.G0C609 as tb5_G0C609"
        strsql += ",tb5.G0C610 as tb5_G0C610"
        strsql += ",tb5.G0C611 as tb5_G0C611"
        strsql += ",tb5.G0C612 as tb5_G0C612"
        strsql += ",tb5.G0C613 as tb5_G0C613"
        strsql += ",tb5.G0C614 as tb5_G0C614"
        strsql += ",tb5.G0C615 as tb5_G0C615"
        strsql += ",tb5.G0C616 as tb5_G0C616"
        strsql += ",tb5.G0C617 as tb5_G0C617"
        strsql += ",tb5.G0C618 as tb5_G0C618"
        strsql += ",tb5.G0C619 as tb5_G0C619"
        strsql += ",tb5.G0C620 as tb5_G0C620"
        strsql += ",tb5.G0C621 as tb5_G0C621"
        strsql += ",tb5.G0C622 as tb5_G0C622"
        strsql += ",tb5.G0C623 as tb5_G0C623"
        strsql += ",tb5.G0C624 as tb5_G0C624"
        strsql += ",tb5.G0C625 as tb5_G0C625"
        strsql += ",tb5.G0C626 as tb5_G0C626"
        ' From here to the ORDER BY, the lookup columns, joins and filter repeat GC0印52_Print line
        ' for line; if the selection rules change, keep both functions in step.
        strsql += ", hm1.TNM as hm1_TNM"
        strsql += ", hm1.HNM as hm1_HNM"
        strsql += ", tm1.TNM as tm1_TNM"
        strsql += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strsql += ", jm1.印刷F as jm1_印刷F"
        strsql += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strsql += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strsql += ", sm1.NAME as sm1_NAME"
        strsql += ", gm1.GENGO as gm1_GENGO"
        strsql += ", gm1.SDATE as gm1_SDATE"
        strsql += ", gm2.GENGO as gm2_GENGO"
        strsql += ", gm2.SDATE as gm2_SDATE"
        ' Same inner-join rule as the other report: a key missing from any of GETUC02 to GETUC05
        ' removes that row.
        strsql += " from GETUC0 as tb1"
        strsql += " inner join GETUC02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        strsql += " inner join GETUC03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        strsql += " inner join GETUC04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        strsql += " inner join GETUC05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"
        strsql += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        strsql += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        strsql += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        strsql += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='C'"
        ' The era joins are unconditioned on tb1 again, so overlapping GENGO ranges duplicate
        ' rows.
        strsql += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strsql += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"
        ' Same filter: HCD within 1 to 887, then either the single gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ (gikbn1 = 0) or
        ' all SEL = 1 insurers (gikbn1 = 1).
        strsql += "  where tb1.TUKI =  '" & CStr(gﾈﾝｹﾞﾂ) & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and " & " tb1.HCD between 001 and 887 " & " and  (( " & gikbn1.ToString() & " = 0 " & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")" & " or  ( " & gikbn1.ToString() & "= 1 " & " and  " & " (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD)  = 1))"
        strsql += " order by tb1.tcd, tb1.hcd"
        strsql += ";"

        Try
            ' Passes the GC0印53 key, which selects the report that consumes these column aliases.
            If PrintExec("GC0印53", strsql) = True Then
                wReturn = True
            End If
        Catch ex As Exception
            ' The message becomes "GC0印53" followed immediately by the inner message, with the
            ' cause preserved.
            Throw New Exception("GC0印53" & ex.Message, ex)
        End Try

        ' True only when PrintExec returned True; otherwise False.
        Return wReturn
    End Function
End Class
