' Rebuilds, for one year, one prefecture and one target code gikbn1, the monthly GETUF0 rows that
' hold the combined totals of every source row whose insurer maps to that code. It first calls
' cm.Data_Insert once for each month from gskbn1 through gskbn2. It then sums the listed G0F
' columns over the matching source rows, grouped by year, month and prefecture. Each month's sums
' are written back into the row whose hcd equals gikbn1. The select list and the update list must
' name the same columns with matching tb1_ aliases, because each update reads its values by alias
' from the grouped reader. All input comes from shared fields (gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gskbn1,
' gskbn2, gikbn1, gdiv) that must be set before the call, and the grouped read and every update
' run inside one transaction.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsSummGpig

#Region "集計処理月管理用再集計【合_GF合01】  2021.02.24"
    ''' <summary>
    ''' 集計処理月管理用再集計【合_GF合01】
    ''' </summary>
    Public Function 合_GF合01() As Boolean
        ' Declared outside the Try so the Finally block can dispose the reader whether the select
        ' succeeded, failed, or never ran.
        Dim rd As OdbcDataReader = Nothing
        ' Result flag that becomes True only after the commit; every failure path in the Catch
        ' rethrows, so a call that returns at all returns True.
        Dim re As Boolean = False

        Dim skbn1 As String
        Dim skbn2 As String

        Dim selstr As String
        Dim setstr As String
        Dim wherestr As String
        Dim sqlstr As String

        ' Working copies of the month range: skbn1 is advanced by the loop below, while the shared
        ' gskbn1 must stay at the start month because the WHERE clause built afterwards reads it
        ' again.
        skbn1 = gskbn1
        skbn2 = gskbn2

        ' Do...Loop Until tests after the body, so Data_Insert runs at least once even if the
        ' start month is already past the end month. For example, with a range of April to June it
        ' is called for April, May and June; the next step gives July, which compares greater than
        ' the end and stops the loop.
        Do
            ' Passes the year, the current month text, and the prefecture number, target code and
            ' gdiv, each converted to Integer. CInt on the ToString text throws if any of those
            ' values is not numeric. Because this call is outside the Try, such an error is
            ' neither prefixed with the method name nor followed by a rollback.
            cm.Data_Insert("GETUF0", gﾈﾝﾄﾞ, skbn1, CInt(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()), CInt(gikbn1.ToString), CInt(gdiv.ToString))
            ' DateAdd reads the month text, adds one calendar month and returns a Date, which is
            ' stored back into the String variable. The Until test then compares two strings, so
            ' the loop stops where intended only when this converted text orders the same way as
            ' gskbn2.
            skbn1 = DateAdd("m", 1, skbn1)
        Loop Until skbn1 > skbn2

        ' Source filter on the chosen year and prefecture; the year is quoted as text while the
        ' prefecture number is inserted unquoted as a number.
        wherestr = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' BETWEEN includes both ends and uses the shared gskbn1 and gskbn2, so it covers the same
        ' months the insert loop walked. The trailing "and" joins the subquery condition on the
        ' next line.
        wherestr += " and tb1.tuki between '" & gskbn1 & "' and '" & gskbn2 & "' and "
        ' Correlated subquery: a source row is kept only if 保険者マスタ, looked up by the row's own TCD
        ' and HCD, gives a NEWHCD equal to gikbn1, so several codes can be folded into one target.
        ' A row with no master entry yields NULL here and is dropped, because a comparison with
        ' NULL is never true. The subquery must return at most one row per TCD and HCD, or the
        ' database rejects the statement.
        wherestr += " (select NEWHCD from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) = " & gikbn1.ToString
        ' Year and prefecture are fixed by the filter, so grouping yields one row per month that
        ' has matching source rows. Months with no matching data produce no row, and their target
        ' row is left unchanged.
        wherestr += " group by nendo, tuki, tcd;"

        ' NENDO, TUKI and TCD come out under their own names for building each update's key, and
        ' every summed column gets a tb1_ alias, which is the name the update loop reads it by.
        selstr = "select "
        selstr &= " NENDO"
        selstr &= ",TUKI"
        selstr &= ",TCD"
        ' sum() adds each column over all source rows of the same month, so the stored figure is a
        ' total across every insurer mapped to gikbn1.
        selstr &= ",sum(G0F001) as tb1_G0F001"
        selstr &= ",sum(G0F002) as tb1_G0F002"
        selstr &= ",sum(G0F003) as tb1_G0F003"
        selstr &= ",sum(G0F004) as tb1_G0F004"
        selstr &= ",sum(G0F005) as tb1_G0F005"
        selstr &= ",sum(G0F006) as tb1_G0F006"
        selstr &= ",sum(G0F007) as tb1_G0F007"
        selstr &= ",sum(G0F008) as tb1_G0F008"
        selstr &= ",sum(G0F009) as tb1_G0F009"
        selstr &= ",sum(G0F010) as tb1_G0F010"
        selstr &= ",sum(G0F011) as tb1_G0F011"
        selstr &= ",sum(G0F012) as tb1_G0F012"
        selstr &= ",sum(G0F013) as tb1_G0F013"
        selstr &= ",sum(G0F014) as tb1_G0F014"
        selstr &= ",sum(G0F015) as tb1_G0F015"
        selstr &= ",sum(G0F016) as tb1_G0F016"
        selstr &= ",sum(G0F017) as tb1_G0F017"
        selstr &= ",sum(G0F018) as tb1_G0F018"
        selstr &= ",sum(G0F019) as tb1_G0F019"
        selstr &= ",sum(G0F020) as tb1_G0F020"
        selstr &= ",sum(G0F021) as tb1_G0F021"
        selstr &= ",sum(G0F022) as tb1_G0F022"
        selstr &= ",sum(G0F023) as tb1_G0F023"
        selstr &= ",sum(G0F024) as tb1_G0F024"
        selstr &= ",sum(G0F025) as tb1_G0F025"
        selstr &= ",sum(G0F026) as tb1_G0F026"
        selstr &= ",sum(G0F027) as tb1_G0F027"
        selstr &= ",sum(G0F028) as tb1_G0F028"
        selstr &= ",sum(G0F029) as tb1_G0F029"
        selstr &= ",sum(G0F030) as tb1_G0F030"
        selstr &= ",sum(G0F031) as tb1_G0F031"
        selstr &= ",sum(G0F032) as tb1_G0F032"
        selstr &= ",sum(G0F033) as tb1_G0F033"
        selstr &= ",sum(G0F034) as tb1_G0F034"
        selstr &= ",sum(G0F035) as tb1_G0F035"
        selstr &= ",sum(G0F036) as tb1_G0F036"
        selstr &= ",sum(G0F037) as tb1_G0F037"
        selstr &= ",sum(G0F038) as tb1_G0F038"
        selstr &= ",sum(G0F039) as tb1_G0F039"
        selstr &= ",sum(G0F040) as tb1_G0F040"
        selstr &= ",sum(G0F041) as tb1_G0F041"
        selstr &= ",sum(G0F042) as tb1_G0F042"
        selstr &= ",sum(G0F043) as tb1_G0F043"
        selstr &= ",sum(G0F044) as tb1_G0F044"
        selstr &= ",sum(G0F045) as tb1_G0F045"
        selstr &= ",sum(G0F046) as tb1_G0F046"
        selstr &= ",sum(G0F047) as tb1_G0F047"
        selstr &= ",sum(G0F048) as tb1_G0F048"
        selstr &= ",sum(G0F049) as tb1_G0F049"
        selstr &= ",sum(G0F050) as tb1_G0F050"
        selstr &= ",sum(G0F051) as tb1_G0F051"
        selstr &= ",sum(G0F052) as tb1_G0F052"
        selstr &= ",sum(G0F053) as tb1_G0F053"
        selstr &= ",sum(G0F054) as tb1_G0F054"
        selstr &= ",sum(G0F055) as tb1_G0F055"
        selstr &= ",sum(G0F056) as tb1_G0F056"
        selstr &= ",sum(G0F057) as tb1_G0F057"
        selstr &= ",sum(G0F058) as tb1_G0F058"
        selstr &= ",sum(G0F059) as tb1_G0F059"
        selstr &= ",sum(G0F060) as tb1_G0F060"
        selstr &= ",sum(G0F061) as tb1_G0F061"
        selstr &= ",sum(G0F062) as tb1_G0F062"
        selstr &= ",sum(G0F063) as tb1_G0F063"
        selstr &= ",sum(G0F064) as tb1_G0F064"
        selstr &= ",sum(G0F065) as tb1_G0F065"
        selstr &= ",sum(G0F066) as tb1_G0F066"
        selstr &= ",sum(G0F067) as tb1_G0F067"
        selstr &= ",sum(G0F068) as tb1_G0F068"
        selstr &= ",sum(G0F069) as tb1_G0F069"
        selstr &= ",sum(G0F070) as tb1_G0F070"
        selstr &= ",sum(G0F071) as tb1_G0F071"
        selstr &= ",sum(G0F072) as tb1_G0F072"
        selstr &= ",sum(G0F073) as tb1_G0F073"
        selstr &= ",sum(G0F074) as tb1_G0F074"
        selstr &= ",sum(G0F075) as tb1_G0F075"
        selstr &= ",sum(G0F076) as tb1_G0F076"
        selstr &= ",sum(G0F077) as tb1_G0F077"
        selstr &= ",sum(G0F078) as tb1_G0F078"
        selstr &= ",sum(G0F079) as tb1_G0F079"
        selstr &= ",sum(G0F080) as tb1_G0F080"
        selstr &= ",sum(G0F081) as tb1_G0F081"
        selstr &= ",sum(G0F082) as tb1_G0F082"
        selstr &= ",sum(G0F083) as tb1_G0F083"
        selstr &= ",sum(G0F084) as tb1_G0F084"
        selstr &= ",sum(G0F085) as tb1_G0F085"
        selstr &= ",sum(G0F086) as tb1_G0F086"
        selstr &= ",sum(G0F087) as tb1_G0F087"
        selstr &= ",sum(G0F088) as tb1_G0F088"
        selstr &= ",sum(G0F089) as tb1_G0F089"
        selstr &= ",sum(G0F090) as tb1_G0F090"
        selstr &= ",sum(G0F091) as tb1_G0F091"
        selstr &= ",sum(G0F092) as tb1_G0F092"
        selstr &= ",sum(G0F093) as tb1_G0F093"
        selstr &= ",sum(G0F094) as tb1_G0F094"
        selstr &= ",sum(G0F095) as tb1_G0F095"
        selstr &= ",sum(G0F096) as tb1_G0F096"
        selstr &= ",sum(G0F097) as tb1_G0F097"
        selstr &= ",sum(G0F098) as tb1_G0F098"
        selstr &= ",sum(G0F099) as tb1_G0F099"
        selstr &= ",sum(G0F100) as tb1_G0F100"
        selstr &= ",sum(G0F101) as tb1_G0F101"
        selstr &= ",sum(G0F102) as tb1_G0F102"
        selstr &= ",sum(G0F103) as tb1_G0F103"
        ' G0F104 to G0F107 are not in this list, so they are neither summed nor written, and the
        ' target row keeps whatever values it already holds in them.
        selstr &= ",sum(G0F108) as tb1_G0F108"
        selstr &= ",sum(G0F109) as tb1_G0F109"
        selstr &= ",sum(G0F110) as tb1_G0F110"
        selstr &= ",sum(G0F111) as tb1_G0F111"
        selstr &= ",sum(G0F112) as tb1_G0F112"
        selstr &= ",sum(G0F113) as tb1_G0F113"
        selstr &= ",sum(G0F114) as tb1_G0F114"
        selstr &= ",sum(G0F115) as tb1_G0F115"
        selstr &= ",sum(G0F116) as tb1_G0F116"
        selstr &= ",sum(G0F117) as tb1_G0F117"
        selstr &= ",sum(G0F118) as tb1_G0F118"
        selstr &= ",sum(G0F119) as tb1_G0F119"
        selstr &= ",sum(G0F120) as tb1_G0F120"
        selstr &= ",sum(G0F121) as tb1_G0F121"
        selstr &= ",sum(G0F122) as tb1_G0F122"
        selstr &= ",sum(G0F123) as tb1_G0F123"
        selstr &= ",sum(G0F124) as tb1_G0F124"
        selstr &= ",sum(G0F125) as tb1_G0F125"
        selstr &= ",sum(G0F126) as tb1_G0F126"
        selstr &= ",sum(G0F127) as tb1_G0F127"
        selstr &= ",sum(G0F128) as tb1_G0F128"
        selstr &= ",sum(G0F129) as tb1_G0F129"
        selstr &= ",sum(G0F130) as tb1_G0F130"
        selstr &= ",sum(G0F131) as tb1_G0F131"
        selstr &= ",sum(G0F132) as tb1_G0F132"
        selstr &= ",sum(G0F133) as tb1_G0F133"
        selstr &= ",sum(G0F134) as tb1_G0F134"
        selstr &= ",sum(G0F135) as tb1_G0F135"
        selstr &= ",sum(G0F136) as tb1_G0F136"
        selstr &= ",sum(G0F137) as tb1_G0F137"
        selstr &= ",sum(G0F138) as tb1_G0F138"
        selstr &= ",sum(G0F139) as tb1_G0F139"
        selstr &= ",sum(G0F140) as tb1_G0F140"
        selstr &= ",sum(G0F141) as tb1_G0F141"
        selstr &= ",sum(G0F142) as tb1_G0F142"
        selstr &= ",sum(G0F143) as tb1_G0F143"
        selstr &= ",sum(G0F144) as tb1_G0F144"
        selstr &= ",sum(G0F145) as tb1_G0F145"
        selstr &= ",sum(G0F146) as tb1_G0F146"
        selstr &= ",sum(G0F147) as tb1_G0F147"
        selstr &= ",sum(G0F148) as tb1_G0F148"
        selstr &= ",sum(G0F149) as tb1_G0F149"
        selstr &= ",sum(G0F150) as tb1_G0F150"
        selstr &= ",sum(G0F151) as tb1_G0F151"
        selstr &= ",sum(G0F152) as tb1_G0F152"
        selstr &= ",sum(G0F153) as tb1_G0F153"
        selstr &= ",sum(G0F154) as tb1_G0F154"
        selstr &= ",sum(G0F155) as tb1_G0F155"
        selstr &= ",sum(G0F156) as tb1_G0F156"
        selstr &= ",sum(G0F157) as tb1_G0F157"
        selstr &= ",sum(G0F158) as tb1_G0F158"
        selstr &= ",sum(G0F159) as tb1_G0F159"
        selstr &= ",sum(G0F160) as tb1_G0F160"
        selstr &= ",sum(G0F161) as tb1_G0F161"
        selstr &= ",sum(G0F162) as tb1_G0F162"
        selstr &= ",sum(G0F163) as tb1_G0F163"
        selstr &= ",sum(G0F164) as tb1_G0F164"
        selstr &= ",sum(G0F165) as tb1_G0F165"
        selstr &= ",sum(G0F166) as tb1_G0F166"
        selstr &= ",sum(G0F167) as tb1_G0F167"
        selstr &= ",sum(G0F168) as tb1_G0F168"
        selstr &= ",sum(G0F169) as tb1_G0F169"
        selstr &= ",sum(G0F170) as tb1_G0F170"
        selstr &= ",sum(G0F171) as tb1_G0F171"
        selstr &= ",sum(G0F172) as tb1_G0F172"
        selstr &= ",sum(G0F173) as tb1_G0F173"
        selstr &= ",sum(G0F174) as tb1_G0F174"
        selstr &= ",sum(G0F175) as tb1_G0F175"
        selstr &= ",sum(G0F176) as tb1_G0F176"
        selstr &= ",sum(G0F177) as tb1_G0F177"
        selstr &= ",sum(G0F178) as tb1_G0F178"
        selstr &= ",sum(G0F179) as tb1_G0F179"
        selstr &= ",sum(G0F180) as tb1_G0F180"
        selstr &= ",sum(G0F181) as tb1_G0F181"
        selstr &= ",sum(G0F182) as tb1_G0F182"
        selstr &= ",sum(G0F183) as tb1_G0F183"
        selstr &= ",sum(G0F184) as tb1_G0F184"
        selstr &= ",sum(G0F185) as tb1_G0F185"
        selstr &= ",sum(G0F186) as tb1_G0F186"
        selstr &= ",sum(G0F187) as tb1_G0F187"
        selstr &= ",sum(G0F188) as tb1_G0F188"
        selstr &= ",sum(G0F189) as tb1_G0F189"
        selstr &= ",sum(G0F190) as tb1_G0F190"
        selstr &= ",sum(G0F191) as tb1_G0F191"
        selstr &= ",sum(G0F192) as tb1_G0F192"
        selstr &= ",sum(G0F193) as tb1_G0F193"
        selstr &= ",sum(G0F194) as tb1_G0F194"
        selstr &= ",sum(G0F195) as tb1_G0F195"
        selstr &= ",sum(G0F196) as tb1_G0F196"
        selstr &= ",sum(G0F197) as tb1_G0F197"
        selstr &= ",sum(G0F198) as tb1_G0F198"
        selstr &= ",sum(G0F199) as tb1_G0F199"
        selstr &= ",sum(G0F200) as tb1_G0F200"
        selstr &= ",sum(G0F201) as tb1_G0F201"
        selstr &= ",sum(G0F202) as tb1_G0F202"
        selstr &= ",sum(G0F203) as tb1_G0F203"
        selstr &= ",sum(G0F204) as tb1_G0F204"
        selstr &= ",sum(G0F205) as tb1_G0F205"
        selstr &= ",sum(G0F206) as tb1_G0F206"
        selstr &= ",sum(G0F207) as tb1_G0F207"
        selstr &= ",sum(G0F208) as tb1_G0F208"
        selstr &= ",sum(G0F209) as tb1_G0F209"
        ' G0F210 is likewise left out of both lists and keeps its existing value in the target
        ' row.
        selstr &= ",sum(G0F211) as tb1_G0F211"
        selstr &= ",sum(G0F212) as tb1_G0F212"
        selstr &= ",sum(G0F213) as tb1_G0F213"
        selstr &= ",sum(G0F214) as tb1_G0F214"
        selstr &= ",sum(G0F215) as tb1_G0F215"
        selstr &= ",sum(G0F216) as tb1_G0F216"

        ' These sub-numbered columns and G0F387 to G0F392 are summed the same way, and each needs
        ' a matching assignment in the update list further down.
        selstr &= ",sum(G0F37801) as tb1_G0F37801"
        selstr &= ",sum(G0F37802) as tb1_G0F37802"
        selstr &= ",sum(G0F37803) as tb1_G0F37803"
        selstr &= ",sum(G0F38101) as tb1_G0F38101"
        selstr &= ",sum(G0F38102) as tb1_G0F38102"
        selstr &= ",sum(G0F38103) as tb1_G0F38103"
        selstr &= ",sum(G0F38401) as tb1_G0F38401"
        selstr &= ",sum(G0F38402) as tb1_G0F38402"
        selstr &= ",sum(G0F38403) as tb1_G0F38403"
        selstr &= ",sum(G0F387) as tb1_G0F387"
        selstr &= ",sum(G0F388) as tb1_G0F388"
        selstr &= ",sum(G0F389) as tb1_G0F389"
        selstr &= ",sum(G0F390) as tb1_G0F390"
        selstr &= ",sum(G0F391) as tb1_G0F391"
        selstr &= ",sum(G0F392) as tb1_G0F392"

        ' A column added here without an assignment below is summed but never stored. An
        ' assignment below without a column here fails when the reader is asked for an alias it
        ' does not have.
        selstr &= ",sum(G0F39301) as tb1_G0F39301"
        selstr &= ",sum(G0F39302) as tb1_G0F39302"
        selstr &= ",sum(G0F39303) as tb1_G0F39303"
        selstr &= ",sum(G0F39601) as tb1_G0F39601"
        selstr &= ",sum(G0F39602) as tb1_G0F39602"
        selstr &= ",sum(G0F39603) as tb1_G0F39603"
        selstr &= ",sum(G0F39901) as tb1_G0F39901"
        selstr &= ",sum(G0F39902) as tb1_G0F39902"
        selstr &= ",sum(G0F39903) as tb1_G0F39903"

        ' The alias tb1 is what the correlated subquery refers to, and the WHERE and GROUP BY
        ' text, closing semicolon included, completes the statement.
        selstr &= " from GETUF0 as tb1"
        selstr &= wherestr

        Try
            ' The transaction starts before the grouped read, so the read and all the monthly
            ' updates belong to the same unit of work.
            db.BeginTransaction()
            ' The grouped sums come back as a reader that stays open while each month's update is
            ' executed inside the loop.
            rd = db.ExecuteSql2(selstr, -1)

            ' With no rows, nothing is updated, but the commit below still runs and the method
            ' returns True.
            If rd.HasRows Then
                While rd.Read
                    ' wherestr is reused here as the key of the row to overwrite, and the year and
                    ' month are quoted as text, matching the source filter. The select produced
                    ' NENDO and TUKI in upper case; OdbcDataReader falls back to a
                    ' case-insensitive name match, so these lower-case names still resolve.
                    wherestr = " where nendo = '" & rd.Item("nendo") & "'"
                    wherestr &= " and tuki =  " & "'" & rd.Item("tuki") & "'"
                    ' tcd goes in unquoted as in the source filter.
                    wherestr &= " and tcd = " & rd.Item("tcd")
                    ' hcd comes from gikbn1 rather than the reader, because the grouped row
                    ' carries no hcd column. The target is the row whose hcd is gikbn1 itself, so
                    ' one row per month receives the totals. If that row does not exist, the
                    ' update changes nothing.
                    wherestr &= " and hcd = " & gikbn1.ToString()

                    ' Each grouped row becomes one UPDATE, built fresh on every iteration, that
                    ' assigns every summed column.
                    setstr = "update GETUF0 set "

                    ' Each sum is appended in the reader value's default text form, so the value
                    ' written is what the grouped select returned for that month. For example, if
                    ' a month's source rows hold 3, 5 and 2 in G0F001, the target row's G0F001 is
                    ' set to 10.
                    setstr &= " G0F001 = " & rd.Item("tb1_G0F001")
                    setstr &= ",G0F002 = " & rd.Item("tb1_G0F002")
                    setstr &= ",G0F003 = " & rd.Item("tb1_G0F003")
                    setstr &= ",G0F004 = " & rd.Item("tb1_G0F004")
                    setstr &= ",G0F005 = " & rd.Item("tb1_G0F005")
                    setstr &= ",G0F006 = " & rd.Item("tb1_G0F006")
                    setstr &= ",G0F007 = " & rd.Item("tb1_G0F007")
                    setstr &= ",G0F008 = " & rd.Item("tb1_G0F008")
                    setstr &= ",G0F009 = " & rd.Item("tb1_G0F009")
                    setstr &= ",G0F010 = " & rd.Item("tb1_G0F010")

                    setstr &= ",G0F011 = " & rd.Item("tb1_G0F011")
                    setstr &= ",G0F012 = " & rd.Item("tb1_G0F012")
                    setstr &= ",G0F013 = " & rd.Item("tb1_G0F013")
                    setstr &= ",G0F014 = " & rd.Item("tb1_G0F014")
                    setstr &= ",G0F015 = " & rd.Item("tb1_G0F015")
                    setstr &= ",G0F016 = " & rd.Item("tb1_G0F016")
                    setstr &= ",G0F017 = " & rd.Item("tb1_G0F017")
                    setstr &= ",G0F018 = " & rd.Item("tb1_G0F018")
                    setstr &= ",G0F019 = " & rd.Item("tb1_G0F019")
                    setstr &= ",G0F020 = " & rd.Item("tb1_G0F020")

                    setstr &= ",G0F021 = " & rd.Item("tb1_G0F021")
                    setstr &= ",G0F022 = " & rd.Item("tb1_G0F022")
                    setstr &= ",G0F023 = " & rd.Item("tb1_G0F023")
                    setstr &= ",G0F024 = " & rd.Item("tb1_G0F024")
                    setstr &= ",G0F025 = " & rd.Item("tb1_G0F025")
                    setstr &= ",G0F026 = " & rd.Item("tb1_G0F026")
                    setstr &= ",G0F027 = " & rd.Item("tb1_G0F027")
                    setstr &= ",G0F028 = " & rd.Item("tb1_G0F028")
                    setstr &= ",G0F029 = " & rd.Item("tb1_G0F029")
                    setstr &= ",G0F030 = " & rd.Item("tb1_G0F030")

                    setstr &= ",G0F031 = " & rd.Item("tb1_G0F031")
                    setstr &= ",G0F032 = " & rd.Item("tb1_G0F032")
                    setstr &= ",G0F033 = " & rd.Item("tb1_G0F033")
                    setstr &= ",G0F034 = " & rd.Item("tb1_G0F034")
                    setstr &= ",G0F035 = " & rd.Item("tb1_G0F035")
                    setstr &= ",G0F036 = " & rd.Item("tb1_G0F036")
                    setstr &= ",G0F037 = " & rd.Item("tb1_G0F037")
                    setstr &= ",G0F038 = " & rd.Item("tb1_G0F038")
                    setstr &= ",G0F039 = " & rd.Item("tb1_G0F039")
                    setstr &= ",G0F040 = " & rd.Item("tb1_G0F040")

                    setstr &= ",G0F041 = " & rd.Item("tb1_G0F041")
                    setstr &= ",G0F042 = " & rd.Item("tb1_G0F042")
                    setstr &= ",G0F043 = " & rd.Item("tb1_G0F043")
                    setstr &= ",G0F044 = " & rd.Item("tb1_G0F044")
                    setstr &= ",G0F045 = " & rd.Item("tb1_G0F045")
                    setstr &= ",G0F046 = " & rd.Item("tb1_G0F046")
                    setstr &= ",G0F047 = " & rd.Item("tb1_G0F047")
                    setstr &= ",G0F048 = " & rd.Item("tb1_G0F048")
                    setstr &= ",G0F049 = " & rd.Item("tb1_G0F049")
                    setstr &= ",G0F050 = " & rd.Item("tb1_G0F050")

                    setstr &= ",G0F051 = " & rd.Item("tb1_G0F051")
                    setstr &= ",G0F052 = " & rd.Item("tb1_G0F052")
                    setstr &= ",G0F053 = " & rd.Item("tb1_G0F053")
                    setstr &= ",G0F054 = " & rd.Item("tb1_G0F054")
                    setstr &= ",G0F055 = " & rd.Item("tb1_G0F055")
                    setstr &= ",G0F056 = " & rd.Item("tb1_G0F056")
                    setstr &= ",G0F057 = " & rd.Item("tb1_G0F057")
                    setstr &= ",G0F058 = " & rd.Item("tb1_G0F058")
                    setstr &= ",G0F059 = " & rd.Item("tb1_G0F059")
                    setstr &= ",G0F060 = " & rd.Item("tb1_G0F060")

                    setstr &= ",G0F061 = " & rd.Item("tb1_G0F061")
                    setstr &= ",G0F062 = " & rd.Item("tb1_G0F062")
                    setstr &= ",G0F063 = " & rd.Item("tb1_G0F063")
                    setstr &= ",G0F064 = " & rd.Item("tb1_G0F064")
                    setstr &= ",G0F065 = " & rd.Item("tb1_G0F065")
                    setstr &= ",G0F066 = " & rd.Item("tb1_G0F066")
                    setstr &= ",G0F067 = " & rd.Item("tb1_G0F067")
                    setstr &= ",G0F068 = " & rd.Item("tb1_G0F068")
                    setstr &= ",G0F069 = " & rd.Item("tb1_G0F069")
                    setstr &= ",G0F070 = " & rd.Item("tb1_G0F070")

                    setstr &= ",G0F071 = " & rd.Item("tb1_G0F071")
                    setstr &= ",G0F072 = " & rd.Item("tb1_G0F072")
                    setstr &= ",G0F073 = " & rd.Item("tb1_G0F073")
                    setstr &= ",G0F074 = " & rd.Item("tb1_G0F074")
                    setstr &= ",G0F075 = " & rd.Item("tb1_G0F075")
                    setstr &= ",G0F076 = " & rd.Item("tb1_G0F076")
                    setstr &= ",G0F077 = " & rd.Item("tb1_G0F077")
                    setstr &= ",G0F078 = " & rd.Item("tb1_G0F078")
                    setstr &= ",G0F079 = " & rd.Item("tb1_G0F079")
                    setstr &= ",G0F080 = " & rd.Item("tb1_G0F080")

                    setstr &= ",G0F081 = " & rd.Item("tb1_G0F081")
                    setstr &= ",G0F082 = " & rd.Item("tb1_G0F082")
                    setstr &= ",G0F083 = " & rd.Item("tb1_G0F083")
                    setstr &= ",G0F084 = " & rd.Item("tb1_G0F084")
                    setstr &= ",G0F085 = " & rd.Item("tb1_G0F085")
                    setstr &= ",G0F086 = " & rd.Item("tb1_G0F086")
                    setstr &= ",G0F087 = " & rd.Item("tb1_G0F087")
                    setstr &= ",G0F088 = " & rd.Item("tb1_G0F088")
                    setstr &= ",G0F089 = " & rd.Item("tb1_G0F089")
                    setstr &= ",G0F090 = " & rd.Item("tb1_G0F090")

                    setstr &= ",G0F091 = " & rd.Item("tb1_G0F091")
                    setstr &= ",G0F092 = " & rd.Item("tb1_G0F092")
                    setstr &= ",G0F093 = " & rd.Item("tb1_G0F093")
                    setstr &= ",G0F094 = " & rd.Item("tb1_G0F094")
                    setstr &= ",G0F095 = " & rd.Item("tb1_G0F095")
                    setstr &= ",G0F096 = " & rd.Item("tb1_G0F096")
                    setstr &= ",G0F097 = " & rd.Item("tb1_G0F097")
                    setstr &= ",G0F098 = " & rd.Item("tb1_G0F098")
                    setstr &= ",G0F099 = " & rd.Item("tb1_G0F099")
                    setstr &= ",G0F100 = " & rd.Item("tb1_G0F100")

                    setstr &= ",G0F101 = " & rd.Item("tb1_G0F101")
                    setstr &= ",G0F102 = " & rd.Item("tb1_G0F102")
                    setstr &= ",G0F103 = " & rd.Item("tb1_G0F103")
                    ' Same gap as in the select: there is no assignment for G0F104 to G0F107.
                    setstr &= ",G0F108 = " & rd.Item("tb1_G0F108")
                    setstr &= ",G0F109 = " & rd.Item("tb1_G0F109")
                    setstr &= ",G0F110 = " & rd.Item("tb1_G0F110")
                    setstr &= ",G0F111 = " & rd.Item("tb1_G0F111")
                    setstr &= ",G0F112 = " & rd.Item("tb1_G0F112")
                    setstr &= ",G0F113 = " & rd.Item("tb1_G0F113")
                    setstr &= ",G0F114 = " & rd.Item("tb1_G0F114")

                    setstr &= ",G0F115 = " & rd.Item("tb1_G0F115")
                    setstr &= ",G0F116 = " & rd.Item("tb1_G0F116")
                    setstr &= ",G0F117 = " & rd.Item("tb1_G0F117")
                    setstr &= ",G0F118 = " & rd.Item("tb1_G0F118")
                    setstr &= ",G0F119 = " & rd.Item("tb1_G0F119")
                    setstr &= ",G0F120 = " & rd.Item("tb1_G0F120")
                    setstr &= ",G0F121 = " & rd.Item("tb1_G0F121")
                    setstr &= ",G0F122 = " & rd.Item("tb1_G0F122")
                    setstr &= ",G0F123 = " & rd.Item("tb1_G0F123")
                    setstr &= ",G0F124 = " & rd.Item("tb1_G0F124")

                    setstr &= ",G0F125 = " & rd.Item("tb1_G0F125")
                    setstr &= ",G0F126 = " & rd.Item("tb1_G0F126")
                    setstr &= ",G0F127 = " & rd.Item("tb1_G0F127")
                    setstr &= ",G0F128 = " & rd.Item("tb1_G0F128")
                    setstr &= ",G0F129 = " & rd.Item("tb1_G0F129")
                    setstr &= ",G0F130 = " & rd.Item("tb1_G0F130")
                    setstr &= ",G0F131 = " & rd.Item("tb1_G0F131")
                    setstr &= ",G0F132 = " & rd.Item("tb1_G0F132")
                    setstr &= ",G0F133 = " & rd.Item("tb1_G0F133")
                    setstr &= ",G0F134 = " & rd.Item("tb1_G0F134")

                    setstr &= ",G0F135 = " & rd.Item("tb1_G0F135")
                    setstr &= ",G0F136 = " & rd.Item("tb1_G0F136")
                    setstr &= ",G0F137 = " & rd.Item("tb1_G0F137")
                    setstr &= ",G0F138 = " & rd.Item("tb1_G0F138")
                    setstr &= ",G0F139 = " & rd.Item("tb1_G0F139")
                    setstr &= ",G0F140 = " & rd.Item("tb1_G0F140")
                    setstr &= ",G0F141 = " & rd.Item("tb1_G0F141")
                    setstr &= ",G0F142 = " & rd.Item("tb1_G0F142")
                    setstr &= ",G0F143 = " & rd.Item("tb1_G0F143")
                    setstr &= ",G0F144 = " & rd.Item("tb1_G0F144")

                    setstr &= ",G0F145 = " & rd.Item("tb1_G0F145")
                    setstr &= ",G0F146 = " & rd.Item("tb1_G0F146")
                    setstr &= ",G0F147 = " & rd.Item("tb1_G0F147")
                    setstr &= ",G0F148 = " & rd.Item("tb1_G0F148")
                    setstr &= ",G0F149 = " & rd.Item("tb1_G0F149")
                    setstr &= ",G0F150 = " & rd.Item("tb1_G0F150")
                    setstr &= ",G0F151 = " & rd.Item("tb1_G0F151")
                    setstr &= ",G0F152 = " & rd.Item("tb1_G0F152")
                    setstr &= ",G0F153 = " & rd.Item("tb1_G0F153")
                    setstr &= ",G0F154 = " & rd.Item("tb1_G0F154")

                    setstr &= ",G0F155 = " & rd.Item("tb1_G0F155")
                    setstr &= ",G0F156 = " & rd.Item("tb1_G0F156")
                    setstr &= ",G0F157 = " & rd.Item("tb1_G0F157")
                    setstr &= ",G0F158 = " & rd.Item("tb1_G0F158")
                    setstr &= ",G0F159 = " & rd.Item("tb1_G0F159")
                    setstr &= ",G0F160 = " & rd.Item("tb1_G0F160")
                    setstr &= ",G0F161 = " & rd.Item("tb1_G0F161")
                    setstr &= ",G0F162 = " & rd.Item("tb1_G0F162")
                    setstr &= ",G0F163 = " & rd.Item("tb1_G0F163")
                    setstr &= ",G0F164 = " & rd.Item("tb1_G0F164")

                    setstr &= ",G0F165 = " & rd.Item("tb1_G0F165")
                    setstr &= ",G0F166 = " & rd.Item("tb1_G0F166")
                    setstr &= ",G0F167 = " & rd.Item("tb1_G0F167")
                    setstr &= ",G0F168 = " & rd.Item("tb1_G0F168")
                    setstr &= ",G0F169 = " & rd.Item("tb1_G0F169")
                    setstr &= ",G0F170 = " & rd.Item("tb1_G0F170")
                    setstr &= ",G0F171 = " & rd.Item("tb1_G0F171")
                    setstr &= ",G0F172 = " & rd.Item("tb1_G0F172")
                    setstr &= ",G0F173 = " & rd.Item("tb1_G0F173")
                    setstr &= ",G0F174 = " & rd.Item("tb1_G0F174")

                    setstr &= ",G0F175 = " & rd.Item("tb1_G0F175")
                    setstr &= ",G0F176 = " & rd.Item("tb1_G0F176")
                    setstr &= ",G0F177 = " & rd.Item("tb1_G0F177")
                    setstr &= ",G0F178 = " & rd.Item("tb1_G0F178")
                    setstr &= ",G0F179 = " & rd.Item("tb1_G0F179")
                    setstr &= ",G0F180 = " & rd.Item("tb1_G0F180")
                    setstr &= ",G0F181 = " & rd.Item("tb1_G0F181")
                    setstr &= ",G0F182 = " & rd.Item("tb1_G0F182")
                    setstr &= ",G0F183 = " & rd.Item("tb1_G0F183")
                    setstr &= ",G0F184 = " & rd.Item("tb1_G0F184")

                    setstr &= ",G0F185 = " & rd.Item("tb1_G0F185")
                    setstr &= ",G0F186 = " & rd.Item("tb1_G0F186")
                    setstr &= ",G0F187 = " & rd.Item("tb1_G0F187")
                    setstr &= ",G0F188 = " & rd.Item("tb1_G0F188")
                    setstr &= ",G0F189 = " & rd.Item("tb1_G0F189")
                    setstr &= ",G0F190 = " & rd.Item("tb1_G0F190")
                    setstr &= ",G0F191 = " & rd.Item("tb1_G0F191")
                    setstr &= ",G0F192 = " & rd.Item("tb1_G0F192")
                    setstr &= ",G0F193 = " & rd.Item("tb1_G0F193")
                    setstr &= ",G0F194 = " & rd.Item("tb1_G0F194")

                    setstr &= ",G0F195 = " & rd.Item("tb1_G0F195")
                    setstr &= ",G0F196 = " & rd.Item("tb1_G0F196")
                    setstr &= ",G0F197 = " & rd.Item("tb1_G0F197")
                    setstr &= ",G0F198 = " & rd.Item("tb1_G0F198")
                    setstr &= ",G0F199 = " & rd.Item("tb1_G0F199")
                    setstr &= ",G0F200 = " & rd.Item("tb1_G0F200")
                    setstr &= ",G0F201 = " & rd.Item("tb1_G0F201")
                    setstr &= ",G0F202 = " & rd.Item("tb1_G0F202")
                    setstr &= ",G0F203 = " & rd.Item("tb1_G0F203")
                    setstr &= ",G0F204 = " & rd.Item("tb1_G0F204")

                    setstr &= ",G0F205 = " & rd.Item("tb1_G0F205")
                    setstr &= ",G0F206 = " & rd.Item("tb1_G0F206")
                    setstr &= ",G0F207 = " & rd.Item("tb1_G0F207")
                    setstr &= ",G0F208 = " & rd.Item("tb1_G0F208")
                    setstr &= ",G0F209 = " & rd.Item("tb1_G0F209")
                    ' No assignment for G0F210, matching its absence from the select.
                    setstr &= ",G0F211 = " & rd.Item("tb1_G0F211")
                    setstr &= ",G0F212 = " & rd.Item("tb1_G0F212")
                    setstr &= ",G0F213 = " & rd.Item("tb1_G0F213")
                    setstr &= ",G0F214 = " & rd.Item("tb1_G0F214")
                    setstr &= ",G0F215 = " & rd.Item("tb1_G0F215")
                    setstr &= ",G0F216 = " & rd.Item("tb1_G0F216")

                    '2022.10.03 ADD
                    setstr &= ",G0F37801 = " & rd.Item("tb1_G0F37801")
                    ' These assignments mirror the select list. Their order does not matter; only
                    ' each column name and its tb1_ alias must agree.
                    setstr &= ",G0F37802 = " & rd.Item("tb1_G0F37802")
                    setstr &= ",G0F37803 = " & rd.Item("tb1_G0F37803")
                    setstr &= ",G0F38101 = " & rd.Item("tb1_G0F38101")
                    setstr &= ",G0F38102 = " & rd.Item("tb1_G0F38102")
                    setstr &= ",G0F38103 = " & rd.Item("tb1_G0F38103")
                    setstr &= ",G0F38401 = " & rd.Item("tb1_G0F38401")
                    setstr &= ",G0F38402 = " & rd.Item("tb1_G0F38402")
                    setstr &= ",G0F38403 = " & rd.Item("tb1_G0F38403")
                    setstr &= ",G0F387 = " & rd.Item("tb1_G0F387")
                    setstr &= ",G0F388 = " & rd.Item("tb1_G0F388")
                    setstr &= ",G0F389 = " & rd.Item("tb1_G0F389")
                    setstr &= ",G0F390 = " & rd.Item("tb1_G0F390")
                    setstr &= ",G0F391 = " & rd.Item("tb1_G0F391")
                    setstr &= ",G0F392 = " & rd.Item("tb1_G0F392")

                    '2023.03.09 ADD
                    setstr &= ",G0F39301 = " & rd.Item("tb1_G0F39301")
                    ' Last group, mirroring the final nine columns of the select.
                    setstr &= ",G0F39302 = " & rd.Item("tb1_G0F39302")
                    setstr &= ",G0F39303 = " & rd.Item("tb1_G0F39303")
                    setstr &= ",G0F39601 = " & rd.Item("tb1_G0F39601")
                    setstr &= ",G0F39602 = " & rd.Item("tb1_G0F39602")
                    setstr &= ",G0F39603 = " & rd.Item("tb1_G0F39603")
                    setstr &= ",G0F39901 = " & rd.Item("tb1_G0F39901")
                    setstr &= ",G0F39902 = " & rd.Item("tb1_G0F39902")
                    setstr &= ",G0F39903 = " & rd.Item("tb1_G0F39903")

                    ' The key built for this month closes the statement; without it, every GETUF0
                    ' row would be overwritten with this month's sums.
                    setstr &= wherestr

                    ' Each month's update runs as soon as it is built, inside the open
                    ' transaction.
                    db.ExecuteSql(setstr, -1)

                End While

            End If

            ' The commit happens only after every grouped row has been written.
            db.CommitTransaction()
            re = True

        Catch ex As Exception
            ' A rollback is issued here only when the shared ConFlg flag is set.
            If ConFlg Then
                db.RollbackTransaction()
            End If
            ' The original error is kept as the inner exception, and its message is prefixed with
            ' the method name so the caller can tell which summary step failed. Because this
            ' always throws, the method never returns False.
            Throw New Exception("合_GF合01 " & ex.Message, ex)

        Finally
            ' The reader is still Nothing if BeginTransaction or the select failed, hence the
            ' check before Dispose, which runs on both success and failure.
            If rd IsNot Nothing Then
                rd.Dispose()
            End If

        End Try

        Return re

    End Function
#End Region


End Class
