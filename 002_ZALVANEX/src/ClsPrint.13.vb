' Builds the SQL for two monthly insurer reports and hands each query, with its report name, to
' PrintExec. Both read the same shared values, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gikbn1 and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and write them straight into the SQL text, so these must be set before either
' function is called. The two queries share one shape: GETUC0 inner-joined to GETUC02 through
' GETUC05 on TCD, HCD and TUKI, followed by left joins for insurer and prefecture names, print
' status and era. They differ in the columns chosen, the status table and the insurer-number
' range, which splits insurers between the two reports. Neither function keeps state between
' calls.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Security.Cryptography.X509Certificates
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Partial Public Class ClsPrint
    Inherits System.Web.UI.Page
#Region " GC0印61 医科保険者別表（69歳半まで）"
    ''' <summary>
    ''' Builds the regular-insurer query and hands it to PrintExec. It returns True only when
    ''' PrintExec does. A failure is rethrown with the report name prepended to the message and the
    ''' original kept as the inner exception.
    ''' </summary>
    Public Function GC0印61_Print() As Boolean
        ' The function name doubles as the return variable. Setting it to False first means any
        ' path that does not reach the success branch returns False.
        GC0印61_Print = False
        Dim strSelect As String = ""
        ' The select list is built by plain appending. Every fragment after the first starts with
        ' its own comma, so the result's column order is exactly the append order, and a new
        ' column needs that leading comma.
        strSelect = "select "
        ' Each column is aliased with its table prefix, so same-named columns such as TCD or HCD
        ' from different tables stay distinct in the result.
        strSelect += " tb1.NENDO as tb1_NENDO"
        strSelect += ",tb1.TUKI as tb1_TUKI"
        strSelect += ",tb1.TCD as tb1_TCD"
        strSelect += ",tb1.HCD as tb1_HCD"
        ' The order here is not numeric: G0C003, G0C004 and G0C006 come before G0C002 and G0C001.
        ' The result columns follow this list as written.
        strSelect += ",tb1.G0C003 as tb1_G0C003"
        strSelect += ",tb1.G0C004 as tb1_G0C004"
        strSelect += ",tb1.G0C006 as tb1_G0C006"
        strSelect += ",tb1.G0C002 as tb1_G0C002"
        strSelect += ",tb1.G0C001 as tb1_G0C001"
        strSelect += ",tb1.G0C096 as tb1_G0C096"
        strSelect += ",tb1.G0C094 as tb1_G0C094"
        strSelect += ",tb1.G0C095 as tb1_G0C095"
        strSelect += ",tb1.G0C098 as tb1_G0C098"
        strSelect += ",tb1.G0C007 as tb1_G0C007"
        strSelect += ",tb1.G0C008 as tb1_G0C008"
        strSelect += ",tb1.G0C009 as tb1_G0C009"
        strSelect += ",tb1.G0C010 as tb1_G0C010"
        strSelect += ",tb1.G0C012 as tb1_G0C012"
        strSelect += ",tb1.G0C013 as tb1_G0C013"
        strSelect += ",tb1.G0C014 as tb1_G0C014"
        strSelect += ",tb1.G0C015 as tb1_G0C015"
        strSelect += ",tb1.G0C016 as tb1_G0C016"
        strSelect += ",tb1.G0C018 as tb1_G0C018"
        strSelect += ",tb1.G0C019 as tb1_G0C019"
        strSelect += ",tb1.G0C020 as tb1_G0C020"
        strSelect += ",tb1.G0C021 as tb1_G0C021"
        strSelect += ",tb1.G0C022 as tb1_G0C022"
        strSelect += ",tb1.G0C024 as tb1_G0C024"
        strSelect += ",tb1.G0C099 as tb1_G0C099"
        strSelect += ",tb1.G0C100 as tb1_G0C100"
        strSelect += ",tb1.G0C101 as tb1_G0C101"
        strSelect += ",tb1.G0C102 as tb1_G0C102"
        strSelect += ",tb1.G0C104 as tb1_G0C104"
        strSelect += ",tb1.G0C025 as tb1_G0C025"
        strSelect += ",tb1.G0C026 as tb1_G0C026"
        strSelect += ",tb1.G0C027 as tb1_G0C027"
        strSelect += ",tb1.G0C028 as tb1_G0C028"
        strSelect += ",tb1.G0C030 as tb1_G0C030"
        strSelect += ",tb1.G0C181 as tb1_G0C181"
        strSelect += ",tb1.G0C182 as tb1_G0C182"
        strSelect += ",tb1.G0C183 as tb1_G0C183"
        strSelect += ",tb1.G0C184 as tb1_G0C184"
        strSelect += ",tb1.G0C186 as tb1_G0C186"
        strSelect += ",tb1.G0C144 as tb1_G0C144"
        strSelect += ",tb1.G0C145 as tb1_G0C145"
        strSelect += ",tb1.G0C146 as tb1_G0C146"
        strSelect += ",tb1.G0C147 as tb1_G0C147"
        strSelect += ",tb1.G0C150 as tb1_G0C150"
        ' The MSG101 to MSG103 columns are read from tb1 only. GCS印52_Print reads MSG201 to MSG203
        ' from the same table instead.
        strSelect += ",tb1.MSG101 as tb1_MSG101"
        strSelect += ",tb1.MSG102 as tb1_MSG102"
        strSelect += ",tb1.MSG103 as tb1_MSG103"
        ' Because tb2 to tb5 are inner-joined, every returned row has a matching row in each of
        ' them. Their columns are null only where the stored value itself is null.
        strSelect += ",tb2.G0C189 as tb2_G0C189"
        strSelect += ",tb2.G0C190 as tb2_G0C190"
        strSelect += ",tb2.G0C192 as tb2_G0C192"
        strSelect += ",tb2.G0C188 as tb2_G0C188"
        strSelect += ",tb2.G0C187 as tb2_G0C187"
        strSelect += ",tb2.G0C201 as tb2_G0C201"
        strSelect += ",tb2.G0C199 as tb2_G0C199"
        strSelect += ",tb2.G0C200 as tb2_G0C200"
        strSelect += ",tb2.G0C203 as tb2_G0C203"
        strSelect += ",tb2.G0C216 as tb2_G0C216"
        strSelect += ",tb2.G0C217 as tb2_G0C217"
        strSelect += ",tb2.G0C218 as tb2_G0C218"
        strSelect += ",tb2.G0C219 as tb2_G0C219"
        strSelect += ",tb2.G0C221 as tb2_G0C221"
        strSelect += ",tb2.G0C228 as tb2_G0C228"
        strSelect += ",tb2.G0C229 as tb2_G0C229"
        strSelect += ",tb2.G0C230 as tb2_G0C230"
        strSelect += ",tb2.G0C231 as tb2_G0C231"
        strSelect += ",tb2.G0C233 as tb2_G0C233"
        strSelect += ",tb2.G0C234 as tb2_G0C234"
        strSelect += ",tb2.G0C235 as tb2_G0C235"
        strSelect += ",tb2.G0C236 as tb2_G0C236"
        strSelect += ",tb2.G0C237 as tb2_G0C237"
        strSelect += ",tb2.G0C239 as tb2_G0C239"
        strSelect += ",tb2.G0C193 as tb2_G0C193"
        strSelect += ",tb2.G0C194 as tb2_G0C194"
        strSelect += ",tb2.G0C195 as tb2_G0C195"
        strSelect += ",tb2.G0C196 as tb2_G0C196"
        strSelect += ",tb2.G0C198 as tb2_G0C198"
        strSelect += ",tb2.G0C222 as tb2_G0C222"
        strSelect += ",tb2.G0C223 as tb2_G0C223"
        strSelect += ",tb2.G0C224 as tb2_G0C224"
        strSelect += ",tb2.G0C225 as tb2_G0C225"
        strSelect += ",tb2.G0C227 as tb2_G0C227"
        ' The tb3 list mirrors tb2's with every number raised by 54, so G0C189 becomes G0C243 and
        ' G0C227 becomes G0C281. Each of the two blocks has 34 columns.
        strSelect += ",tb3.G0C243 as tb3_G0C243"
        strSelect += ",tb3.G0C244 as tb3_G0C244"
        strSelect += ",tb3.G0C246 as tb3_G0C246"
        strSelect += ",tb3.G0C242 as tb3_G0C242"
        strSelect += ",tb3.G0C241 as tb3_G0C241"
        strSelect += ",tb3.G0C255 as tb3_G0C255"
        strSelect += ",tb3.G0C253 as tb3_G0C253"
        strSelect += ",tb3.G0C254 as tb3_G0C254"
        strSelect += ",tb3.G0C257 as tb3_G0C257"
        strSelect += ",tb3.G0C270 as tb3_G0C270"
        strSelect += ",tb3.G0C271 as tb3_G0C271"
        strSelect += ",tb3.G0C272 as tb3_G0C272"
        strSelect += ",tb3.G0C273 as tb3_G0C273"
        strSelect += ",tb3.G0C275 as tb3_G0C275"
        strSelect += ",tb3.G0C282 as tb3_G0C282"
        strSelect += ",tb3.G0C283 as tb3_G0C283"
        strSelect += ",tb3.G0C284 as tb3_G0C284"
        strSelect += ",tb3.G0C285 as tb3_G0C285"
        strSelect += ",tb3.G0C287 as tb3_G0C287"
        strSelect += ",tb3.G0C288 as tb3_G0C288"
        strSelect += ",tb3.G0C289 as tb3_G0C289"
        strSelect += ",tb3.G0C290 as tb3_G0C290"
        strSelect += ",tb3.G0C291 as tb3_G0C291"
        strSelect += ",tb3.G0C293 as tb3_G0C293"
        strSelect += ",tb3.G0C247 as tb3_G0C247"
        strSelect += ",tb3.G0C248 as tb3_G0C248"
        strSelect += ",tb3.G0C249 as tb3_G0C249"
        strSelect += ",tb3.G0C250 as tb3_G0C250"
        strSelect += ",tb3.G0C252 as tb3_G0C252"
        strSelect += ",tb3.G0C276 as tb3_G0C276"
        strSelect += ",tb3.G0C277 as tb3_G0C277"
        strSelect += ",tb3.G0C278 as tb3_G0C278"
        strSelect += ",tb3.G0C279 as tb3_G0C279"
        strSelect += ",tb3.G0C281 as tb3_G0C281"
        ' tb4 repeats the same step of 54 from tb3, so G0C243 becomes G0C297 and G0C281 becomes
        ' G0C335, again 34 columns in the same relative order.
        strSelect += ",tb4.G0C297 as tb4_G0C297"
        strSelect += ",tb4.G0C298 as tb4_G0C298"
        strSelect += ",tb4.G0C300 as tb4_G0C300"
        strSelect += ",tb4.G0C296 as tb4_G0C296"
        strSelect += ",tb4.G0C295 as tb4_G0C295"
        strSelect += ",tb4.G0C309 as tb4_G0C309"
        strSelect += ",tb4.G0C307 as tb4_G0C307"
        strSelect += ",tb4.G0C308 as tb4_G0C308"
        strSelect += ",tb4.G0C311 as tb4_G0C311"
        strSelect += ",tb4.G0C324 as tb4_G0C324"
        strSelect += ",tb4.G0C325 as tb4_G0C325"
        strSelect += ",tb4.G0C326 as tb4_G0C326"
        strSelect += ",tb4.G0C327 as tb4_G0C327"
        strSelect += ",tb4.G0C329 as tb4_G0C329"
        strSelect += ",tb4.G0C336 as tb4_G0C336"
        strSelect += ",tb4.G0C337 as tb4_G0C337"
        strSelect += ",tb4.G0C338 as tb4_G0C338"
        strSelect += ",tb4.G0C339 as tb4_G0C339"
        strSelect += ",tb4.G0C341 as tb4_G0C341"
        strSelect += ",tb4.G0C342 as tb4_G0C342"
        strSelect += ",tb4.G0C343 as tb4_G0C343"
        strSelect += ",tb4.G0C344 as tb4_G0C344"
        strSelect += ",tb4.G0C345 as tb4_G0C345"
        strSelect += ",tb4.G0C347 as tb4_G0C347"
        strSelect += ",tb4.G0C301 as tb4_G0C301"
        strSelect += ",tb4.G0C302 as tb4_G0C302"
        strSelect += ",tb4.G0C303 as tb4_G0C303"
        strSelect += ",tb4.G0C304 as tb4_G0C304"
        strSelect += ",tb4.G0C306 as tb4_G0C306"
        strSelect += ",tb4.G0C330 as tb4_G0C330"
        strSelect += ",tb4.G0C331 as tb4_G0C331"
        strSelect += ",tb4.G0C332 as tb4_G0C332"
        strSelect += ",tb4.G0C333 as tb4_G0C333"
        strSelect += ",tb4.G0C335 as tb4_G0C335"
        ' tb5 does not follow the step-of-54 pattern. Its 54 columns run G0C530 to G0C558 in a
        ' mixed order, then G0C510 to G0C529 and G0C627 to G0C631 in order.
        strSelect += ",tb5.G0C532 as tb5_G0C532"
        strSelect += ",tb5.G0C533 as tb5_G0C533"
        strSelect += ",tb5.G0C534 as tb5_G0C534"
        strSelect += ",tb5.G0C531 as tb5_G0C531"
        strSelect += ",tb5.G0C530 as tb5_G0C530"
        strSelect += ",tb5.G0C542 as tb5_G0C542"
        strSelect += ",tb5.G0C540 as tb5_G0C540"
        strSelect += ",tb5.G0C541 as tb5_G0C541"
        strSelect += ",tb5.G0C543 as tb5_G0C543"
        strSelect += ",tb5.G0C544 as tb5_G0C544"
        strSelect += ",tb5.G0C545 as tb5_G0C545"
        strSelect += ",tb5.G0C546 as tb5_G0C546"
        strSelect += ",tb5.G0C547 as tb5_G0C547"
        strSelect += ",tb5.G0C548 as tb5_G0C548"
        strSelect += ",tb5.G0C549 as tb5_G0C549"
        strSelect += ",tb5.G0C550 as tb5_G0C550"
        strSelect += ",tb5.G0C551 as tb5_G0C551"
        strSelect += ",tb5.G0C552 as tb5_G0C552"
        strSelect += ",tb5.G0C553 as tb5_G0C553"
        strSelect += ",tb5.G0C554 as tb5_G0C554"
        strSelect += ",tb5.G0C555 as tb5_G0C555"
        strSelect += ",tb5.G0C556 as tb5_G0C556"
        strSelect += ",tb5.G0C557 as tb5_G0C557"
        strSelect += ",tb5.G0C558 as tb5_G0C558"
        strSelect += ",tb5.G0C535 as tb5_G0C535"
        strSelect += ",tb5.G0C536 as tb5_G0C536"
        strSelect += ",tb5.G0C537 as tb5_G0C537"
        strSelect += ",tb5.G0C538 as tb5_G0C538"
        strSelect += ",tb5.G0C539 as tb5_G0C539"
        strSelect += ",tb5.G0C510 as tb5_G0C510"
        strSelect += ",tb5.G0C511 as tb5_G0C511"
        strSelect += ",tb5.G0C512 as tb5_G0C512"
        strSelect += ",tb5.G0C513 as tb5_G0C513"
        strSelect += ",tb5.G0C514 as tb5_G0C514"
        strSelect += ",tb5.G0C515 as tb5_G0C515"
        strSelect += ",tb5.G0C516 as tb5_G0C516"
        strSelect += ",tb5.G0C517 as tb5_G0C517"
        strSelect += ",tb5.G0C518 as tb5_G0C518"
        strSelect += ",tb5.G0C519 as tb5_G0C519"
        strSelect += ",tb5.G0C520 as tb5_G0C520"
        strSelect += ",tb5.G0C521 as tb5_G0C521"
        strSelect += ",tb5.G0C522 as tb5_G0C522"
        strSelect += ",tb5.G0C523 as tb5_G0C523"
        strSelect += ",tb5.G0C524 as tb5_G0C524"
        strSelect += ",tb5.G0C525 as tb5_G0C525"
        strSelect += ",tb5.G0C526 as tb5_G0C526"
        strSelect += ",tb5.G0C527 as tb5_G0C527"
        strSelect += ",tb5.G0C528 as tb5_G0C528"
        strSelect += ",tb5.G0C529 as tb5_G0C529"
        strSelect += ",tb5.G0C627 as tb5_G0C627"
        strSelect += ",tb5.G0C628 as tb5_G0C628"
        strSelect += ",tb5.G0C629 as tb5_G0C629"
        strSelect += ",tb5.G0C630 as tb5_G0C630"
        strSelect += ",tb5.G0C631 as tb5_G0C631"
        ' hm1 is left-joined, so when no 保険者マスタ row matches, TNM and HNM come back null but the
        ' report row is kept.
        strSelect += ", hm1.TNM as hm1_TNM"
        strSelect += ", hm1.HNM as hm1_HNM"
        strSelect += ", tm1.TNM as tm1_TNM"
        ' Prints the old insurer number when it is set, otherwise the current one, as three
        ' zero-padded digits with no leading blank. For example, 7 becomes 007.
        strSelect += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        ' These status columns are null when 状況F has no row with DIV 'G' for this month,
        ' prefecture and insurer.
        strSelect += ", jm1.印刷F as jm1_印刷F"
        strSelect += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        ' Formats the check time on a 24-hour clock, so 14:05:09 is not shown as 02:05:09.
        strSelect += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"
        strSelect += ", sm1.NAME as sm1_NAME"

        ' gm1 resolves the era of gﾈﾝﾄﾞ and gm2 the era of gﾈﾝｹﾞﾂ. When the two dates fall on
        ' opposite sides of an era start, the two aliases name different eras.
        strSelect += ", gm1.GENGO as gm1_GENGO"
        strSelect += ", gm1.SDATE as gm1_SDATE"
        strSelect += ", gm2.GENGO as gm2_GENGO"
        strSelect += ", gm2.SDATE as gm2_SDATE"

        ' GETUC0 drives the query. The month, prefecture and insurer filters in the where clause
        ' all test tb1.
        strSelect += " from GETUC0 as tb1"
        ' These are inner joins. An insurer appears only if all five monthly tables have a row for
        ' the same TCD, HCD and TUKI, and a gap in any one of them drops it without notice.
        strSelect += " inner join GETUC02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        strSelect += " inner join GETUC03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        strSelect += " inner join GETUC04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        strSelect += " inner join GETUC05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"
        strSelect += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' This join uses TCD alone, so one prefecture row serves every insurer. If the master held
        ' two rows for one TCD, each report row would appear twice.
        strSelect += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Grouping on every selected column removes only exact duplicate status rows. Two rows for
        ' the same key that differ in print flag or check time both still join, and the report row
        ' then repeats.
        strSelect += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=tb1.HCD and jm1.DIV='G'"
        ' Only the author row with SCD 1 and DIV C is used. If there is none, sm1_NAME is null.
        strSelect += " left join 作成者マスタ as sm1 on sm1.TCD=tb1.TCD and sm1.HCD=tb1.HCD and sm1.SCD=1 and sm1.DIV='C'"

        ' Picks the era whose SDATE to EDATE span contains gﾈﾝﾄﾞ. The fixed-width yyyyMMdd form
        ' makes string comparison follow date order. If no era matches, the era columns are null,
        ' and overlapping era rows would repeat every report row.
        strSelect += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        ' The same yyyyMMdd string sits on both sides of the range test, so both ends are
        ' inclusive. An era whose EDATE equals the date still matches, and so does one whose SDATE
        ' equals it.
        strSelect += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"

        ' HCD 1 to 887 belong to this report, while 0 and anything above 887 go to GCS印52, so the
        ' two reports never print the same insurer. With gikbn1 = 1 the SEL lookup is a scalar
        ' subquery. With no master row it is null and the insurer is left out, and with more than
        ' one row the query fails.
        strSelect += "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
       & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
       & " and " & " tb1.HCD between 001 and 887 " _
       & " and " _
       & " (( " & gikbn1.ToString() & _
       " = 0 " & _
       " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") " & _
       " or " & _
       " ( " & gikbn1.ToString() & "= 1 " & _
       " and  " & _
       " (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) " & _
       " = 1))"
        ' TCD is fixed by the filter, so rows, and with them pages, come out in insurer-number
        ' order.
        strSelect += " order by tb1.tcd, tb1.hcd"
        ' The statement ends with a semicolon, and the whole text is passed to PrintExec as a
        ' single statement.
        strSelect += ";"
        Try
            ' A False from PrintExec is not treated as an error. The function just returns False,
            ' and only an exception reaches the Catch.
            If PrintExec("GC0印61", strSelect) = True Then
                GC0印61_Print = True
            End If
        Catch ex As Exception
            ' The report name is joined to the message with no separator, so a message "timeout"
            ' becomes "GC0印61timeout".
            Throw New Exception("GC0印61" & ex.Message, ex)
        End Try
    End Function
#End Region


#Region "GCS印52 振分  "
    ''' <summary>
    ''' Builds the query for the aggregate number 0 and the special numbers above 887. It follows
    ''' the same return and error rules as GC0印61_Print.
    ''' </summary>
    Public Function GCS印52_Print() As Boolean
        GCS印52_Print = False
        Dim strSelect As String = ""
        strSelect = "select "
        ' Here HCD comes before TCD, the reverse of GC0印61_Print's select list. Code that reads
        ' either result by column position must follow each list as written.
        strSelect += " tb1.NENDO as tb1_NENDO"
        strSelect += ",tb1.TUKI as tb1_TUKI"
        strSelect += ",tb1.HCD as tb1_HCD"
        strSelect += ",tb1.TCD as tb1_TCD"
        ' The tb1 G0C columns chosen here (G0C031 to G0C074, plus G0C105 and G0C106) do not
        ' overlap those read by GC0印61_Print.
        strSelect += ",tb1.G0C031 as tb1_G0C031"
        strSelect += ",tb1.G0C032 as tb1_G0C032"
        strSelect += ",tb1.G0C033 as tb1_G0C033"
        strSelect += ",tb1.G0C034 as tb1_G0C034"
        strSelect += ",tb1.G0C035 as tb1_G0C035"
        strSelect += ",tb1.G0C036 as tb1_G0C036"
        strSelect += ",tb1.G0C043 as tb1_G0C043"
        strSelect += ",tb1.G0C044 as tb1_G0C044"
        strSelect += ",tb1.G0C045 as tb1_G0C045"
        strSelect += ",tb1.G0C046 as tb1_G0C046"
        strSelect += ",tb1.G0C047 as tb1_G0C047"
        strSelect += ",tb1.G0C048 as tb1_G0C048"
        strSelect += ",tb1.G0C064 as tb1_G0C064"
        strSelect += ",tb1.G0C105 as tb1_G0C105"
        strSelect += ",tb1.G0C066 as tb1_G0C066"
        strSelect += ",tb1.G0C068 as tb1_G0C068"
        strSelect += ",tb1.G0C069 as tb1_G0C069"
        strSelect += ",tb1.G0C106 as tb1_G0C106"
        strSelect += ",tb1.G0C071 as tb1_G0C071"
        strSelect += ",tb1.G0C073 as tb1_G0C073"
        strSelect += ",tb1.G0C074 as tb1_G0C074"
        strSelect += ",tb1.MSG201 as tb1_MSG201"
        strSelect += ",tb1.MSG202 as tb1_MSG202"
        strSelect += ",tb1.MSG203 as tb1_MSG203"
        ' tb2, tb3 and tb4 each contribute 16 columns. tb2 and tb3 step by 24 in their first two
        ' groups (G0C375 to G0C399, G0C391 to G0C415) and by 6 in their last group (G0C581 to
        ' G0C587).
        strSelect += ",tb2.G0C375 as tb2_G0C375"
        strSelect += ",tb2.G0C376 as tb2_G0C376"
        strSelect += ",tb2.G0C377 as tb2_G0C377"
        strSelect += ",tb2.G0C378 as tb2_G0C378"
        strSelect += ",tb2.G0C379 as tb2_G0C379"
        strSelect += ",tb2.G0C391 as tb2_G0C391"
        strSelect += ",tb2.G0C392 as tb2_G0C392"
        strSelect += ",tb2.G0C393 as tb2_G0C393"
        strSelect += ",tb2.G0C394 as tb2_G0C394"
        strSelect += ",tb2.G0C395 as tb2_G0C395"
        strSelect += ",tb2.G0C581 as tb2_G0C581"
        strSelect += ",tb2.G0C582 as tb2_G0C582"
        strSelect += ",tb2.G0C583 as tb2_G0C583"
        strSelect += ",tb2.G0C584 as tb2_G0C584"
        strSelect += ",tb2.G0C585 as tb2_G0C585"
        strSelect += ",tb2.G0C586 as tb2_G0C586"
        strSelect += ",tb3.G0C399 as tb3_G0C399"
        strSelect += ",tb3.G0C400 as tb3_G0C400"
        strSelect += ",tb3.G0C401 as tb3_G0C401"
        strSelect += ",tb3.G0C402 as tb3_G0C402"
        strSelect += ",tb3.G0C403 as tb3_G0C403"
        strSelect += ",tb3.G0C415 as tb3_G0C415"
        strSelect += ",tb3.G0C416 as tb3_G0C416"
        strSelect += ",tb3.G0C417 as tb3_G0C417"
        strSelect += ",tb3.G0C418 as tb3_G0C418"
        strSelect += ",tb3.G0C419 as tb3_G0C419"
        strSelect += ",tb3.G0C587 as tb3_G0C587"
        strSelect += ",tb3.G0C588 as tb3_G0C588"
        strSelect += ",tb3.G0C589 as tb3_G0C589"
        strSelect += ",tb3.G0C590 as tb3_G0C590"
        strSelect += ",tb3.G0C591 as tb3_G0C591"
        strSelect += ",tb3.G0C592 as tb3_G0C592"
        ' tb4 breaks the tb2/tb3 grouping: G0C420 and G0C432 come after the two runs of five
        ' rather than at their start.
        strSelect += ",tb4.G0C421 as tb4_G0C421"
        strSelect += ",tb4.G0C422 as tb4_G0C422"
        strSelect += ",tb4.G0C423 as tb4_G0C423"
        strSelect += ",tb4.G0C424 as tb4_G0C424"
        strSelect += ",tb4.G0C425 as tb4_G0C425"
        strSelect += ",tb4.G0C433 as tb4_G0C433"
        strSelect += ",tb4.G0C434 as tb4_G0C434"
        strSelect += ",tb4.G0C435 as tb4_G0C435"
        strSelect += ",tb4.G0C436 as tb4_G0C436"
        strSelect += ",tb4.G0C437 as tb4_G0C437"
        strSelect += ",tb4.G0C420 as tb4_G0C420"
        strSelect += ",tb4.G0C432 as tb4_G0C432"
        strSelect += ",tb4.G0C593 as tb4_G0C593"
        strSelect += ",tb4.G0C594 as tb4_G0C594"
        strSelect += ",tb4.G0C595 as tb4_G0C595"
        strSelect += ",tb4.G0C596 as tb4_G0C596"
        ' tb5 supplies 28 columns: the run G0C559 to G0C580 in order, then G0C597 to G0C602.
        strSelect += ",tb5.G0C559 as tb5_G0C559"
        strSelect += ",tb5.G0C560 as tb5_G0C560"
        strSelect += ",tb5.G0C561 as tb5_G0C561"
        strSelect += ",tb5.G0C562 as tb5_G0C562"
        strSelect += ",tb5.G0C563 as tb5_G0C563"
        strSelect += ",tb5.G0C564 as tb5_G0C564"
        strSelect += ",tb5.G0C565 as tb5_G0C565"
        strSelect += ",tb5.G0C566 as tb5_G0C566"
        strSelect += ",tb5.G0C567 as tb5_G0C567"
        strSelect += ",tb5.G0C568 as tb5_G0C568"
        strSelect += ",tb5.G0C569 as tb5_G0C569"
        strSelect += ",tb5.G0C570 as tb5_G0C570"
        strSelect += ",tb5.G0C571 as tb5_G0C571"
        strSelect += ",tb5.G0C572 as tb5_G0C572"
        strSelect += ",tb5.G0C573 as tb5_G0C573"
        strSelect += ",tb5.G0C574 as tb5_G0C574"
        strSelect += ",tb5.G0C575 as tb5_G0C575"
        strSelect += ",tb5.G0C576 as tb5_G0C576"
        strSelect += ",tb5.G0C577 as tb5_G0C577"
        strSelect += ",tb5.G0C578 as tb5_G0C578"
        strSelect += ",tb5.G0C579 as tb5_G0C579"
        strSelect += ",tb5.G0C580 as tb5_G0C580"
        strSelect += ",tb5.G0C597 as tb5_G0C597"
        strSelect += ",tb5.G0C598 as tb5_G0C598"
        strSelect += ",tb5.G0C599 as tb5_G0C599"
        strSelect += ",tb5.G0C600 as tb5_G0C600"
        strSelect += ",tb5.G0C601 as tb5_G0C601"
        strSelect += ",tb5.G0C602 as tb5_G0C602"
        ' These lookups match GC0印61_Print's, with the same null results when the master or status
        ' row is missing.
        strSelect += ", hm1.TNM as hm1_TNM"
        strSelect += ", hm1.HNM as hm1_HNM"
        strSelect += ", tm1.TNM as tm1_TNM"
        strSelect += ", case when hm1.oldhcd > 0 then to_char(hm1.oldhcd,'FM000') else to_char(hm1.hcd,'FM000') end as hm1_hcd"
        strSelect += ", jm1.印刷F as jm1_印刷F"
        strSelect += ", jm1.ﾁｪｯｸ日付 as jm1_ﾁｪｯｸ日付"
        strSelect += ", to_char(jm1.ﾁｪｯｸ時間,'HH24:MI:SS') as jm1_ﾁｪｯｸ時間"



        ' Unlike GC0印61_Print, this report selects no author column.
        strSelect += ", gm1.GENGO as gm1_GENGO"
        strSelect += ", gm1.SDATE as gm1_SDATE"
        strSelect += ", gm2.GENGO as gm2_GENGO"
        strSelect += ", gm2.SDATE as gm2_SDATE"

        ' Each of the five monthly tables must hold a row for HCD 0 as well as the special
        ' numbers, or that insurer drops out through the inner joins.
        strSelect += " from GETUC0 as tb1"
        strSelect += " inner join GETUC02 as tb2 on tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD and tb1.TUKI =  tb2.TUKI"
        strSelect += " inner join GETUC03 as tb3 on tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD and tb1.TUKI =  tb3.TUKI"
        strSelect += " inner join GETUC04 as tb4 on tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD and tb1.TUKI =  tb4.TUKI"
        strSelect += " inner join GETUC05 as tb5 on tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD and tb1.TUKI =  tb5.TUKI"
        strSelect += " left join 保険者マスタ as hm1 on hm1.TCD = tb1.TCD and  hm1.HCD = tb1.HCD"
        ' As in GC0印61_Print, the prefecture name is joined on TCD alone.
        strSelect += " left join 都道府県ﾏｽﾀ as tm1 on tm1.TCD = tb1.TCD"
        ' Status is read from 状況県F and always from its HCD 0 row, so every insurer on this report
        ' shows the same prefecture-level print flag and check time. The exact-duplicate rule
        ' noted for GC0印61_Print applies here too.
        strSelect += " left join (select TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間 from 状況県F group by TUKI , TCD , HCD , DIV , 印刷F , ﾁｪｯｸ日付 , ﾁｪｯｸ時間) as jm1 on jm1.TUKI=tb1.TUKI and jm1.TCD=tb1.TCD and jm1.HCD=000 and jm1.DIV='G'"

        ' The era lookups are the same as in GC0印61_Print, with inclusive SDATE and EDATE bounds.
        strSelect += " left join GENGO as gm1 on gm1.SDATE <= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "' AND gm1.EDATE >= '" & gﾈﾝﾄﾞ.ToString("yyyyMMdd") & "'"
        strSelect += " left join GENGO as gm2 on gm2.SDATE <= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "' AND gm2.EDATE >= '" & gﾈﾝｹﾞﾂ.ToString("yyyyMMdd") & "'"


        ' The HCD 0 row sorts before the special numbers above 887. With gikbn1 = 0 and an insurer
        ' number from 1 to 887, nothing is printed.
        strSelect += "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "' " _
        & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
        & " and " & " (tb1.HCD = 000 or tb1.HCD>887) " _
        & " and " _
        & " (( " & gikbn1.ToString() & _
        " = 0 " & _
        " and " & " tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") " & _
        " or " & _
        " ( " & gikbn1.ToString() & "= 1 " & _
        " and  " & _
        " (select SEL from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) " & _
        " = 1))"
        strSelect += " order by tb1.tcd, tb1.hcd"
        strSelect += ";"
        Try
            ' The report name given here is what PrintExec receives, and the Catch prefixes the
            ' same name to any error.
            If PrintExec("GCS印52", strSelect) = True Then
                GCS印52_Print = True
            End If
        Catch ex As Exception
            ' Wrapping the error keeps the original as the inner exception, so its stack trace and
            ' type remain available to the caller.
            Throw New Exception("GCS印52" & ex.Message, ex)
        End Try
    End Function

#End Region

End Class
