' Totals monthly GETUD0 figures across every hcd whose 保険者マスタ entry has NEWHCD equal to gikbn1,
' and writes those totals into the GETUD0 row whose hcd is gikbn1 itself. First, one
' cm.Data_Insert call is made for each month from gskbn1 to gskbn2, outside any transaction
' handling. Then a single grouped query sums the G0D columns per nendo, tuki and tcd. Inside one
' transaction, each result row becomes an UPDATE aimed at hcd = gikbn1 for the same nendo, tuki
' and tcd. The method relies on shared values set elsewhere (gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gikbn1,
' gskbn1, gskbn2, gdiv, ConFlg) and on the cm and db objects, and it either returns True or
' throws.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsSummGpig

    '集計結果作成の際、合算合_GD合の作成

#Region "集計作成 GD合"
    ''' <summary>
    ''' 統括の作成
    ''' </summary>
    ''' <returns></returns>
    Public Function 合_GD合() As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever returned a
        ' reader; if BeginTransaction or ExecuteSql2 throws first, there is nothing to dispose.
        Dim dataReader As OdbcDataReader = Nothing
        ' Stays False until every update and the commit have run; because the Catch block always
        ' rethrows, False is never actually returned to a caller.
        Dim result As Boolean = False
        ' strWHERE and strSELECT are built separately and joined once into strSQL, the single
        ' aggregate query whose rows drive all the updates.
        Dim strWHERE, strSQL, strSELECT As String
        ' Rebuilt from scratch on every pass through the read loop, so each UPDATE targets only
        ' the month of the row just read.
        Dim strWHERE2 As String
        ' Holds the SET part of one UPDATE; like strWHERE2 it is reassigned from its first line on
        ' each row, so nothing carries over between months.
        Dim strSQLu1 As String


        'SQLコマンド
        Dim UpDateSQL As String

        ' Working copy: StartDate is advanced by the month loop, so gskbn1 itself stays untouched
        ' and can still bound the month range in the WHERE clause built afterwards.
        Dim StartDate As String = gskbn1
        ' Only read by the loop test. The loop runs before the Try block, so an exception from
        ' cm.Data_Insert leaves this method without the rollback and without the 合_GD合 prefix on
        ' the message.
        Dim EndDate As String = gskbn2


        'カレントのｷｰが保険者の場合は　単年度を連続して作成
        Do

            '保険事業全期間の取得ｺﾏﾝﾄﾞの設定
            cm.Data_Insert("GETUD0",
                           gﾈﾝﾄﾞ,
                           StartDate,
                           gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString,
                           gikbn1.ToString,
                           gdiv.ToString)


            ' With Option Strict Off, DateAdd converts the string to a Date and adds one month,
            ' and the Date is converted back to a string in the current culture's format, so only
            ' the first Data_Insert call receives gskbn1 exactly as given. The Loop Until test
            ' compares strings, following the text order of the two values, and since the test
            ' sits at the bottom the body runs at least once, even when gskbn1 is already later
            ' than gskbn2.
            StartDate = DateAdd("m", 1, StartDate)

        Loop Until (StartDate > EndDate)



        'WHERE文生成
        strWHERE = " where tb1.nendo = '" & gﾈﾝﾄﾞ & "' and tb1.tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' Uses the original gskbn1 and gskbn2, quoted, with BETWEEN, so both end months are
        ' included; the line ends in " and " so the next line's condition is joined to it.
        strWHERE = strWHERE & " and tb1.tuki between '" & gskbn1 & "' and '" & gskbn2 & "' and "
        ' Correlated subquery: for each GETUD0 row it looks up NEWHCD of the 保険者マスタ entry with the
        ' same TCD and HCD and keeps the row only when that equals gikbn1. A row with no master
        ' entry yields NULL and drops out, and the subquery expects at most one master entry per
        ' TCD and HCD. Whether the gikbn1 row's own current values feed its total depends on
        ' whether its master entry also maps to gikbn1.
        strWHERE = strWHERE & " (select NEWHCD from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) = " & gikbn1.ToString
        ' The grouping must follow every WHERE condition, so it is appended last. Since nendo and
        ' tcd are already fixed by the filter, each group is one tuki: a range covering three
        ' months that all have matching rows yields three result rows and so three updates.
        strWHERE = strWHERE & " group by nendo, tuki, tcd;"


        'SELECT文生成
        strSELECT = "select "
        ' The grouping keys are selected as plain columns so that each result row carries the
        ' nendo, tuki and tcd that the per-row UPDATE condition is built from.
        strSELECT = strSELECT & " NENDO"
        ' Read back as "tuki" in the loop and quoted there, as the filter above treats it as text.
        strSELECT = strSELECT & ",TUKI"
        ' Read back as "tcd" in the loop and written unquoted there, matching the unquoted
        ' comparison in strWHERE.
        strSELECT = strSELECT & ",TCD"


        ' Each summed column gets a tb1_ alias, and the update loop reads the sums back by exactly
        ' these names; a column added, dropped or renamed here must be changed the same way in the
        ' SET list, or the reader lookup for that name fails.
        strSELECT = strSELECT & ",sum(G0D001) as tb1_G0D001"
        strSELECT = strSELECT & ",sum(G0D002) as tb1_G0D002"
        strSELECT = strSELECT & ",sum(G0D003) as tb1_G0D003"
        strSELECT = strSELECT & ",sum(G0D004) as tb1_G0D004"
        strSELECT = strSELECT & ",sum(G0D005) as tb1_G0D005"
        strSELECT = strSELECT & ",sum(G0D006) as tb1_G0D006"
        strSELECT = strSELECT & ",sum(G0D007) as tb1_G0D007"
        strSELECT = strSELECT & ",sum(G0D008) as tb1_G0D008"
        strSELECT = strSELECT & ",sum(G0D009) as tb1_G0D009"
        ' The numbering skips G0D010 here, and later G0D015, G0D020, G0D054 and G0D055; those
        ' columns are neither summed nor set, so the target row keeps whatever values they already
        ' hold.
        strSELECT = strSELECT & ",sum(G0D011) as tb1_G0D011"
        strSELECT = strSELECT & ",sum(G0D012) as tb1_G0D012"
        strSELECT = strSELECT & ",sum(G0D013) as tb1_G0D013"
        strSELECT = strSELECT & ",sum(G0D014) as tb1_G0D014"
        strSELECT = strSELECT & ",sum(G0D016) as tb1_G0D016"
        strSELECT = strSELECT & ",sum(G0D017) as tb1_G0D017"
        strSELECT = strSELECT & ",sum(G0D018) as tb1_G0D018"
        strSELECT = strSELECT & ",sum(G0D019) as tb1_G0D019"
        strSELECT = strSELECT & ",sum(G0D021) as tb1_G0D021"
        strSELECT = strSELECT & ",sum(G0D022) as tb1_G0D022"
        strSELECT = strSELECT & ",sum(G0D023) as tb1_G0D023"
        strSELECT = strSELECT & ",sum(G0D024) as tb1_G0D024"
        strSELECT = strSELECT & ",sum(G0D025) as tb1_G0D025"
        strSELECT = strSELECT & ",sum(G0D026) as tb1_G0D026"
        strSELECT = strSELECT & ",sum(G0D027) as tb1_G0D027"
        strSELECT = strSELECT & ",sum(G0D028) as tb1_G0D028"
        strSELECT = strSELECT & ",sum(G0D029) as tb1_G0D029"
        strSELECT = strSELECT & ",sum(G0D030) as tb1_G0D030"
        strSELECT = strSELECT & ",sum(G0D031) as tb1_G0D031"
        strSELECT = strSELECT & ",sum(G0D032) as tb1_G0D032"
        strSELECT = strSELECT & ",sum(G0D033) as tb1_G0D033"
        strSELECT = strSELECT & ",sum(G0D034) as tb1_G0D034"
        strSELECT = strSELECT & ",sum(G0D035) as tb1_G0D035"
        strSELECT = strSELECT & ",sum(G0D036) as tb1_G0D036"
        strSELECT = strSELECT & ",sum(G0D037) as tb1_G0D037"
        strSELECT = strSELECT & ",sum(G0D038) as tb1_G0D038"
        strSELECT = strSELECT & ",sum(G0D039) as tb1_G0D039"
        strSELECT = strSELECT & ",sum(G0D040) as tb1_G0D040"
        strSELECT = strSELECT & ",sum(G0D041) as tb1_G0D041"
        strSELECT = strSELECT & ",sum(G0D042) as tb1_G0D042"
        strSELECT = strSELECT & ",sum(G0D043) as tb1_G0D043"
        strSELECT = strSELECT & ",sum(G0D044) as tb1_G0D044"
        strSELECT = strSELECT & ",sum(G0D045) as tb1_G0D045"
        strSELECT = strSELECT & ",sum(G0D046) as tb1_G0D046"
        strSELECT = strSELECT & ",sum(G0D047) as tb1_G0D047"
        strSELECT = strSELECT & ",sum(G0D048) as tb1_G0D048"
        strSELECT = strSELECT & ",sum(G0D049) as tb1_G0D049"
        strSELECT = strSELECT & ",sum(G0D050) as tb1_G0D050"
        strSELECT = strSELECT & ",sum(G0D051) as tb1_G0D051"
        strSELECT = strSELECT & ",sum(G0D052) as tb1_G0D052"
        strSELECT = strSELECT & ",sum(G0D053) as tb1_G0D053"
        ' G0D054 and G0D055 are the gap in this list; the SET list below skips the same two.
        strSELECT = strSELECT & ",sum(G0D056) as tb1_G0D056"
        strSELECT = strSELECT & ",sum(G0D057) as tb1_G0D057"
        strSELECT = strSELECT & ",sum(G0D058) as tb1_G0D058"
        strSELECT = strSELECT & ",sum(G0D059) as tb1_G0D059"
        strSELECT = strSELECT & ",sum(G0D060) as tb1_G0D060"
        strSELECT = strSELECT & ",sum(G0D061) as tb1_G0D061"
        strSELECT = strSELECT & ",sum(G0D062) as tb1_G0D062"
        strSELECT = strSELECT & ",sum(G0D063) as tb1_G0D063"
        strSELECT = strSELECT & ",sum(G0D064) as tb1_G0D064"
        strSELECT = strSELECT & ",sum(G0D065) as tb1_G0D065"
        strSELECT = strSELECT & ",sum(G0D066) as tb1_G0D066"
        strSELECT = strSELECT & ",sum(G0D067) as tb1_G0D067"
        strSELECT = strSELECT & ",sum(G0D068) as tb1_G0D068"
        strSELECT = strSELECT & ",sum(G0D069) as tb1_G0D069"
        strSELECT = strSELECT & ",sum(G0D070) as tb1_G0D070"
        strSELECT = strSELECT & ",sum(G0D071) as tb1_G0D071"
        strSELECT = strSELECT & ",sum(G0D072) as tb1_G0D072"
        strSELECT = strSELECT & ",sum(G0D073) as tb1_G0D073"
        strSELECT = strSELECT & ",sum(G0D074) as tb1_G0D074"
        strSELECT = strSELECT & ",sum(G0D075) as tb1_G0D075"
        strSELECT = strSELECT & ",sum(G0D076) as tb1_G0D076"
        strSELECT = strSELECT & ",sum(G0D077) as tb1_G0D077"
        strSELECT = strSELECT & ",sum(G0D078) as tb1_G0D078"
        strSELECT = strSELECT & ",sum(G0D079) as tb1_G0D079"
        strSELECT = strSELECT & ",sum(G0D080) as tb1_G0D080"
        strSELECT = strSELECT & ",sum(G0D081) as tb1_G0D081"
        strSELECT = strSELECT & ",sum(G0D082) as tb1_G0D082"
        strSELECT = strSELECT & ",sum(G0D083) as tb1_G0D083"
        strSELECT = strSELECT & ",sum(G0D084) as tb1_G0D084"
        strSELECT = strSELECT & ",sum(G0D085) as tb1_G0D085"
        strSELECT = strSELECT & ",sum(G0D086) as tb1_G0D086"
        strSELECT = strSELECT & ",sum(G0D087) as tb1_G0D087"
        strSELECT = strSELECT & ",sum(G0D088) as tb1_G0D088"
        strSELECT = strSELECT & ",sum(G0D089) as tb1_G0D089"
        strSELECT = strSELECT & ",sum(G0D090) as tb1_G0D090"
        strSELECT = strSELECT & ",sum(G0D091) as tb1_G0D091"
        strSELECT = strSELECT & ",sum(G0D092) as tb1_G0D092"
        strSELECT = strSELECT & ",sum(G0D093) as tb1_G0D093"
        strSELECT = strSELECT & ",sum(G0D094) as tb1_G0D094"
        strSELECT = strSELECT & ",sum(G0D095) as tb1_G0D095"
        strSELECT = strSELECT & ",sum(G0D096) as tb1_G0D096"
        strSELECT = strSELECT & ",sum(G0D097) as tb1_G0D097"
        strSELECT = strSELECT & ",sum(G0D098) as tb1_G0D098"
        strSELECT = strSELECT & ",sum(G0D099) as tb1_G0D099"
        strSELECT = strSELECT & ",sum(G0D100) as tb1_G0D100"
        strSELECT = strSELECT & ",sum(G0D101) as tb1_G0D101"
        strSELECT = strSELECT & ",sum(G0D102) as tb1_G0D102"
        strSELECT = strSELECT & ",sum(G0D103) as tb1_G0D103"
        strSELECT = strSELECT & ",sum(G0D104) as tb1_G0D104"
        strSELECT = strSELECT & ",sum(G0D105) as tb1_G0D105"
        strSELECT = strSELECT & ",sum(G0D106) as tb1_G0D106"
        strSELECT = strSELECT & ",sum(G0D107) as tb1_G0D107"
        strSELECT = strSELECT & ",sum(G0D108) as tb1_G0D108"
        strSELECT = strSELECT & ",sum(G0D109) as tb1_G0D109"
        strSELECT = strSELECT & ",sum(G0D110) as tb1_G0D110"
        strSELECT = strSELECT & ",sum(G0D111) as tb1_G0D111"
        strSELECT = strSELECT & ",sum(G0D112) as tb1_G0D112"
        strSELECT = strSELECT & ",sum(G0D113) as tb1_G0D113"
        strSELECT = strSELECT & ",sum(G0D114) as tb1_G0D114"
        strSELECT = strSELECT & ",sum(G0D115) as tb1_G0D115"
        strSELECT = strSELECT & ",sum(G0D116) as tb1_G0D116"
        strSELECT = strSELECT & ",sum(G0D117) as tb1_G0D117"
        strSELECT = strSELECT & ",sum(G0D118) as tb1_G0D118"
        strSELECT = strSELECT & ",sum(G0D119) as tb1_G0D119"
        strSELECT = strSELECT & ",sum(G0D120) as tb1_G0D120"
        strSELECT = strSELECT & ",sum(G0D121) as tb1_G0D121"
        strSELECT = strSELECT & ",sum(G0D122) as tb1_G0D122"
        strSELECT = strSELECT & ",sum(G0D123) as tb1_G0D123"
        strSELECT = strSELECT & ",sum(G0D124) as tb1_G0D124"
        strSELECT = strSELECT & ",sum(G0D125) as tb1_G0D125"
        strSELECT = strSELECT & ",sum(G0D126) as tb1_G0D126"
        strSELECT = strSELECT & ",sum(G0D127) as tb1_G0D127"
        strSELECT = strSELECT & ",sum(G0D128) as tb1_G0D128"
        strSELECT = strSELECT & ",sum(G0D129) as tb1_G0D129"
        strSELECT = strSELECT & ",sum(G0D130) as tb1_G0D130"
        strSELECT = strSELECT & ",sum(G0D131) as tb1_G0D131"
        strSELECT = strSELECT & ",sum(G0D132) as tb1_G0D132"
        strSELECT = strSELECT & ",sum(G0D133) as tb1_G0D133"
        strSELECT = strSELECT & ",sum(G0D134) as tb1_G0D134"
        strSELECT = strSELECT & ",sum(G0D135) as tb1_G0D135"
        strSELECT = strSELECT & ",sum(G0D136) as tb1_G0D136"
        strSELECT = strSELECT & ",sum(G0D137) as tb1_G0D137"
        strSELECT = strSELECT & ",sum(G0D138) as tb1_G0D138"
        strSELECT = strSELECT & ",sum(G0D139) as tb1_G0D139"
        strSELECT = strSELECT & ",sum(G0D140) as tb1_G0D140"
        strSELECT = strSELECT & ",sum(G0D141) as tb1_G0D141"
        strSELECT = strSELECT & ",sum(G0D142) as tb1_G0D142"
        strSELECT = strSELECT & ",sum(G0D143) as tb1_G0D143"
        strSELECT = strSELECT & ",sum(G0D144) as tb1_G0D144"
        strSELECT = strSELECT & ",sum(G0D145) as tb1_G0D145"
        strSELECT = strSELECT & ",sum(G0D146) as tb1_G0D146"
        strSELECT = strSELECT & ",sum(G0D147) as tb1_G0D147"
        strSELECT = strSELECT & ",sum(G0D148) as tb1_G0D148"
        strSELECT = strSELECT & ",sum(G0D149) as tb1_G0D149"
        strSELECT = strSELECT & ",sum(G0D150) as tb1_G0D150"
        strSELECT = strSELECT & ",sum(G0D151) as tb1_G0D151"
        strSELECT = strSELECT & ",sum(G0D152) as tb1_G0D152"
        strSELECT = strSELECT & ",sum(G0D153) as tb1_G0D153"
        strSELECT = strSELECT & ",sum(G0D154) as tb1_G0D154"
        strSELECT = strSELECT & ",sum(G0D155) as tb1_G0D155"
        strSELECT = strSELECT & ",sum(G0D156) as tb1_G0D156"
        strSELECT = strSELECT & ",sum(G0D157) as tb1_G0D157"
        strSELECT = strSELECT & ",sum(G0D158) as tb1_G0D158"
        strSELECT = strSELECT & ",sum(G0D159) as tb1_G0D159"
        strSELECT = strSELECT & ",sum(G0D160) as tb1_G0D160"
        strSELECT = strSELECT & ",sum(G0D161) as tb1_G0D161"
        strSELECT = strSELECT & ",sum(G0D162) as tb1_G0D162"
        strSELECT = strSELECT & ",sum(G0D163) as tb1_G0D163"
        strSELECT = strSELECT & ",sum(G0D164) as tb1_G0D164"
        strSELECT = strSELECT & ",sum(G0D165) as tb1_G0D165"
        strSELECT = strSELECT & ",sum(G0D166) as tb1_G0D166"
        strSELECT = strSELECT & ",sum(G0D167) as tb1_G0D167"
        strSELECT = strSELECT & ",sum(G0D168) as tb1_G0D168"
        strSELECT = strSELECT & ",sum(G0D169) as tb1_G0D169"
        ' G0D170 is the last column here and also the last one the UPDATE sets, so the two lists
        ' cover the same columns.
        strSELECT = strSELECT & ",sum(G0D170) as tb1_G0D170"
        ' The alias tb1 is what the WHERE clause and its correlated subquery refer to (tb1.nendo,
        ' tb1.TCD, tb1.HCD), so the FROM clause must keep this alias and come right before
        ' strWHERE.
        strSELECT = strSELECT & " from GETUD0 as tb1"

        ' The result is SELECT keys and sums FROM GETUD0 as tb1, then the filter, then GROUP BY
        ' and the closing semicolon, in that order.
        strSQL = strSELECT & strWHERE


        ' Only the query and update steps are inside this Try; the month loop above is not.
        Try
            ' The aggregate read and every update run after BeginTransaction, so they are
            ' committed together at the end or, when ConFlg is True, rolled back together on
            ' failure.
            db.BeginTransaction()

            ' The reader stays open for the whole loop below, while the same db object is used to
            ' send each UPDATE.
            dataReader = db.ExecuteSql2(strSQL, -1)

            ' With no matching rows no update runs, yet the transaction is still committed and the
            ' method returns True.
            If dataReader.HasRows = True Then


                ' One iteration per month group, each producing exactly one UPDATE statement.
                While dataReader.Read
                    ' nendo and tuki are wrapped in single quotes, matching how the aggregate
                    ' query's filter compared them.
                    strWHERE2 = " where nendo = '" & dataReader("nendo") & "'"
                    strWHERE2 = strWHERE2 & " and tuki =  " & "'" & dataReader("tuki") & "'"


                    ' The target row is picked by hcd = gikbn1, the same value NEWHCD was matched
                    ' against, so the sums over all hcd values that map to gikbn1 land in the
                    ' gikbn1 row for that month and tcd.
                    strWHERE2 = strWHERE2 & " and tcd = " & dataReader("tcd") & " and hcd = " & gikbn1.ToString

                    'SQLコマンドの定義
                    strSQLu1 = "update GETUD0 set "
                    ' Each assignment takes the sum under the matching tb1_ alias and concatenates
                    ' it into the SQL text; with Option Strict Off the & operator converts the
                    ' reader's Object value to a string. This list must stay column for column in
                    ' step with the SELECT list.
                    strSQLu1 = strSQLu1 & " G0D001 = " & dataReader("tb1_G0D001")
                    strSQLu1 = strSQLu1 & ",G0D002 = " & dataReader("tb1_G0D002")
                    strSQLu1 = strSQLu1 & ",G0D003 = " & dataReader("tb1_G0D003")
                    strSQLu1 = strSQLu1 & ",G0D004 = " & dataReader("tb1_G0D004")
                    strSQLu1 = strSQLu1 & ",G0D005 = " & dataReader("tb1_G0D005")
                    strSQLu1 = strSQLu1 & ",G0D006 = " & dataReader("tb1_G0D006")
                    strSQLu1 = strSQLu1 & ",G0D007 = " & dataReader("tb1_G0D007")
                    strSQLu1 = strSQLu1 & ",G0D008 = " & dataReader("tb1_G0D008")
                    strSQLu1 = strSQLu1 & ",G0D009 = " & dataReader("tb1_G0D009")
                    strSQLu1 = strSQLu1 & ",G0D011 = " & dataReader("tb1_G0D011")
                    strSQLu1 = strSQLu1 & ",G0D012 = " & dataReader("tb1_G0D012")
                    strSQLu1 = strSQLu1 & ",G0D013 = " & dataReader("tb1_G0D013")
                    strSQLu1 = strSQLu1 & ",G0D014 = " & dataReader("tb1_G0D014")
                    strSQLu1 = strSQLu1 & ",G0D016 = " & dataReader("tb1_G0D016")
                    strSQLu1 = strSQLu1 & ",G0D017 = " & dataReader("tb1_G0D017")
                    strSQLu1 = strSQLu1 & ",G0D018 = " & dataReader("tb1_G0D018")
                    strSQLu1 = strSQLu1 & ",G0D019 = " & dataReader("tb1_G0D019")
                    strSQLu1 = strSQLu1 & ",G0D021 = " & dataReader("tb1_G0D021")
                    strSQLu1 = strSQLu1 & ",G0D022 = " & dataReader("tb1_G0D022")
                    strSQLu1 = strSQLu1 & ",G0D023 = " & dataReader("tb1_G0D023")
                    strSQLu1 = strSQLu1 & ",G0D024 = " & dataReader("tb1_G0D024")
                    strSQLu1 = strSQLu1 & ",G0D025 = " & dataReader("tb1_G0D025")
                    strSQLu1 = strSQLu1 & ",G0D026 = " & dataReader("tb1_G0D026")
                    strSQLu1 = strSQLu1 & ",G0D027 = " & dataReader("tb1_G0D027")
                    strSQLu1 = strSQLu1 & ",G0D028 = " & dataReader("tb1_G0D028")
                    strSQLu1 = strSQLu1 & ",G0D029 = " & dataReader("tb1_G0D029")
                    strSQLu1 = strSQLu1 & ",G0D030 = " & dataReader("tb1_G0D030")
                    strSQLu1 = strSQLu1 & ",G0D031 = " & dataReader("tb1_G0D031")
                    strSQLu1 = strSQLu1 & ",G0D032 = " & dataReader("tb1_G0D032")
                    strSQLu1 = strSQLu1 & ",G0D033 = " & dataReader("tb1_G0D033")
                    strSQLu1 = strSQLu1 & ",G0D034 = " & dataReader("tb1_G0D034")
                    strSQLu1 = strSQLu1 & ",G0D035 = " & dataReader("tb1_G0D035")
                    strSQLu1 = strSQLu1 & ",G0D036 = " & dataReader("tb1_G0D036")
                    strSQLu1 = strSQLu1 & ",G0D037 = " & dataReader("tb1_G0D037")
                    strSQLu1 = strSQLu1 & ",G0D038 = " & dataReader("tb1_G0D038")
                    strSQLu1 = strSQLu1 & ",G0D039 = " & dataReader("tb1_G0D039")
                    strSQLu1 = strSQLu1 & ",G0D040 = " & dataReader("tb1_G0D040")
                    strSQLu1 = strSQLu1 & ",G0D041 = " & dataReader("tb1_G0D041")
                    strSQLu1 = strSQLu1 & ",G0D042 = " & dataReader("tb1_G0D042")
                    strSQLu1 = strSQLu1 & ",G0D043 = " & dataReader("tb1_G0D043")
                    strSQLu1 = strSQLu1 & ",G0D044 = " & dataReader("tb1_G0D044")
                    strSQLu1 = strSQLu1 & ",G0D045 = " & dataReader("tb1_G0D045")
                    strSQLu1 = strSQLu1 & ",G0D046 = " & dataReader("tb1_G0D046")
                    strSQLu1 = strSQLu1 & ",G0D047 = " & dataReader("tb1_G0D047")
                    strSQLu1 = strSQLu1 & ",G0D048 = " & dataReader("tb1_G0D048")
                    strSQLu1 = strSQLu1 & ",G0D049 = " & dataReader("tb1_G0D049")
                    strSQLu1 = strSQLu1 & ",G0D050 = " & dataReader("tb1_G0D050")
                    strSQLu1 = strSQLu1 & ",G0D051 = " & dataReader("tb1_G0D051")
                    strSQLu1 = strSQLu1 & ",G0D052 = " & dataReader("tb1_G0D052")
                    strSQLu1 = strSQLu1 & ",G0D053 = " & dataReader("tb1_G0D053")
                    strSQLu1 = strSQLu1 & ",G0D056 = " & dataReader("tb1_G0D056")
                    strSQLu1 = strSQLu1 & ",G0D057 = " & dataReader("tb1_G0D057")
                    strSQLu1 = strSQLu1 & ",G0D058 = " & dataReader("tb1_G0D058")
                    strSQLu1 = strSQLu1 & ",G0D059 = " & dataReader("tb1_G0D059")
                    strSQLu1 = strSQLu1 & ",G0D060 = " & dataReader("tb1_G0D060")
                    strSQLu1 = strSQLu1 & ",G0D061 = " & dataReader("tb1_G0D061")
                    strSQLu1 = strSQLu1 & ",G0D062 = " & dataReader("tb1_G0D062")
                    strSQLu1 = strSQLu1 & ",G0D063 = " & dataReader("tb1_G0D063")
                    strSQLu1 = strSQLu1 & ",G0D064 = " & dataReader("tb1_G0D064")
                    strSQLu1 = strSQLu1 & ",G0D065 = " & dataReader("tb1_G0D065")
                    strSQLu1 = strSQLu1 & ",G0D066 = " & dataReader("tb1_G0D066")
                    strSQLu1 = strSQLu1 & ",G0D067 = " & dataReader("tb1_G0D067")
                    strSQLu1 = strSQLu1 & ",G0D068 = " & dataReader("tb1_G0D068")
                    strSQLu1 = strSQLu1 & ",G0D069 = " & dataReader("tb1_G0D069")
                    strSQLu1 = strSQLu1 & ",G0D070 = " & dataReader("tb1_G0D070")
                    strSQLu1 = strSQLu1 & ",G0D071 = " & dataReader("tb1_G0D071")
                    strSQLu1 = strSQLu1 & ",G0D072 = " & dataReader("tb1_G0D072")
                    strSQLu1 = strSQLu1 & ",G0D073 = " & dataReader("tb1_G0D073")
                    strSQLu1 = strSQLu1 & ",G0D074 = " & dataReader("tb1_G0D074")
                    strSQLu1 = strSQLu1 & ",G0D075 = " & dataReader("tb1_G0D075")
                    strSQLu1 = strSQLu1 & ",G0D076 = " & dataReader("tb1_G0D076")
                    strSQLu1 = strSQLu1 & ",G0D077 = " & dataReader("tb1_G0D077")
                    strSQLu1 = strSQLu1 & ",G0D078 = " & dataReader("tb1_G0D078")
                    strSQLu1 = strSQLu1 & ",G0D079 = " & dataReader("tb1_G0D079")
                    strSQLu1 = strSQLu1 & ",G0D080 = " & dataReader("tb1_G0D080")
                    strSQLu1 = strSQLu1 & ",G0D081 = " & dataReader("tb1_G0D081")
                    strSQLu1 = strSQLu1 & ",G0D082 = " & dataReader("tb1_G0D082")
                    strSQLu1 = strSQLu1 & ",G0D083 = " & dataReader("tb1_G0D083")
                    strSQLu1 = strSQLu1 & ",G0D084 = " & dataReader("tb1_G0D084")
                    strSQLu1 = strSQLu1 & ",G0D085 = " & dataReader("tb1_G0D085")
                    strSQLu1 = strSQLu1 & ",G0D086 = " & dataReader("tb1_G0D086")
                    strSQLu1 = strSQLu1 & ",G0D087 = " & dataReader("tb1_G0D087")
                    strSQLu1 = strSQLu1 & ",G0D088 = " & dataReader("tb1_G0D088")
                    strSQLu1 = strSQLu1 & ",G0D089 = " & dataReader("tb1_G0D089")
                    strSQLu1 = strSQLu1 & ",G0D090 = " & dataReader("tb1_G0D090")
                    strSQLu1 = strSQLu1 & ",G0D091 = " & dataReader("tb1_G0D091")
                    strSQLu1 = strSQLu1 & ",G0D092 = " & dataReader("tb1_G0D092")
                    strSQLu1 = strSQLu1 & ",G0D093 = " & dataReader("tb1_G0D093")
                    strSQLu1 = strSQLu1 & ",G0D094 = " & dataReader("tb1_G0D094")
                    strSQLu1 = strSQLu1 & ",G0D095 = " & dataReader("tb1_G0D095")
                    strSQLu1 = strSQLu1 & ",G0D096 = " & dataReader("tb1_G0D096")
                    strSQLu1 = strSQLu1 & ",G0D097 = " & dataReader("tb1_G0D097")
                    strSQLu1 = strSQLu1 & ",G0D098 = " & dataReader("tb1_G0D098")
                    strSQLu1 = strSQLu1 & ",G0D099 = " & dataReader("tb1_G0D099")
                    strSQLu1 = strSQLu1 & ",G0D100 = " & dataReader("tb1_G0D100")
                    strSQLu1 = strSQLu1 & ",G0D101 = " & dataReader("tb1_G0D101")
                    strSQLu1 = strSQLu1 & ",G0D102 = " & dataReader("tb1_G0D102")
                    strSQLu1 = strSQLu1 & ",G0D103 = " & dataReader("tb1_G0D103")
                    strSQLu1 = strSQLu1 & ",G0D104 = " & dataReader("tb1_G0D104")
                    strSQLu1 = strSQLu1 & ",G0D105 = " & dataReader("tb1_G0D105")
                    strSQLu1 = strSQLu1 & ",G0D106 = " & dataReader("tb1_G0D106")
                    strSQLu1 = strSQLu1 & ",G0D107 = " & dataReader("tb1_G0D107")
                    strSQLu1 = strSQLu1 & ",G0D108 = " & dataReader("tb1_G0D108")
                    strSQLu1 = strSQLu1 & ",G0D109 = " & dataReader("tb1_G0D109")
                    strSQLu1 = strSQLu1 & ",G0D110 = " & dataReader("tb1_G0D110")
                    strSQLu1 = strSQLu1 & ",G0D111 = " & dataReader("tb1_G0D111")
                    strSQLu1 = strSQLu1 & ",G0D112 = " & dataReader("tb1_G0D112")
                    strSQLu1 = strSQLu1 & ",G0D113 = " & dataReader("tb1_G0D113")
                    strSQLu1 = strSQLu1 & ",G0D114 = " & dataReader("tb1_G0D114")
                    strSQLu1 = strSQLu1 & ",G0D115 = " & dataReader("tb1_G0D115")
                    strSQLu1 = strSQLu1 & ",G0D116 = " & dataReader("tb1_G0D116")
                    strSQLu1 = strSQLu1 & ",G0D117 = " & dataReader("tb1_G0D117")
                    strSQLu1 = strSQLu1 & ",G0D118 = " & dataReader("tb1_G0D118")
                    strSQLu1 = strSQLu1 & ",G0D119 = " & dataReader("tb1_G0D119")
                    strSQLu1 = strSQLu1 & ",G0D120 = " & dataReader("tb1_G0D120")
                    strSQLu1 = strSQLu1 & ",G0D121 = " & dataReader("tb1_G0D121")
                    strSQLu1 = strSQLu1 & ",G0D122 = " & dataReader("tb1_G0D122")
                    strSQLu1 = strSQLu1 & ",G0D123 = " & dataReader("tb1_G0D123")
                    strSQLu1 = strSQLu1 & ",G0D124 = " & dataReader("tb1_G0D124")
                    strSQLu1 = strSQLu1 & ",G0D125 = " & dataReader("tb1_G0D125")
                    strSQLu1 = strSQLu1 & ",G0D126 = " & dataReader("tb1_G0D126")
                    strSQLu1 = strSQLu1 & ",G0D127 = " & dataReader("tb1_G0D127")
                    strSQLu1 = strSQLu1 & ",G0D128 = " & dataReader("tb1_G0D128")
                    strSQLu1 = strSQLu1 & ",G0D129 = " & dataReader("tb1_G0D129")
                    strSQLu1 = strSQLu1 & ",G0D130 = " & dataReader("tb1_G0D130")
                    strSQLu1 = strSQLu1 & ",G0D131 = " & dataReader("tb1_G0D131")
                    strSQLu1 = strSQLu1 & ",G0D132 = " & dataReader("tb1_G0D132")
                    strSQLu1 = strSQLu1 & ",G0D133 = " & dataReader("tb1_G0D133")
                    strSQLu1 = strSQLu1 & ",G0D134 = " & dataReader("tb1_G0D134")
                    strSQLu1 = strSQLu1 & ",G0D135 = " & dataReader("tb1_G0D135")
                    strSQLu1 = strSQLu1 & ",G0D136 = " & dataReader("tb1_G0D136")
                    strSQLu1 = strSQLu1 & ",G0D137 = " & dataReader("tb1_G0D137")
                    strSQLu1 = strSQLu1 & ",G0D138 = " & dataReader("tb1_G0D138")
                    strSQLu1 = strSQLu1 & ",G0D139 = " & dataReader("tb1_G0D139")
                    strSQLu1 = strSQLu1 & ",G0D140 = " & dataReader("tb1_G0D140")
                    strSQLu1 = strSQLu1 & ",G0D141 = " & dataReader("tb1_G0D141")
                    strSQLu1 = strSQLu1 & ",G0D142 = " & dataReader("tb1_G0D142")
                    strSQLu1 = strSQLu1 & ",G0D143 = " & dataReader("tb1_G0D143")
                    strSQLu1 = strSQLu1 & ",G0D144 = " & dataReader("tb1_G0D144")
                    strSQLu1 = strSQLu1 & ",G0D145 = " & dataReader("tb1_G0D145")
                    strSQLu1 = strSQLu1 & ",G0D146 = " & dataReader("tb1_G0D146")
                    strSQLu1 = strSQLu1 & ",G0D147 = " & dataReader("tb1_G0D147")
                    strSQLu1 = strSQLu1 & ",G0D148 = " & dataReader("tb1_G0D148")
                    strSQLu1 = strSQLu1 & ",G0D149 = " & dataReader("tb1_G0D149")
                    strSQLu1 = strSQLu1 & ",G0D150 = " & dataReader("tb1_G0D150")
                    strSQLu1 = strSQLu1 & ",G0D151 = " & dataReader("tb1_G0D151")
                    strSQLu1 = strSQLu1 & ",G0D152 = " & dataReader("tb1_G0D152")
                    strSQLu1 = strSQLu1 & ",G0D153 = " & dataReader("tb1_G0D153")
                    strSQLu1 = strSQLu1 & ",G0D154 = " & dataReader("tb1_G0D154")
                    strSQLu1 = strSQLu1 & ",G0D155 = " & dataReader("tb1_G0D155")
                    strSQLu1 = strSQLu1 & ",G0D156 = " & dataReader("tb1_G0D156")
                    strSQLu1 = strSQLu1 & ",G0D157 = " & dataReader("tb1_G0D157")
                    strSQLu1 = strSQLu1 & ",G0D158 = " & dataReader("tb1_G0D158")
                    strSQLu1 = strSQLu1 & ",G0D159 = " & dataReader("tb1_G0D159")
                    strSQLu1 = strSQLu1 & ",G0D160 = " & dataReader("tb1_G0D160")
                    strSQLu1 = strSQLu1 & ",G0D161 = " & dataReader("tb1_G0D161")
                    strSQLu1 = strSQLu1 & ",G0D162 = " & dataReader("tb1_G0D162")
                    strSQLu1 = strSQLu1 & ",G0D163 = " & dataReader("tb1_G0D163")
                    strSQLu1 = strSQLu1 & ",G0D164 = " & dataReader("tb1_G0D164")
                    strSQLu1 = strSQLu1 & ",G0D165 = " & dataReader("tb1_G0D165")
                    strSQLu1 = strSQLu1 & ",G0D166 = " & dataReader("tb1_G0D166")
                    strSQLu1 = strSQLu1 & ",G0D167 = " & dataReader("tb1_G0D167")
                    strSQLu1 = strSQLu1 & ",G0D168 = " & dataReader("tb1_G0D168")
                    strSQLu1 = strSQLu1 & ",G0D169 = " & dataReader("tb1_G0D169")
                    ' Last SET item; it carries no trailing comma, so strWHERE2 can follow
                    ' directly.
                    strSQLu1 = strSQLu1 & ",G0D170 = " & dataReader("tb1_G0D170")

                    ' The SET clause and the per-row condition are joined only here, so strWHERE2
                    ' must be complete first. The return value of the ExecuteSql call that follows
                    ' is not read, so a month with no row for hcd = gikbn1 changes nothing and the
                    ' loop moves on.
                    UpDateSQL = strSQLu1 & strWHERE2

                    'レコードの書き込み
                    db.ExecuteSql(UpDateSQL, -1)

                End While

            End If

            'トランザクションのコミット
            db.CommitTransaction()

            ' Set only after the commit has gone through.
            result = True

        Catch ex As Exception
            ' Rollback is called only when ConFlg is True; otherwise the exception is rethrown
            ' without a rollback call here.
            If ConFlg = True Then
                ' After this, a new exception is thrown whose message starts with 合_GD合 and which
                ' keeps the original as its InnerException, so callers can tell which aggregation
                ' step failed.
                db.RollbackTransaction()
            End If

            'メッセージを表示するだけ
            Throw New Exception("合_GD合" & " " & ex.Message, ex)
        Finally
            ' Runs on success and failure alike; the Nothing check covers a failure before
            ' ExecuteSql2 returned a reader.
            If dataReader IsNot Nothing Then
                ' The reader is released here after the commit or the rollback, not before them.
                dataReader.Dispose()
            End If
        End Try

        ' Reached only when no exception was thrown, so the value returned here is always True.
        Return result

    End Function
#End Region

End Class
