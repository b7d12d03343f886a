' Rolls up monthly GETUB0 figures for one fiscal year, one prefecture code and a range of months
' onto the rows keyed by the code in gikbn1, then fills in three percentage columns on those rows.
' 合_GB合 first inserts one row per month through cm.Data_Insert. It then runs one grouped SELECT
' that sums every G0B and GYB column over the rows whose insurer maps to gikbn1 through
' 保険者マスタ.NEWHCD. For each month the SELECT returns, it issues one UPDATE, all inside a transaction
' on the shared db object. Every input comes from class-level fields (gﾈﾝﾄﾞ, gskbn1, gskbn2,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gikbn1, gdiv), so these must be set before the call, and each text value placed
' inside a quoted SQL literal passes through 合_SqlText.
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.HttpContext
Partial Public Class ClsSummGpig

    '**********************************************************************
    '処理名：GB合
    '
    '機能：ユーザー設定ファイルヘッダ情報の更新
    '
    '引数: なし
    '
    '戻値: 
    '
    '**********************************************************************
    Public Function 合_GB合() As Boolean

        ' Reader over the grouped SELECT. It starts as Nothing so that the Finally block can tell
        ' whether the query ever opened a reader that needs disposing.
        Dim dr As OdbcDataReader = Nothing
        ' Result flag. It turns True only after the commit, and because the Catch always rethrows,
        ' a caller receives either True or an exception, never False.
        Dim bln_retRun As Boolean = False

        ' w_where holds the filter plus the GROUP BY for the aggregate query. w_where2 is rebuilt
        ' on every read-loop pass as the key of the single row being updated.
        Dim w_where As String
        Dim w_where2 As String
        Dim w_sql As String
        Dim w_Upd_sql As String

        ' Holds the three ratios for the current result row, in the order RITU01, RITU02, RITU03.
        ' All three are overwritten on every pass of the read loop, so no value carries over from
        ' one month to the next.
        Dim G0B_set() As Decimal = New Decimal() {0, 0, 0}

        ' Month cursor and end bound for the insert loop. Both are strings copied from gskbn1 and
        ' gskbn2, so the fields themselves stay unchanged for the filter built below.
        Dim w_From As String, w_To As String
        w_From = gskbn1
        w_To = gskbn2

        '1.ヘッダの登録 
        Do
            ' Adds one GETUB0 row for the current month, passing the fiscal year and integer
            ' conversions of the prefecture code, gikbn1 and gdiv. CInt throws if any of them does
            ' not convert to an integer. These inserts run before BeginTransaction and outside the
            ' Try, so a failure here escapes without the method-name prefix and is not covered by
            ' the rollback below.
            cm.Data_Insert("GETUB0", gﾈﾝﾄﾞ, w_From, CInt(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString), CInt(gikbn1.ToString), CInt(gdiv.ToString))
            ' DateAdd reads the string as a date and returns a Date one month later, which is then
            ' stored back into the string variable. The Until test compares the two strings as
            ' text, not as dates, so gskbn1 and gskbn2 must be in a form whose text order matches
            ' date order. Because this is a Do...Loop Until, the body runs once even when gskbn1
            ' is already past gskbn2.
            w_From = DateAdd("m", 1, w_From)
        Loop Until w_From > w_To
        'データが存在する年月。支所集計CSVから。
        w_where = " where tb1.nendo = '" & 合_SqlText(gﾈﾝﾄﾞ) & "' and tb1.tcd = " & CInt(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString).ToString
        ' BETWEEN is inclusive at both ends and compares the tuki text. For example, months '04'
        ' to '06' take in 04, 05 and 06.
        w_where = w_where & " and tb1.tuki between '" & 合_SqlText(gskbn1) & "' and '" & 合_SqlText(gskbn2) & "' and "
        ' Correlated subquery: a row counts only when its own (TCD, HCD) pair maps in 保険者マスタ to a
        ' NEWHCD equal to gikbn1. A row with no master entry makes the subquery NULL, so the
        ' comparison is not true and the row drops out of every sum.
        w_where = w_where & " (select NEWHCD from 保険者マスタ where  TCD = tb1.TCD and HCD = tb1.HCD) = " & CInt(gikbn1.ToString).ToString

        ' nendo and tcd are already fixed by the filter, so grouping leaves one summed row per
        ' month found in the range. A month with no qualifying source rows returns nothing, and
        ' its row keeps whatever values it already had.
        w_where = w_where + " group by nendo, tuki, tcd;"

        'sql作成
        '被保険者集計
        w_sql = "select "
        ' The group keys are selected so that each result row can be matched back to its target
        ' row in the UPDATE's WHERE clause built in the loop.
        w_sql = w_sql & " NENDO"
        w_sql = w_sql & ",TUKI"
        w_sql = w_sql & ",TCD"
        ' Every sum gets the tb1_ prefix, and the loop reads each value back by that alias. A
        ' column added here needs an alias of the same form and a matching SET line, because
        ' reading a name the reader does not return throws and ends the run in the Catch.
        w_sql = w_sql & ",sum(G0B001) as tb1_G0B001"
        w_sql = w_sql & ",sum(G0B002) as tb1_G0B002"
        w_sql = w_sql & ",sum(G0B003) as tb1_G0B003"
        w_sql = w_sql & ",sum(G0B004) as tb1_G0B004"
        w_sql = w_sql & ",sum(G0B005) as tb1_G0B005"
        w_sql = w_sql & ",sum(G0B006) as tb1_G0B006"
        w_sql = w_sql & ",sum(G0B007) as tb1_G0B007"
        w_sql = w_sql & ",sum(G0B008) as tb1_G0B008"
        w_sql = w_sql & ",sum(G0B009) as tb1_G0B009"
        w_sql = w_sql & ",sum(G0B010) as tb1_G0B010"
        w_sql = w_sql & ",sum(G0B011) as tb1_G0B011"
        w_sql = w_sql & ",sum(G0B012) as tb1_G0B012"
        w_sql = w_sql & ",sum(G0B013) as tb1_G0B013"
        w_sql = w_sql & ",sum(G0B014) as tb1_G0B014"
        w_sql = w_sql & ",sum(G0B015) as tb1_G0B015"
        w_sql = w_sql & ",sum(G0B016) as tb1_G0B016"
        w_sql = w_sql & ",sum(G0B017) as tb1_G0B017"
        w_sql = w_sql & ",sum(G0B018) as tb1_G0B018"
        w_sql = w_sql & ",sum(G0B019) as tb1_G0B019"
        w_sql = w_sql & ",sum(G0B020) as tb1_G0B020"
        w_sql = w_sql & ",sum(G0B021) as tb1_G0B021"
        w_sql = w_sql & ",sum(G0B022) as tb1_G0B022"
        w_sql = w_sql & ",sum(G0B023) as tb1_G0B023"
        w_sql = w_sql & ",sum(G0B024) as tb1_G0B024"
        w_sql = w_sql & ",sum(G0B025) as tb1_G0B025"
        w_sql = w_sql & ",sum(G0B026) as tb1_G0B026"
        w_sql = w_sql & ",sum(G0B027) as tb1_G0B027"
        w_sql = w_sql & ",sum(G0B028) as tb1_G0B028"
        w_sql = w_sql & ",sum(G0B029) as tb1_G0B029"
        w_sql = w_sql & ",sum(G0B030) as tb1_G0B030"
        w_sql = w_sql & ",sum(G0B031) as tb1_G0B031"
        w_sql = w_sql & ",sum(G0B032) as tb1_G0B032"
        w_sql = w_sql & ",sum(G0B033) as tb1_G0B033"
        w_sql = w_sql & ",sum(G0B034) as tb1_G0B034"
        w_sql = w_sql & ",sum(G0B035) as tb1_G0B035"
        w_sql = w_sql & ",sum(G0B036) as tb1_G0B036"
        w_sql = w_sql & ",sum(G0B037) as tb1_G0B037"
        w_sql = w_sql & ",sum(G0B038) as tb1_G0B038"
        w_sql = w_sql & ",sum(G0B039) as tb1_G0B039"
        w_sql = w_sql & ",sum(G0B040) as tb1_G0B040"
        w_sql = w_sql & ",sum(G0B041) as tb1_G0B041"
        w_sql = w_sql & ",sum(G0B042) as tb1_G0B042"
        w_sql = w_sql & ",sum(G0B043) as tb1_G0B043"
        w_sql = w_sql & ",sum(G0B044) as tb1_G0B044"
        w_sql = w_sql & ",sum(G0B045) as tb1_G0B045"
        w_sql = w_sql & ",sum(G0B046) as tb1_G0B046"
        w_sql = w_sql & ",sum(G0B047) as tb1_G0B047"
        w_sql = w_sql & ",sum(G0B048) as tb1_G0B048"
        w_sql = w_sql & ",sum(G0B049) as tb1_G0B049"
        ' The numbering skips G0B050 here, and further on it skips 076, 149–150, 164–169, 183 and
        ' 203–204. The SET list below skips exactly the same numbers, so those columns are never
        ' summed or overwritten.
        w_sql = w_sql & ",sum(G0B051) as tb1_G0B051"
        w_sql = w_sql & ",sum(G0B052) as tb1_G0B052"
        w_sql = w_sql & ",sum(G0B053) as tb1_G0B053"
        w_sql = w_sql & ",sum(G0B054) as tb1_G0B054"
        w_sql = w_sql & ",sum(G0B055) as tb1_G0B055"
        w_sql = w_sql & ",sum(G0B056) as tb1_G0B056"
        w_sql = w_sql & ",sum(G0B057) as tb1_G0B057"
        w_sql = w_sql & ",sum(G0B058) as tb1_G0B058"
        w_sql = w_sql & ",sum(G0B059) as tb1_G0B059"
        w_sql = w_sql & ",sum(G0B060) as tb1_G0B060"
        w_sql = w_sql & ",sum(G0B061) as tb1_G0B061"
        w_sql = w_sql & ",sum(G0B062) as tb1_G0B062"
        w_sql = w_sql & ",sum(G0B063) as tb1_G0B063"
        w_sql = w_sql & ",sum(G0B064) as tb1_G0B064"
        w_sql = w_sql & ",sum(G0B065) as tb1_G0B065"
        w_sql = w_sql & ",sum(G0B066) as tb1_G0B066"
        w_sql = w_sql & ",sum(G0B067) as tb1_G0B067"
        w_sql = w_sql & ",sum(G0B068) as tb1_G0B068"
        w_sql = w_sql & ",sum(G0B069) as tb1_G0B069"
        w_sql = w_sql & ",sum(G0B070) as tb1_G0B070"
        w_sql = w_sql & ",sum(G0B071) as tb1_G0B071"
        w_sql = w_sql & ",sum(G0B072) as tb1_G0B072"
        w_sql = w_sql & ",sum(G0B073) as tb1_G0B073"
        w_sql = w_sql & ",sum(G0B074) as tb1_G0B074"
        w_sql = w_sql & ",sum(G0B075) as tb1_G0B075"	'14項目-Begin
        w_sql = w_sql & ",sum(G0B077) as tb1_G0B077"
        w_sql = w_sql & ",sum(G0B078) as tb1_G0B078"
        w_sql = w_sql & ",sum(G0B079) as tb1_G0B079"
        w_sql = w_sql & ",sum(G0B080) as tb1_G0B080"
        w_sql = w_sql & ",sum(G0B081) as tb1_G0B081"
        w_sql = w_sql & ",sum(G0B082) as tb1_G0B082"
        w_sql = w_sql & ",sum(G0B083) as tb1_G0B083"
        w_sql = w_sql & ",sum(G0B084) as tb1_G0B084"
        w_sql = w_sql & ",sum(G0B085) as tb1_G0B085"
        w_sql = w_sql & ",sum(G0B086) as tb1_G0B086"
        w_sql = w_sql & ",sum(G0B087) as tb1_G0B087"
        w_sql = w_sql & ",sum(G0B088) as tb1_G0B088"
        w_sql = w_sql & ",sum(G0B089) as tb1_G0B089"
        w_sql = w_sql & ",sum(G0B090) as tb1_G0B090"
        w_sql = w_sql & ",sum(G0B091) as tb1_G0B091"
        w_sql = w_sql & ",sum(G0B092) as tb1_G0B092"
        w_sql = w_sql & ",sum(G0B093) as tb1_G0B093"
        w_sql = w_sql & ",sum(G0B094) as tb1_G0B094"
        w_sql = w_sql & ",sum(G0B095) as tb1_G0B095"
        ' Some of these sums also feed the ratios: G0B096, G0B097 and G0B101 give RITU01; G0B102,
        ' G0B103 and G0B107 give RITU02; G0B108, G0B109 and G0B113 give RITU03.
        w_sql = w_sql & ",sum(G0B096) as tb1_G0B096"
        w_sql = w_sql & ",sum(G0B097) as tb1_G0B097"
        w_sql = w_sql & ",sum(G0B098) as tb1_G0B098"
        w_sql = w_sql & ",sum(G0B099) as tb1_G0B099"
        w_sql = w_sql & ",sum(G0B100) as tb1_G0B100"
        w_sql = w_sql & ",sum(G0B101) as tb1_G0B101"
        w_sql = w_sql & ",sum(G0B102) as tb1_G0B102"
        w_sql = w_sql & ",sum(G0B103) as tb1_G0B103"
        w_sql = w_sql & ",sum(G0B104) as tb1_G0B104"
        w_sql = w_sql & ",sum(G0B105) as tb1_G0B105"
        w_sql = w_sql & ",sum(G0B106) as tb1_G0B106"
        w_sql = w_sql & ",sum(G0B107) as tb1_G0B107"
        w_sql = w_sql & ",sum(G0B108) as tb1_G0B108"
        w_sql = w_sql & ",sum(G0B109) as tb1_G0B109"
        w_sql = w_sql & ",sum(G0B110) as tb1_G0B110"
        w_sql = w_sql & ",sum(G0B111) as tb1_G0B111"
        w_sql = w_sql & ",sum(G0B112) as tb1_G0B112"
        w_sql = w_sql & ",sum(G0B113) as tb1_G0B113"
        w_sql = w_sql & ",sum(G0B114) as tb1_G0B114"
        w_sql = w_sql & ",sum(G0B115) as tb1_G0B115"
        w_sql = w_sql & ",sum(G0B116) as tb1_G0B116"
        w_sql = w_sql & ",sum(G0B117) as tb1_G0B117"
        w_sql = w_sql & ",sum(G0B118) as tb1_G0B118"
        w_sql = w_sql & ",sum(G0B119) as tb1_G0B119"
        w_sql = w_sql & ",sum(G0B120) as tb1_G0B120"
        w_sql = w_sql & ",sum(G0B121) as tb1_G0B121"
        w_sql = w_sql & ",sum(G0B122) as tb1_G0B122"
        w_sql = w_sql & ",sum(G0B123) as tb1_G0B123"
        w_sql = w_sql & ",sum(G0B124) as tb1_G0B124"
        w_sql = w_sql & ",sum(G0B125) as tb1_G0B125"
        w_sql = w_sql & ",sum(G0B126) as tb1_G0B126"
        w_sql = w_sql & ",sum(G0B127) as tb1_G0B127"
        w_sql = w_sql & ",sum(G0B128) as tb1_G0B128"
        w_sql = w_sql & ",sum(G0B129) as tb1_G0B129"
        w_sql = w_sql & ",sum(G0B130) as tb1_G0B130"
        w_sql = w_sql & ",sum(G0B131) as tb1_G0B131"
        w_sql = w_sql & ",sum(G0B132) as tb1_G0B132"
        w_sql = w_sql & ",sum(G0B133) as tb1_G0B133"
        w_sql = w_sql & ",sum(G0B134) as tb1_G0B134"
        w_sql = w_sql & ",sum(G0B135) as tb1_G0B135"
        w_sql = w_sql & ",sum(G0B136) as tb1_G0B136"
        w_sql = w_sql & ",sum(G0B137) as tb1_G0B137"
        w_sql = w_sql & ",sum(G0B138) as tb1_G0B138"
        w_sql = w_sql & ",sum(G0B139) as tb1_G0B139"
        w_sql = w_sql & ",sum(G0B140) as tb1_G0B140"
        w_sql = w_sql & ",sum(G0B141) as tb1_G0B141"
        w_sql = w_sql & ",sum(G0B142) as tb1_G0B142"
        w_sql = w_sql & ",sum(G0B143) as tb1_G0B143"
        w_sql = w_sql & ",sum(G0B144) as tb1_G0B144"
        w_sql = w_sql & ",sum(G0B145) as tb1_G0B145"
        w_sql = w_sql & ",sum(G0B146) as tb1_G0B146"
        w_sql = w_sql & ",sum(G0B147) as tb1_G0B147"
        w_sql = w_sql & ",sum(G0B148) as tb1_G0B148"
        w_sql = w_sql & ",sum(G0B151) as tb1_G0B151"
        w_sql = w_sql & ",sum(G0B152) as tb1_G0B152"
        w_sql = w_sql & ",sum(G0B153) as tb1_G0B153"
        w_sql = w_sql & ",sum(G0B154) as tb1_G0B154"
        w_sql = w_sql & ",sum(G0B155) as tb1_G0B155"
        w_sql = w_sql & ",sum(G0B156) as tb1_G0B156"
        w_sql = w_sql & ",sum(G0B157) as tb1_G0B157"
        w_sql = w_sql & ",sum(G0B158) as tb1_G0B158"
        w_sql = w_sql & ",sum(G0B159) as tb1_G0B159"
        w_sql = w_sql & ",sum(G0B160) as tb1_G0B160"
        w_sql = w_sql & ",sum(G0B161) as tb1_G0B161"
        w_sql = w_sql & ",sum(G0B162) as tb1_G0B162"
        w_sql = w_sql & ",sum(G0B163) as tb1_G0B163"
        w_sql = w_sql & ",sum(G0B170) as tb1_G0B170"
        w_sql = w_sql & ",sum(G0B171) as tb1_G0B171"
        w_sql = w_sql & ",sum(G0B172) as tb1_G0B172"
        w_sql = w_sql & ",sum(G0B173) as tb1_G0B173"
        w_sql = w_sql & ",sum(G0B174) as tb1_G0B174"
        w_sql = w_sql & ",sum(G0B175) as tb1_G0B175"
        w_sql = w_sql & ",sum(G0B176) as tb1_G0B176"
        w_sql = w_sql & ",sum(G0B177) as tb1_G0B177"
        w_sql = w_sql & ",sum(G0B178) as tb1_G0B178"
        w_sql = w_sql & ",sum(G0B179) as tb1_G0B179"
        w_sql = w_sql & ",sum(G0B180) as tb1_G0B180"
        w_sql = w_sql & ",sum(G0B181) as tb1_G0B181"
        w_sql = w_sql & ",sum(G0B182) as tb1_G0B182"
        w_sql = w_sql & ",sum(G0B184) as tb1_G0B184"
        w_sql = w_sql & ",sum(G0B185) as tb1_G0B185"
        w_sql = w_sql & ",sum(G0B186) as tb1_G0B186"
        w_sql = w_sql & ",sum(G0B187) as tb1_G0B187"
        w_sql = w_sql & ",sum(G0B188) as tb1_G0B188"
        w_sql = w_sql & ",sum(G0B189) as tb1_G0B189"
        w_sql = w_sql & ",sum(G0B190) as tb1_G0B190"
        w_sql = w_sql & ",sum(G0B191) as tb1_G0B191"
        w_sql = w_sql & ",sum(G0B192) as tb1_G0B192"
        w_sql = w_sql & ",sum(G0B193) as tb1_G0B193"
        w_sql = w_sql & ",sum(G0B194) as tb1_G0B194"
        w_sql = w_sql & ",sum(G0B195) as tb1_G0B195"
        w_sql = w_sql & ",sum(G0B196) as tb1_G0B196"
        w_sql = w_sql & ",sum(G0B197) as tb1_G0B197"
        w_sql = w_sql & ",sum(G0B198) as tb1_G0B198"
        w_sql = w_sql & ",sum(G0B199) as tb1_G0B199"
        w_sql = w_sql & ",sum(G0B200) as tb1_G0B200"
        w_sql = w_sql & ",sum(G0B201) as tb1_G0B201"
        w_sql = w_sql & ",sum(G0B202) as tb1_G0B202"	'18項目
        w_sql = w_sql & ",sum(G0B205) as tb1_G0B205"
        w_sql = w_sql & ",sum(G0B206) as tb1_G0B206"
        w_sql = w_sql & ",sum(G0B207) as tb1_G0B207"
        w_sql = w_sql & ",sum(G0B208) as tb1_G0B208"
        w_sql = w_sql & ",sum(G0B209) as tb1_G0B209"
        w_sql = w_sql & ",sum(G0B210) as tb1_G0B210"
        w_sql = w_sql & ",sum(G0B211) as tb1_G0B211"
        w_sql = w_sql & ",sum(G0B212) as tb1_G0B212"
        w_sql = w_sql & ",sum(G0B213) as tb1_G0B213"
        w_sql = w_sql & ",sum(G0B214) as tb1_G0B214"
        w_sql = w_sql & ",sum(G0B215) as tb1_G0B215"
        w_sql = w_sql & ",sum(G0B216) as tb1_G0B216"
        w_sql = w_sql & ",sum(G0B217) as tb1_G0B217"
        w_sql = w_sql & ",sum(G0B218) as tb1_G0B218"
        w_sql = w_sql & ",sum(G0B219) as tb1_G0B219"

        ' The GYB columns are summed in the same way and written back under the same names. Two
        ' suffixes run per number from 3 to 8, with only _1 for 9.
        w_sql = w_sql & ",sum(GYB3_1) as tb1_GYB3_1"
        w_sql = w_sql & ",sum(GYB3_2) as tb1_GYB3_2"
        w_sql = w_sql & ",sum(GYB4_1) as tb1_GYB4_1"
        w_sql = w_sql & ",sum(GYB4_2) as tb1_GYB4_2"
        w_sql = w_sql & ",sum(GYB5_1) as tb1_GYB5_1"
        w_sql = w_sql & ",sum(GYB5_2) as tb1_GYB5_2"
        w_sql = w_sql & ",sum(GYB6_1) as tb1_GYB6_1"
        w_sql = w_sql & ",sum(GYB6_2) as tb1_GYB6_2"
        w_sql = w_sql & ",sum(GYB7_1) as tb1_GYB7_1"
        w_sql = w_sql & ",sum(GYB7_2) as tb1_GYB7_2"
        w_sql = w_sql & ",sum(GYB8_1) as tb1_GYB8_1"
        w_sql = w_sql & ",sum(GYB8_2) as tb1_GYB8_2"
        w_sql = w_sql & ",sum(GYB9_1) as tb1_GYB9_1"	'14項目-End

        ' The source table is GETUB0 itself, aliased tb1 so that the correlated subquery in the
        ' filter can refer to tb1.TCD and tb1.HCD.
        w_sql = w_sql & " from GETUB0 as tb1"
        ' The filter string already ends with the GROUP BY and a semicolon, so nothing may be
        ' appended to w_sql after this line.
        w_sql = w_sql & w_where

        Try

            ' The transaction is opened here and committed only after the reader has been read to
            ' the end. The month rows inserted above were written before it began.
            Call db.BeginTransaction()

            '過誤削除後、年月データがある場合のみ
            dr = db.ExecuteSql2(w_sql, -1)
            ' When no month has qualifying data, no UPDATE runs, but the transaction is still
            ' committed and the method still returns True.
            If dr.HasRows Then
                While dr.Read()
                    ' Key of the row to overwrite. Fiscal year and month come from the result row
                    ' and are quoted through 合_SqlText, so they match the stored text exactly as
                    ' it came back.
                    w_where2 = " where nendo = '" & 合_SqlText(dr.Item("nendo")) & "'" & " and tuki =  " & "'" & 合_SqlText(dr.Item("tuki")) & "'"
                    ' tcd is appended as returned, with no quotes. hcd is fixed to gikbn1, the
                    ' same integer handed to cm.Data_Insert above, so only rows with that hcd
                    ' receive the sums; the source rows of the other insurers keep their own
                    ' values.
                    w_where2 = w_where2 & " and tcd = " & dr.Item("tcd") & " and hcd = " & CInt(gikbn1.ToString).ToString

                    'UPDATE文
                    w_Upd_sql = "update GETUB0 set "
                    ' The SET list mirrors the SELECT list column for column. Each summed value is
                    ' appended as its plain text, unquoted, so these columns are written as
                    ' numeric literals.
                    w_Upd_sql = w_Upd_sql & " G0B001 = " & dr.Item("tb1_G0B001")
                    w_Upd_sql = w_Upd_sql & ",G0B002 = " & dr.Item("tb1_G0B002")
                    w_Upd_sql = w_Upd_sql & ",G0B003 = " & dr.Item("tb1_G0B003")
                    w_Upd_sql = w_Upd_sql & ",G0B004 = " & dr.Item("tb1_G0B004")
                    w_Upd_sql = w_Upd_sql & ",G0B005 = " & dr.Item("tb1_G0B005")
                    w_Upd_sql = w_Upd_sql & ",G0B006 = " & dr.Item("tb1_G0B006")
                    w_Upd_sql = w_Upd_sql & ",G0B007 = " & dr.Item("tb1_G0B007")
                    w_Upd_sql = w_Upd_sql & ",G0B008 = " & dr.Item("tb1_G0B008")
                    w_Upd_sql = w_Upd_sql & ",G0B009 = " & dr.Item("tb1_G0B009")
                    w_Upd_sql = w_Upd_sql & ",G0B010 = " & dr.Item("tb1_G0B010")
                    w_Upd_sql = w_Upd_sql & ",G0B011 = " & dr.Item("tb1_G0B011")
                    w_Upd_sql = w_Upd_sql & ",G0B012 = " & dr.Item("tb1_G0B012")
                    w_Upd_sql = w_Upd_sql & ",G0B013 = " & dr.Item("tb1_G0B013")
                    w_Upd_sql = w_Upd_sql & ",G0B014 = " & dr.Item("tb1_G0B014")
                    w_Upd_sql = w_Upd_sql & ",G0B015 = " & dr.Item("tb1_G0B015")
                    w_Upd_sql = w_Upd_sql & ",G0B016 = " & dr.Item("tb1_G0B016")
                    w_Upd_sql = w_Upd_sql & ",G0B017 = " & dr.Item("tb1_G0B017")
                    w_Upd_sql = w_Upd_sql & ",G0B018 = " & dr.Item("tb1_G0B018")
                    w_Upd_sql = w_Upd_sql & ",G0B019 = " & dr.Item("tb1_G0B019")
                    w_Upd_sql = w_Upd_sql & ",G0B020 = " & dr.Item("tb1_G0B020")
                    w_Upd_sql = w_Upd_sql & ",G0B021 = " & dr.Item("tb1_G0B021")
                    w_Upd_sql = w_Upd_sql & ",G0B022 = " & dr.Item("tb1_G0B022")
                    w_Upd_sql = w_Upd_sql & ",G0B023 = " & dr.Item("tb1_G0B023")
                    w_Upd_sql = w_Upd_sql & ",G0B024 = " & dr.Item("tb1_G0B024")
                    w_Upd_sql = w_Upd_sql & ",G0B025 = " & dr.Item("tb1_G0B025")
                    w_Upd_sql = w_Upd_sql & ",G0B026 = " & dr.Item("tb1_G0B026")
                    w_Upd_sql = w_Upd_sql & ",G0B027 = " & dr.Item("tb1_G0B027")
                    w_Upd_sql = w_Upd_sql & ",G0B028 = " & dr.Item("tb1_G0B028")
                    w_Upd_sql = w_Upd_sql & ",G0B029 = " & dr.Item("tb1_G0B029")
                    w_Upd_sql = w_Upd_sql & ",G0B030 = " & dr.Item("tb1_G0B030")
                    w_Upd_sql = w_Upd_sql & ",G0B031 = " & dr.Item("tb1_G0B031")
                    w_Upd_sql = w_Upd_sql & ",G0B032 = " & dr.Item("tb1_G0B032")
                    w_Upd_sql = w_Upd_sql & ",G0B033 = " & dr.Item("tb1_G0B033")
                    w_Upd_sql = w_Upd_sql & ",G0B034 = " & dr.Item("tb1_G0B034")
                    w_Upd_sql = w_Upd_sql & ",G0B035 = " & dr.Item("tb1_G0B035")
                    w_Upd_sql = w_Upd_sql & ",G0B036 = " & dr.Item("tb1_G0B036")
                    w_Upd_sql = w_Upd_sql & ",G0B037 = " & dr.Item("tb1_G0B037")
                    w_Upd_sql = w_Upd_sql & ",G0B038 = " & dr.Item("tb1_G0B038")
                    w_Upd_sql = w_Upd_sql & ",G0B039 = " & dr.Item("tb1_G0B039")
                    w_Upd_sql = w_Upd_sql & ",G0B040 = " & dr.Item("tb1_G0B040")
                    w_Upd_sql = w_Upd_sql & ",G0B041 = " & dr.Item("tb1_G0B041")
                    w_Upd_sql = w_Upd_sql & ",G0B042 = " & dr.Item("tb1_G0B042")
                    w_Upd_sql = w_Upd_sql & ",G0B043 = " & dr.Item("tb1_G0B043")
                    w_Upd_sql = w_Upd_sql & ",G0B044 = " & dr.Item("tb1_G0B044")
                    w_Upd_sql = w_Upd_sql & ",G0B045 = " & dr.Item("tb1_G0B045")
                    w_Upd_sql = w_Upd_sql & ",G0B046 = " & dr.Item("tb1_G0B046")
                    w_Upd_sql = w_Upd_sql & ",G0B047 = " & dr.Item("tb1_G0B047")
                    w_Upd_sql = w_Upd_sql & ",G0B048 = " & dr.Item("tb1_G0B048")
                    w_Upd_sql = w_Upd_sql & ",G0B049 = " & dr.Item("tb1_G0B049")
                    w_Upd_sql = w_Upd_sql & ",G0B051 = " & dr.Item("tb1_G0B051")
                    w_Upd_sql = w_Upd_sql & ",G0B052 = " & dr.Item("tb1_G0B052")
                    w_Upd_sql = w_Upd_sql & ",G0B053 = " & dr.Item("tb1_G0B053")
                    w_Upd_sql = w_Upd_sql & ",G0B054 = " & dr.Item("tb1_G0B054")
                    w_Upd_sql = w_Upd_sql & ",G0B055 = " & dr.Item("tb1_G0B055")
                    w_Upd_sql = w_Upd_sql & ",G0B056 = " & dr.Item("tb1_G0B056")
                    w_Upd_sql = w_Upd_sql & ",G0B057 = " & dr.Item("tb1_G0B057")
                    w_Upd_sql = w_Upd_sql & ",G0B058 = " & dr.Item("tb1_G0B058")
                    w_Upd_sql = w_Upd_sql & ",G0B059 = " & dr.Item("tb1_G0B059")
                    w_Upd_sql = w_Upd_sql & ",G0B060 = " & dr.Item("tb1_G0B060")
                    w_Upd_sql = w_Upd_sql & ",G0B061 = " & dr.Item("tb1_G0B061")
                    w_Upd_sql = w_Upd_sql & ",G0B062 = " & dr.Item("tb1_G0B062")
                    w_Upd_sql = w_Upd_sql & ",G0B063 = " & dr.Item("tb1_G0B063")
                    w_Upd_sql = w_Upd_sql & ",G0B064 = " & dr.Item("tb1_G0B064")
                    w_Upd_sql = w_Upd_sql & ",G0B065 = " & dr.Item("tb1_G0B065")
                    w_Upd_sql = w_Upd_sql & ",G0B066 = " & dr.Item("tb1_G0B066")
                    w_Upd_sql = w_Upd_sql & ",G0B067 = " & dr.Item("tb1_G0B067")
                    w_Upd_sql = w_Upd_sql & ",G0B068 = " & dr.Item("tb1_G0B068")
                    w_Upd_sql = w_Upd_sql & ",G0B069 = " & dr.Item("tb1_G0B069")
                    w_Upd_sql = w_Upd_sql & ",G0B070 = " & dr.Item("tb1_G0B070")
                    w_Upd_sql = w_Upd_sql & ",G0B071 = " & dr.Item("tb1_G0B071")
                    w_Upd_sql = w_Upd_sql & ",G0B072 = " & dr.Item("tb1_G0B072")
                    w_Upd_sql = w_Upd_sql & ",G0B073 = " & dr.Item("tb1_G0B073")
                    w_Upd_sql = w_Upd_sql & ",G0B074 = " & dr.Item("tb1_G0B074")
                    w_Upd_sql = w_Upd_sql & ",G0B075 = " & dr.Item("tb1_G0B075")	'14項目-Begin
                    w_Upd_sql = w_Upd_sql & ",G0B077 = " & dr.Item("tb1_G0B077")
                    w_Upd_sql = w_Upd_sql & ",G0B078 = " & dr.Item("tb1_G0B078")
                    w_Upd_sql = w_Upd_sql & ",G0B079 = " & dr.Item("tb1_G0B079")
                    w_Upd_sql = w_Upd_sql & ",G0B080 = " & dr.Item("tb1_G0B080")
                    w_Upd_sql = w_Upd_sql & ",G0B081 = " & dr.Item("tb1_G0B081")
                    w_Upd_sql = w_Upd_sql & ",G0B082 = " & dr.Item("tb1_G0B082")
                    w_Upd_sql = w_Upd_sql & ",G0B083 = " & dr.Item("tb1_G0B083")
                    w_Upd_sql = w_Upd_sql & ",G0B084 = " & dr.Item("tb1_G0B084")
                    w_Upd_sql = w_Upd_sql & ",G0B085 = " & dr.Item("tb1_G0B085")
                    w_Upd_sql = w_Upd_sql & ",G0B086 = " & dr.Item("tb1_G0B086")
                    w_Upd_sql = w_Upd_sql & ",G0B087 = " & dr.Item("tb1_G0B087")
                    w_Upd_sql = w_Upd_sql & ",G0B088 = " & dr.Item("tb1_G0B088")
                    w_Upd_sql = w_Upd_sql & ",G0B089 = " & dr.Item("tb1_G0B089")
                    w_Upd_sql = w_Upd_sql & ",G0B090 = " & dr.Item("tb1_G0B090")
                    w_Upd_sql = w_Upd_sql & ",G0B091 = " & dr.Item("tb1_G0B091")
                    w_Upd_sql = w_Upd_sql & ",G0B092 = " & dr.Item("tb1_G0B092")
                    w_Upd_sql = w_Upd_sql & ",G0B093 = " & dr.Item("tb1_G0B093")
                    w_Upd_sql = w_Upd_sql & ",G0B094 = " & dr.Item("tb1_G0B094")
                    w_Upd_sql = w_Upd_sql & ",G0B095 = " & dr.Item("tb1_G0B095")
                    w_Upd_sql = w_Upd_sql & ",G0B096 = " & dr.Item("tb1_G0B096")
                    w_Upd_sql = w_Upd_sql & ",G0B097 = " & dr.Item("tb1_G0B097")
                    w_Upd_sql = w_Upd_sql & ",G0B098 = " & dr.Item("tb1_G0B098")
                    w_Upd_sql = w_Upd_sql & ",G0B099 = " & dr.Item("tb1_G0B099")
                    w_Upd_sql = w_Upd_sql & ",G0B100 = " & dr.Item("tb1_G0B100")
                    w_Upd_sql = w_Upd_sql & ",G0B101 = " & dr.Item("tb1_G0B101")
                    w_Upd_sql = w_Upd_sql & ",G0B102 = " & dr.Item("tb1_G0B102")
                    w_Upd_sql = w_Upd_sql & ",G0B103 = " & dr.Item("tb1_G0B103")
                    w_Upd_sql = w_Upd_sql & ",G0B104 = " & dr.Item("tb1_G0B104")
                    w_Upd_sql = w_Upd_sql & ",G0B105 = " & dr.Item("tb1_G0B105")
                    w_Upd_sql = w_Upd_sql & ",G0B106 = " & dr.Item("tb1_G0B106")
                    w_Upd_sql = w_Upd_sql & ",G0B107 = " & dr.Item("tb1_G0B107")
                    w_Upd_sql = w_Upd_sql & ",G0B108 = " & dr.Item("tb1_G0B108")
                    w_Upd_sql = w_Upd_sql & ",G0B109 = " & dr.Item("tb1_G0B109")
                    w_Upd_sql = w_Upd_sql & ",G0B110 = " & dr.Item("tb1_G0B110")
                    w_Upd_sql = w_Upd_sql & ",G0B111 = " & dr.Item("tb1_G0B111")
                    w_Upd_sql = w_Upd_sql & ",G0B112 = " & dr.Item("tb1_G0B112")
                    w_Upd_sql = w_Upd_sql & ",G0B113 = " & dr.Item("tb1_G0B113")
                    w_Upd_sql = w_Upd_sql & ",G0B114 = " & dr.Item("tb1_G0B114")
                    w_Upd_sql = w_Upd_sql & ",G0B115 = " & dr.Item("tb1_G0B115")
                    w_Upd_sql = w_Upd_sql & ",G0B116 = " & dr.Item("tb1_G0B116")
                    w_Upd_sql = w_Upd_sql & ",G0B117 = " & dr.Item("tb1_G0B117")
                    w_Upd_sql = w_Upd_sql & ",G0B118 = " & dr.Item("tb1_G0B118")
                    w_Upd_sql = w_Upd_sql & ",G0B119 = " & dr.Item("tb1_G0B119")
                    w_Upd_sql = w_Upd_sql & ",G0B120 = " & dr.Item("tb1_G0B120")
                    w_Upd_sql = w_Upd_sql & ",G0B121 = " & dr.Item("tb1_G0B121")
                    w_Upd_sql = w_Upd_sql & ",G0B122 = " & dr.Item("tb1_G0B122")
                    w_Upd_sql = w_Upd_sql & ",G0B123 = " & dr.Item("tb1_G0B123")
                    w_Upd_sql = w_Upd_sql & ",G0B124 = " & dr.Item("tb1_G0B124")
                    w_Upd_sql = w_Upd_sql & ",G0B125 = " & dr.Item("tb1_G0B125")
                    w_Upd_sql = w_Upd_sql & ",G0B126 = " & dr.Item("tb1_G0B126")
                    w_Upd_sql = w_Upd_sql & ",G0B127 = " & dr.Item("tb1_G0B127")
                    w_Upd_sql = w_Upd_sql & ",G0B128 = " & dr.Item("tb1_G0B128")
                    w_Upd_sql = w_Upd_sql & ",G0B129 = " & dr.Item("tb1_G0B129")
                    w_Upd_sql = w_Upd_sql & ",G0B130 = " & dr.Item("tb1_G0B130")
                    w_Upd_sql = w_Upd_sql & ",G0B131 = " & dr.Item("tb1_G0B131")
                    w_Upd_sql = w_Upd_sql & ",G0B132 = " & dr.Item("tb1_G0B132")
                    w_Upd_sql = w_Upd_sql & ",G0B133 = " & dr.Item("tb1_G0B133")
                    w_Upd_sql = w_Upd_sql & ",G0B134 = " & dr.Item("tb1_G0B134")
                    w_Upd_sql = w_Upd_sql & ",G0B135 = " & dr.Item("tb1_G0B135")
                    w_Upd_sql = w_Upd_sql & ",G0B136 = " & dr.Item("tb1_G0B136")
                    w_Upd_sql = w_Upd_sql & ",G0B137 = " & dr.Item("tb1_G0B137")
                    w_Upd_sql = w_Upd_sql & ",G0B138 = " & dr.Item("tb1_G0B138")
                    w_Upd_sql = w_Upd_sql & ",G0B139 = " & dr.Item("tb1_G0B139")
                    w_Upd_sql = w_Upd_sql & ",G0B140 = " & dr.Item("tb1_G0B140")
                    w_Upd_sql = w_Upd_sql & ",G0B141 = " & dr.Item("tb1_G0B141")
                    w_Upd_sql = w_Upd_sql & ",G0B142 = " & dr.Item("tb1_G0B142")
                    w_Upd_sql = w_Upd_sql & ",G0B143 = " & dr.Item("tb1_G0B143")
                    w_Upd_sql = w_Upd_sql & ",G0B144 = " & dr.Item("tb1_G0B144")
                    w_Upd_sql = w_Upd_sql & ",G0B145 = " & dr.Item("tb1_G0B145")
                    w_Upd_sql = w_Upd_sql & ",G0B146 = " & dr.Item("tb1_G0B146")
                    w_Upd_sql = w_Upd_sql & ",G0B147 = " & dr.Item("tb1_G0B147")
                    w_Upd_sql = w_Upd_sql & ",G0B148 = " & dr.Item("tb1_G0B148")
                    w_Upd_sql = w_Upd_sql & ",G0B151 = " & dr.Item("tb1_G0B151")
                    w_Upd_sql = w_Upd_sql & ",G0B152 = " & dr.Item("tb1_G0B152")
                    w_Upd_sql = w_Upd_sql & ",G0B153 = " & dr.Item("tb1_G0B153")
                    w_Upd_sql = w_Upd_sql & ",G0B154 = " & dr.Item("tb1_G0B154")
                    w_Upd_sql = w_Upd_sql & ",G0B155 = " & dr.Item("tb1_G0B155")
                    w_Upd_sql = w_Upd_sql & ",G0B156 = " & dr.Item("tb1_G0B156")
                    w_Upd_sql = w_Upd_sql & ",G0B157 = " & dr.Item("tb1_G0B157")
                    w_Upd_sql = w_Upd_sql & ",G0B158 = " & dr.Item("tb1_G0B158")
                    w_Upd_sql = w_Upd_sql & ",G0B159 = " & dr.Item("tb1_G0B159")
                    w_Upd_sql = w_Upd_sql & ",G0B160 = " & dr.Item("tb1_G0B160")
                    w_Upd_sql = w_Upd_sql & ",G0B161 = " & dr.Item("tb1_G0B161")
                    w_Upd_sql = w_Upd_sql & ",G0B162 = " & dr.Item("tb1_G0B162")
                    w_Upd_sql = w_Upd_sql & ",G0B163 = " & dr.Item("tb1_G0B163")
                    w_Upd_sql = w_Upd_sql & ",G0B170 = " & dr.Item("tb1_G0B170")
                    w_Upd_sql = w_Upd_sql & ",G0B171 = " & dr.Item("tb1_G0B171")
                    w_Upd_sql = w_Upd_sql & ",G0B172 = " & dr.Item("tb1_G0B172")
                    w_Upd_sql = w_Upd_sql & ",G0B173 = " & dr.Item("tb1_G0B173")
                    w_Upd_sql = w_Upd_sql & ",G0B174 = " & dr.Item("tb1_G0B174")
                    w_Upd_sql = w_Upd_sql & ",G0B175 = " & dr.Item("tb1_G0B175")
                    w_Upd_sql = w_Upd_sql & ",G0B176 = " & dr.Item("tb1_G0B176")
                    w_Upd_sql = w_Upd_sql & ",G0B177 = " & dr.Item("tb1_G0B177")
                    w_Upd_sql = w_Upd_sql & ",G0B178 = " & dr.Item("tb1_G0B178")
                    w_Upd_sql = w_Upd_sql & ",G0B179 = " & dr.Item("tb1_G0B179")
                    w_Upd_sql = w_Upd_sql & ",G0B180 = " & dr.Item("tb1_G0B180")
                    w_Upd_sql = w_Upd_sql & ",G0B181 = " & dr.Item("tb1_G0B181")
                    w_Upd_sql = w_Upd_sql & ",G0B182 = " & dr.Item("tb1_G0B182")
                    w_Upd_sql = w_Upd_sql & ",G0B184 = " & dr.Item("tb1_G0B184")
                    w_Upd_sql = w_Upd_sql & ",G0B185 = " & dr.Item("tb1_G0B185")
                    w_Upd_sql = w_Upd_sql & ",G0B186 = " & dr.Item("tb1_G0B186")
                    w_Upd_sql = w_Upd_sql & ",G0B187 = " & dr.Item("tb1_G0B187")
                    w_Upd_sql = w_Upd_sql & ",G0B188 = " & dr.Item("tb1_G0B188")
                    w_Upd_sql = w_Upd_sql & ",G0B189 = " & dr.Item("tb1_G0B189")
                    w_Upd_sql = w_Upd_sql & ",G0B190 = " & dr.Item("tb1_G0B190")
                    w_Upd_sql = w_Upd_sql & ",G0B191 = " & dr.Item("tb1_G0B191")
                    w_Upd_sql = w_Upd_sql & ",G0B192 = " & dr.Item("tb1_G0B192")
                    w_Upd_sql = w_Upd_sql & ",G0B193 = " & dr.Item("tb1_G0B193")
                    w_Upd_sql = w_Upd_sql & ",G0B194 = " & dr.Item("tb1_G0B194")
                    w_Upd_sql = w_Upd_sql & ",G0B195 = " & dr.Item("tb1_G0B195")
                    w_Upd_sql = w_Upd_sql & ",G0B196 = " & dr.Item("tb1_G0B196")
                    w_Upd_sql = w_Upd_sql & ",G0B197 = " & dr.Item("tb1_G0B197")
                    w_Upd_sql = w_Upd_sql & ",G0B198 = " & dr.Item("tb1_G0B198")
                    w_Upd_sql = w_Upd_sql & ",G0B199 = " & dr.Item("tb1_G0B199")
                    w_Upd_sql = w_Upd_sql & ",G0B200 = " & dr.Item("tb1_G0B200")
                    w_Upd_sql = w_Upd_sql & ",G0B201 = " & dr.Item("tb1_G0B201")
                    w_Upd_sql = w_Upd_sql & ",G0B202 = " & dr.Item("tb1_G0B202")	'18項目
                    w_Upd_sql = w_Upd_sql & ",G0B205 = " & dr.Item("tb1_G0B205")
                    w_Upd_sql = w_Upd_sql & ",G0B206 = " & dr.Item("tb1_G0B206")
                    w_Upd_sql = w_Upd_sql & ",G0B207 = " & dr.Item("tb1_G0B207")
                    w_Upd_sql = w_Upd_sql & ",G0B208 = " & dr.Item("tb1_G0B208")
                    w_Upd_sql = w_Upd_sql & ",G0B209 = " & dr.Item("tb1_G0B209")
                    w_Upd_sql = w_Upd_sql & ",G0B210 = " & dr.Item("tb1_G0B210")
                    w_Upd_sql = w_Upd_sql & ",G0B211 = " & dr.Item("tb1_G0B211")
                    w_Upd_sql = w_Upd_sql & ",G0B212 = " & dr.Item("tb1_G0B212")
                    w_Upd_sql = w_Upd_sql & ",G0B213 = " & dr.Item("tb1_G0B213")
                    w_Upd_sql = w_Upd_sql & ",G0B214 = " & dr.Item("tb1_G0B214")
                    w_Upd_sql = w_Upd_sql & ",G0B215 = " & dr.Item("tb1_G0B215")
                    w_Upd_sql = w_Upd_sql & ",G0B216 = " & dr.Item("tb1_G0B216")
                    w_Upd_sql = w_Upd_sql & ",G0B217 = " & dr.Item("tb1_G0B217")
                    w_Upd_sql = w_Upd_sql & ",G0B218 = " & dr.Item("tb1_G0B218")
                    w_Upd_sql = w_Upd_sql & ",G0B219 = " & dr.Item("tb1_G0B219")

                    ' The GYB totals are copied back in the same order as they were summed. A
                    ' column added to the SELECT needs its SET line here as well, or its total is
                    ' computed and then dropped.
                    w_Upd_sql = w_Upd_sql & ",GYB3_1 = " & dr.Item("tb1_GYB3_1")
                    w_Upd_sql = w_Upd_sql & ",GYB3_2 = " & dr.Item("tb1_GYB3_2")
                    w_Upd_sql = w_Upd_sql & ",GYB4_1 = " & dr.Item("tb1_GYB4_1")
                    w_Upd_sql = w_Upd_sql & ",GYB4_2 = " & dr.Item("tb1_GYB4_2")
                    w_Upd_sql = w_Upd_sql & ",GYB5_1 = " & dr.Item("tb1_GYB5_1")
                    w_Upd_sql = w_Upd_sql & ",GYB5_2 = " & dr.Item("tb1_GYB5_2")
                    w_Upd_sql = w_Upd_sql & ",GYB6_1 = " & dr.Item("tb1_GYB6_1")
                    w_Upd_sql = w_Upd_sql & ",GYB6_2 = " & dr.Item("tb1_GYB6_2")
                    w_Upd_sql = w_Upd_sql & ",GYB7_1 = " & dr.Item("tb1_GYB7_1")
                    w_Upd_sql = w_Upd_sql & ",GYB7_2 = " & dr.Item("tb1_GYB7_2")
                    w_Upd_sql = w_Upd_sql & ",GYB8_1 = " & dr.Item("tb1_GYB8_1")
                    w_Upd_sql = w_Upd_sql & ",GYB8_2 = " & dr.Item("tb1_GYB8_2")
                    w_Upd_sql = w_Upd_sql & ",GYB9_1 = " & dr.Item("tb1_GYB9_1")	'14項目-End

                    ' RITU01 is G0B097 divided by (G0B096 − G0B101), times 100, and is then passed
                    ' to cm.Round with arguments 2 and 0. A zero denominator gives 0. For example,
                    ' 1000, 200 and 400 give 400 / 800 × 100 = 50. The inner test formats the
                    ' quotient as fixed-point text and compares it with 999.99, which makes VB
                    ' convert the text back to a number; 20000 / 1000 × 100 = 2000 is capped to
                    ' 999.99. IIf evaluates all of its arguments before choosing, so every
                    ' expression here runs on every row.
                    G0B_set(0) = cm.Round(IIf((Val(dr.Item("tb1_G0B096")) - Val(dr.Item("tb1_G0B101"))) = 0, 0, IIf(String.Format("{0:000000000000.00}", dr.Item("tb1_G0B097") / (Val(dr.Item("tb1_G0B096")) - Val(dr.Item("tb1_G0B101"))) * 100) > 999.99, 999.99, dr.Item("tb1_G0B097") / (Val(dr.Item("tb1_G0B096")) - Val(dr.Item("tb1_G0B101"))) * 100)), 2, 0)
                    ' RITU02 is the same calculation on G0B103 / (G0B102 − G0B107) × 100. For
                    ' example, 30 / (60 − 0) × 100 = 50. A zero difference gives 0, and a quotient
                    ' above 999.99 becomes 999.99.
                    G0B_set(1) = cm.Round(IIf((Val(dr.Item("tb1_G0B102")) - Val(dr.Item("tb1_G0B107"))) = 0, 0, IIf(String.Format("{0:000000000000.00}", dr.Item("tb1_G0B103") / (Val(dr.Item("tb1_G0B102")) - Val(dr.Item("tb1_G0B107"))) * 100) > 999.99, 999.99, dr.Item("tb1_G0B103") / (Val(dr.Item("tb1_G0B102")) - Val(dr.Item("tb1_G0B107"))) * 100)), 2, 0)
                    ' RITU03 is the same calculation on G0B109 / (G0B108 − G0B113) × 100, with the
                    ' same zero rule and the same cap at 999.99.
                    G0B_set(2) = cm.Round(IIf((Val(dr.Item("tb1_G0B108")) - Val(dr.Item("tb1_G0B113"))) = 0, 0, IIf(String.Format("{0:000000000000.00}", dr.Item("tb1_G0B109") / (Val(dr.Item("tb1_G0B108")) - Val(dr.Item("tb1_G0B113"))) * 100) > 999.99, 999.99, dr.Item("tb1_G0B109") / (Val(dr.Item("tb1_G0B108")) - Val(dr.Item("tb1_G0B113"))) * 100)), 2, 0)

                    ' A second limit applies to the rounded value. Anything whose absolute value
                    ' exceeds 999.99 is written as the literal 999.99, so −1200 (from 1200 / (100
                    ' − 200) × 100, which slips past the upper-only cap above) is stored as
                    ' 999.99; any other value is written as its Decimal text.
                    w_Upd_sql = w_Upd_sql & ",RITU01 = " & IIf(Math.Abs(G0B_set(0)) > 999.99, "999.99", G0B_set(0).ToString)
                    ' Same limit for RITU02, using the second slot of G0B_set.
                    w_Upd_sql = w_Upd_sql & ",RITU02 = " & IIf(Math.Abs(G0B_set(1)) > 999.99, "999.99", G0B_set(1).ToString)
                    ' Same limit for RITU03, using the third slot of G0B_set. These three lines
                    ' must keep the slot order set just above.
                    w_Upd_sql = w_Upd_sql & ",RITU03 = " & IIf(Math.Abs(G0B_set(2)) > 999.99, "999.99", G0B_set(2).ToString)

                    ' The row key is appended last. Without it, the UPDATE would overwrite every
                    ' row in GETUB0 with this month's totals.
                    w_Upd_sql = w_Upd_sql & w_where2

                    ' One UPDATE runs per month row, issued through db while the reader from
                    ' ExecuteSql2 is still open and positioned on that row.
                    db.ExecuteSql(w_Upd_sql, -1)

                End While
            End If
            ' The commit is reached only after every month has been updated. An exception anywhere
            ' in the loop skips it and goes straight to the Catch.
            Call db.CommitTransaction()

            ' Set only after a successful commit, so True means every UPDATE in the loop was
            ' issued and committed.
            bln_retRun = True

        Catch ex As Exception
            '2006/06/29修正 エラー/処理中断/ロールバック
            If ConFlg Then
                Call db.RollbackTransaction()
            End If
            ' Rethrows with the method name in front of the message and the original exception
            ' kept as InnerException, so callers see where the failure occurred and what caused
            ' it.
            Throw New Exception("合_GB合 " & ex.Message, ex)
        Finally
            ' Disposes the reader on both success and failure. dr is still Nothing if
            ' BeginTransaction or ExecuteSql2 threw before a reader was returned.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        ' Reached only when the Try block completed, so the value returned here is always True.
        Return bln_retRun

    End Function

    ''' <summary>
    ''' Turns any value into text that can sit between single quotes in the SQL built above by
    ''' doubling each quote. For example, a value a'b becomes a''b, so the embedded quote does not
    ''' end the literal early.
    ''' </summary>
    Private Shared Function 合_SqlText(ByVal value As Object) As String
        ' Convert.ToString returns an empty string for Nothing and for DBNull.Value rather than
        ' throwing, so a missing field yields an empty quoted literal.
        Dim s As String = Convert.ToString(value)
        If s Is Nothing Then
            Return String.Empty
        End If
        ' Only single quotes are changed. Every other character, including double quotes and
        ' semicolons, passes through unchanged.
        Return s.Replace("'", "''")
    End Function


End Class
