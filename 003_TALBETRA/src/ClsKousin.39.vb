Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' 月報作成処理（集計行の予備項目をクリア）
    ''' </summary>
    ''' <returns>True:正常 False:エラー</returns>
    ''' <remarks></remarks>
    Public Function J060113更42(gikbn1 As Integer) As Boolean

        ' J060113更43 writes only the slot named by each work row's DIV and leaves the other slots
        ' as they are. Without this clearing, slots that have no work row would keep their earlier
        ' values.
        Dim odrData As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim SQL As String
        Dim SQL2 As String

        'SELECT文の編集
        SQL = "select "
        SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"            '連番（ＰＫ）
        SQL = SQL & ",tb1.NENDO as tb1_NENDO"            '年度
        SQL = SQL & ",tb1.TUKI as tb1_TUKI"              '月
        SQL = SQL & ",tb1.TCD as tb1_TCD"                '都道府県（広域連合）コード
        SQL = SQL & ",tb1.HCD as tb1_HCD"                '保険者コード
        SQL = SQL & ",tb1.DIV as tb1_DIV"                '識別コード（0:総括票 1～7:予備1～予備7 9:集計 A～L:エラー Z:対象外）
        SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"          'チェック結果（0=未チェック 1:エラーなし 2:エラーあり）
        SQL = SQL & ",tb1.J400101 as tb1_J400101"        'J4001 診療年 01 予備診療年    01
        SQL = SQL & ",tb1.J400102 as tb1_J400102"        'J4001 診療年 02 予備診療年    02
        SQL = SQL & ",tb1.J400103 as tb1_J400103"        'J4001 診療年 03 予備診療年    03
        SQL = SQL & ",tb1.J400104 as tb1_J400104"        'J4001 診療年 04 予備診療年    04
        SQL = SQL & ",tb1.J400105 as tb1_J400105"        'J4001 診療年 05 予備診療年    05
        SQL = SQL & ",tb1.J400106 as tb1_J400106"        'J4001 診療年 06 予備診療年    06
        SQL = SQL & ",tb1.J400107 as tb1_J400107"        'J4001 診療年 07 予備診療年    07
        SQL = SQL & ",tb1.J400201 as tb1_J400201"        'J4002 診療月 01 予備診療月    01
        SQL = SQL & ",tb1.J400202 as tb1_J400202"        'J4002 診療月 02 予備診療月    02
        SQL = SQL & ",tb1.J400203 as tb1_J400203"        'J4002 診療月 03 予備診療月    03
        SQL = SQL & ",tb1.J400204 as tb1_J400204"        'J4002 診療月 04 予備診療月    04
        SQL = SQL & ",tb1.J400205 as tb1_J400205"        'J4002 診療月 05 予備診療月    05
        SQL = SQL & ",tb1.J400206 as tb1_J400206"        'J4002 診療月 06 予備診療月    06
        SQL = SQL & ",tb1.J400207 as tb1_J400207"        'J4002 診療月 07 予備診療月    07
        SQL = SQL & ",tb1.J400301 as tb1_J400301"        'J4003 区分コード 01 予備区分コード    01
        SQL = SQL & ",tb1.J400302 as tb1_J400302"        'J4003 区分コード 02 予備区分コード    02
        SQL = SQL & ",tb1.J400303 as tb1_J400303"        'J4003 区分コード 03 予備区分コード    03
        SQL = SQL & ",tb1.J400304 as tb1_J400304"        'J4003 区分コード 04 予備区分コード    04
        SQL = SQL & ",tb1.J400305 as tb1_J400305"        'J4003 区分コード 05 予備区分コード    05
        SQL = SQL & ",tb1.J400306 as tb1_J400306"        'J4003 区分コード 06 予備区分コード    06
        SQL = SQL & ",tb1.J400307 as tb1_J400307"        'J4003 区分コード 07 予備区分コード    07
        SQL = SQL & ",tb1.J400401 as tb1_J400401"        'J4004 取引順号 01 予備取引順号    01
        SQL = SQL & ",tb1.J400402 as tb1_J400402"        'J4004 取引順号 02 予備取引順号    02
        SQL = SQL & ",tb1.J400403 as tb1_J400403"        'J4004 取引順号 03 予備取引順号    03
        SQL = SQL & ",tb1.J400404 as tb1_J400404"        'J4004 取引順号 04 予備取引順号    04
        SQL = SQL & ",tb1.J400405 as tb1_J400405"        'J4004 取引順号 05 予備取引順号    05
        SQL = SQL & ",tb1.J400406 as tb1_J400406"        'J4004 取引順号 06 予備取引順号    06
        SQL = SQL & ",tb1.J400407 as tb1_J400407"        'J4004 取引順号 07 予備取引順号    07
        SQL = SQL & ",tb1.J404001 as tb1_J404001"        'J4040 診療報酬請求区分 01 予備診療報酬請求区分    01
        SQL = SQL & ",tb1.J404002 as tb1_J404002"        'J4040 診療報酬請求区分 02 予備診療報酬請求区分    02
        SQL = SQL & ",tb1.J404003 as tb1_J404003"        'J4040 診療報酬請求区分 03 予備診療報酬請求区分    03
        SQL = SQL & ",tb1.J404004 as tb1_J404004"        'J4040 診療報酬請求区分 04 予備診療報酬請求区分    04
        SQL = SQL & ",tb1.J404005 as tb1_J404005"        'J4040 診療報酬請求区分 05 予備診療報酬請求区分    05
        SQL = SQL & ",tb1.J404006 as tb1_J404006"        'J4040 診療報酬請求区分 06 予備診療報酬請求区分    06
        SQL = SQL & ",tb1.J404007 as tb1_J404007"        'J4040 診療報酬請求区分 07 予備診療報酬請求区分    07
        SQL = SQL & ",tb1.J404101 as tb1_J404101"        'J4041 件数 01 予備件数01
        SQL = SQL & ",tb1.J404102 as tb1_J404102"        'J4041 件数 02 予備件数02
        SQL = SQL & ",tb1.J404103 as tb1_J404103"        'J4041 件数 03 予備件数03
        SQL = SQL & ",tb1.J404104 as tb1_J404104"        'J4041 件数 04 予備件数04
        SQL = SQL & ",tb1.J404105 as tb1_J404105"        'J4041 件数 05 予備件数05
        SQL = SQL & ",tb1.J404106 as tb1_J404106"        'J4041 件数 06 予備件数06
        SQL = SQL & ",tb1.J404107 as tb1_J404107"        'J4041 件数 07 予備件数07
        SQL = SQL & ",tb1.J404401 as tb1_J404401"        'J4044 診療点数 01 予備診療点数    01
        SQL = SQL & ",tb1.J404402 as tb1_J404402"        'J4044 診療点数 02 予備診療点数    02
        SQL = SQL & ",tb1.J404403 as tb1_J404403"        'J4044 診療点数 03 予備診療点数    03
        SQL = SQL & ",tb1.J404404 as tb1_J404404"        'J4044 診療点数 04 予備診療点数    04
        SQL = SQL & ",tb1.J404405 as tb1_J404405"        'J4044 診療点数 05 予備診療点数    05
        SQL = SQL & ",tb1.J404406 as tb1_J404406"        'J4044 診療点数 06 予備診療点数    06
        SQL = SQL & ",tb1.J404407 as tb1_J404407"        'J4044 診療点数 07 予備診療点数    07
        SQL = SQL & ",tb1.J404501 as tb1_J404501"        'J4045 金額 01 予備金額01
        SQL = SQL & ",tb1.J404502 as tb1_J404502"        'J4045 金額 02 予備金額02
        SQL = SQL & ",tb1.J404503 as tb1_J404503"        'J4045 金額 03 予備金額03
        SQL = SQL & ",tb1.J404504 as tb1_J404504"        'J4045 金額 04 予備金額04
        SQL = SQL & ",tb1.J404505 as tb1_J404505"        'J4045 金額 05 予備金額05
        SQL = SQL & ",tb1.J404506 as tb1_J404506"        'J4045 金額 06 予備金額06
        SQL = SQL & ",tb1.J404507 as tb1_J404507"        'J4045 金額 07 予備金額07
        SQL = SQL & ",tb1.J434101 as tb1_J434101"        'J4341 負担単位数 01 予備負担単位数    01
        SQL = SQL & ",tb1.J434102 as tb1_J434102"        'J4341 負担単位数 02 予備負担単位数    02
        SQL = SQL & ",tb1.J434103 as tb1_J434103"        'J4341 負担単位数 03 予備負担単位数    03
        SQL = SQL & ",tb1.J434104 as tb1_J434104"        'J4341 負担単位数 04 予備負担単位数    04
        SQL = SQL & ",tb1.J434105 as tb1_J434105"        'J4341 負担単位数 05 予備負担単位数    05
        SQL = SQL & ",tb1.J434106 as tb1_J434106"        'J4341 負担単位数 06 予備負担単位数    06
        SQL = SQL & ",tb1.J434107 as tb1_J434107"        'J4341 負担単位数 07 予備負担単位数    07
        SQL = SQL & ",tb1.J434501 as tb1_J434501"        'J4345 負担金額 01 予備負担金額    01
        SQL = SQL & ",tb1.J434502 as tb1_J434502"        'J4345 負担金額 02 予備負担金額    02
        SQL = SQL & ",tb1.J434503 as tb1_J434503"        'J4345 負担金額 03 予備負担金額    03
        SQL = SQL & ",tb1.J434504 as tb1_J434504"        'J4345 負担金額 04 予備負担金額    04
        SQL = SQL & ",tb1.J434505 as tb1_J434505"        'J4345 負担金額 05 予備負担金額    05
        SQL = SQL & ",tb1.J434506 as tb1_J434506"        'J4345 負担金額 06 予備負担金額    06
        SQL = SQL & ",tb1.J434507 as tb1_J434507"        'J4345 負担金額 07 予備負担金額    07
        SQL = SQL & ",tb1.J464101 as tb1_J464101"        'J4641 本人等負担支出単位数 01 予備本人等負担支出単位数    01
        SQL = SQL & ",tb1.J464102 as tb1_J464102"        'J4641 本人等負担支出単位数 02 予備本人等負担支出単位数    02
        SQL = SQL & ",tb1.J464103 as tb1_J464103"        'J4641 本人等負担支出単位数 03 予備本人等負担支出単位数    03
        SQL = SQL & ",tb1.J464104 as tb1_J464104"        'J4641 本人等負担支出単位数 04 予備本人等負担支出単位数    04
        SQL = SQL & ",tb1.J464105 as tb1_J464105"        'J4641 本人等負担支出単位数 05 予備本人等負担支出単位数    05
        SQL = SQL & ",tb1.J464106 as tb1_J464106"        'J4641 本人等負担支出単位数 06 予備本人等負担支出単位数    06
        SQL = SQL & ",tb1.J464107 as tb1_J464107"        'J4641 本人等負担支出単位数 07 予備本人等負担支出単位数    07
        SQL = SQL & ",tb1.J464501 as tb1_J464501"        'J4645 本人等負担支出金額 01 予備本人等負担支出金額    01
        SQL = SQL & ",tb1.J464502 as tb1_J464502"        'J4645 本人等負担支出金額 02 予備本人等負担支出金額    02
        SQL = SQL & ",tb1.J464503 as tb1_J464503"        'J4645 本人等負担支出金額 03 予備本人等負担支出金額    03
        SQL = SQL & ",tb1.J464504 as tb1_J464504"        'J4645 本人等負担支出金額 04 予備本人等負担支出金額    04
        SQL = SQL & ",tb1.J464505 as tb1_J464505"        'J4645 本人等負担支出金額 05 予備本人等負担支出金額    05
        SQL = SQL & ",tb1.J464506 as tb1_J464506"        'J4645 本人等負担支出金額 06 予備本人等負担支出金額    06
        SQL = SQL & ",tb1.J464507 as tb1_J464507"        'J4645 本人等負担支出金額 07 予備本人等負担支出金額    07
        SQL = SQL & " from JISY07012 as tb1"
        ' gikbn1 = 0 limits the run to the one insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. gikbn1 = 1 takes every
        ' insurer of the prefecture whose 保険者マスタ row has SEL = 1. Any other gikbn1 matches no row,
        ' and the method still returns True. In mode 1 an insurer with no master row gets NULL
        ' from the subquery and is skipped. The subquery must find at most one master row per TCD
        ' and HCD, or it cannot yield a single value. Only summary rows, DIV 9, are selected.
        SQL = SQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " _
                & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " _
                & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" _
                & " or ( (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD " _
                & " and " _
                & " HCD = tb1.HCD)" _
                & "  = 1 " _
                & " and   " & gikbn1.ToString & "= 1)) " _
                & " and " _
                & " tb1.DIV = 09 "

        Try
            odrData = db.ExecuteSql2(SQL)
            If odrData.HasRows = True Then
                Do While odrData.Read = True

                    '更新処理編集
                    SQL2 = "UPDATE JISY07012 SET "
                    ' The key columns are written back with the values just read, so only the slot
                    ' columns actually change. NENDO and CHKKEY are quoted with any single quote
                    ' doubled. TCD, HCD and DIV go in unquoted as numbers.
                    SQL2 = SQL2 & " NENDO = " & " '" & Replace(odrData("tb1_NENDO") & "", "'", "''") & "'"
                    SQL2 = SQL2 & ",TCD = " & " " & odrData("tb1_TCD")
                    SQL2 = SQL2 & ",HCD = " & " " & odrData("tb1_HCD")
                    ' Every row this query returns has DIV 9, so DIV can go in unquoted even
                    ' though the code list also has letters.
                    SQL2 = SQL2 & ",DIV = " & " " & odrData("tb1_DIV")
                    SQL2 = SQL2 & ",CHKKEY = " & " '" & Replace(odrData("tb1_CHKKEY") & "", "'", "''") & "'"
                    ' Every slot 01 to 07 is cleared by type. The text columns (診療年, 診療月, 区分コード,
                    ' 取引順号, 診療報酬請求区分) get an empty string, and the numeric ones from 件数 onward get
                    ' 0.
                    SQL2 = SQL2 & ",J400101 = " & " ''"               'J4001 診療年 01 予備診療年    01
                    SQL2 = SQL2 & ",J400102 = " & " ''"               'J4001 診療年 02 予備診療年    02
                    SQL2 = SQL2 & ",J400103 = " & " ''"               'J4001 診療年 03 予備診療年    03
                    SQL2 = SQL2 & ",J400104 = " & " ''"               'J4001 診療年 04 予備診療年    04
                    SQL2 = SQL2 & ",J400105 = " & " ''"               'J4001 診療年 05 予備診療年    05
                    SQL2 = SQL2 & ",J400106 = " & " ''"               'J4001 診療年 06 予備診療年    06
                    SQL2 = SQL2 & ",J400107 = " & " ''"               'J4001 診療年 07 予備診療年    07
                    SQL2 = SQL2 & ",J400201 = " & " ''"               'J4002 診療月 01 予備診療月    01
                    SQL2 = SQL2 & ",J400202 = " & " ''"               'J4002 診療月 02 予備診療月    02
                    SQL2 = SQL2 & ",J400203 = " & " ''"               'J4002 診療月 03 予備診療月    03
                    SQL2 = SQL2 & ",J400204 = " & " ''"               'J4002 診療月 04 予備診療月    04
                    SQL2 = SQL2 & ",J400205 = " & " ''"               'J4002 診療月 05 予備診療月    05
                    SQL2 = SQL2 & ",J400206 = " & " ''"               'J4002 診療月 06 予備診療月    06
                    SQL2 = SQL2 & ",J400207 = " & " ''"               'J4002 診療月 07 予備診療月    07
                    SQL2 = SQL2 & ",J400301 = " & " ''"               'J4003 区分コード 01 予備区分コード    01
                    SQL2 = SQL2 & ",J400302 = " & " ''"               'J4003 区分コード 02 予備区分コード    02
                    SQL2 = SQL2 & ",J400303 = " & " ''"               'J4003 区分コード 03 予備区分コード    03
                    SQL2 = SQL2 & ",J400304 = " & " ''"               'J4003 区分コード 04 予備区分コード    04
                    SQL2 = SQL2 & ",J400305 = " & " ''"               'J4003 区分コード 05 予備区分コード    05
                    SQL2 = SQL2 & ",J400306 = " & " ''"               'J4003 区分コード 06 予備区分コード    06
                    SQL2 = SQL2 & ",J400307 = " & " ''"               'J4003 区分コード 07 予備区分コード    07
                    SQL2 = SQL2 & ",J400401 = " & " ''"               'J4004 取引順号 01 予備取引順号    01
                    SQL2 = SQL2 & ",J400402 = " & " ''"               'J4004 取引順号 02 予備取引順号    02
                    SQL2 = SQL2 & ",J400403 = " & " ''"               'J4004 取引順号 03 予備取引順号    03
                    SQL2 = SQL2 & ",J400404 = " & " ''"               'J4004 取引順号 04 予備取引順号    04
                    SQL2 = SQL2 & ",J400405 = " & " ''"               'J4004 取引順号 05 予備取引順号    05
                    SQL2 = SQL2 & ",J400406 = " & " ''"               'J4004 取引順号 06 予備取引順号    06
                    SQL2 = SQL2 & ",J400407 = " & " ''"               'J4004 取引順号 07 予備取引順号    07
                    SQL2 = SQL2 & ",J404001 = " & " ''"               'J4040 診療報酬請求区分 01 予備診療報酬請求区分    01
                    SQL2 = SQL2 & ",J404002 = " & " ''"               'J4040 診療報酬請求区分 02 予備診療報酬請求区分    02
                    SQL2 = SQL2 & ",J404003 = " & " ''"               'J4040 診療報酬請求区分 03 予備診療報酬請求区分    03
                    SQL2 = SQL2 & ",J404004 = " & " ''"               'J4040 診療報酬請求区分 04 予備診療報酬請求区分    04
                    SQL2 = SQL2 & ",J404005 = " & " ''"               'J4040 診療報酬請求区分 05 予備診療報酬請求区分    05
                    SQL2 = SQL2 & ",J404006 = " & " ''"               'J4040 診療報酬請求区分 06 予備診療報酬請求区分    06
                    SQL2 = SQL2 & ",J404007 = " & " ''"               'J4040 診療報酬請求区分 07 予備診療報酬請求区分    07
                    SQL2 = SQL2 & ",J404101 = " & " " & 0             'J4041 件数 01 予備件数01
                    SQL2 = SQL2 & ",J404102 = " & " " & 0             'J4041 件数 02 予備件数02
                    SQL2 = SQL2 & ",J404103 = " & " " & 0             'J4041 件数 03 予備件数03
                    SQL2 = SQL2 & ",J404104 = " & " " & 0             'J4041 件数 04 予備件数04
                    SQL2 = SQL2 & ",J404105 = " & " " & 0             'J4041 件数 05 予備件数05
                    SQL2 = SQL2 & ",J404106 = " & " " & 0             'J4041 件数 06 予備件数06
                    SQL2 = SQL2 & ",J404107 = " & " " & 0             'J4041 件数 07 予備件数07
                    SQL2 = SQL2 & ",J404401 = " & " " & 0             'J4044 診療点数 01 予備診療点数    01
                    SQL2 = SQL2 & ",J404402 = " & " " & 0             'J4044 診療点数 02 予備診療点数    02
                    SQL2 = SQL2 & ",J404403 = " & " " & 0             'J4044 診療点数 03 予備診療点数    03
                    SQL2 = SQL2 & ",J404404 = " & " " & 0             'J4044 診療点数 04 予備診療点数    04
                    SQL2 = SQL2 & ",J404405 = " & " " & 0             'J4044 診療点数 05 予備診療点数    05
                    SQL2 = SQL2 & ",J404406 = " & " " & 0             'J4044 診療点数 06 予備診療点数    06
                    SQL2 = SQL2 & ",J404407 = " & " " & 0             'J4044 診療点数 07 予備診療点数    07
                    SQL2 = SQL2 & ",J404501 = " & " " & 0             'J4045 金額 01 予備金額01
                    SQL2 = SQL2 & ",J404502 = " & " " & 0             'J4045 金額 02 予備金額02
                    SQL2 = SQL2 & ",J404503 = " & " " & 0             'J4045 金額 03 予備金額03
                    SQL2 = SQL2 & ",J404504 = " & " " & 0             'J4045 金額 04 予備金額04
                    SQL2 = SQL2 & ",J404505 = " & " " & 0             'J4045 金額 05 予備金額05
                    SQL2 = SQL2 & ",J404506 = " & " " & 0             'J4045 金額 06 予備金額06
                    SQL2 = SQL2 & ",J404507 = " & " " & 0             'J4045 金額 07 予備金額07
                    SQL2 = SQL2 & ",J434101 = " & " " & 0             'J4341 負担単位数 01 予備負担単位数    01
                    SQL2 = SQL2 & ",J434102 = " & " " & 0             'J4341 負担単位数 02 予備負担単位数    02
                    SQL2 = SQL2 & ",J434103 = " & " " & 0             'J4341 負担単位数 03 予備負担単位数    03
                    SQL2 = SQL2 & ",J434104 = " & " " & 0             'J4341 負担単位数 04 予備負担単位数    04
                    SQL2 = SQL2 & ",J434105 = " & " " & 0             'J4341 負担単位数 05 予備負担単位数    05
                    SQL2 = SQL2 & ",J434106 = " & " " & 0             'J4341 負担単位数 06 予備負担単位数    06
                    SQL2 = SQL2 & ",J434107 = " & " " & 0             'J4341 負担単位数 07 予備負担単位数    07
                    SQL2 = SQL2 & ",J434501 = " & " " & 0             'J4345 負担金額 01 予備負担金額    01
                    SQL2 = SQL2 & ",J434502 = " & " " & 0             'J4345 負担金額 02 予備負担金額    02
                    SQL2 = SQL2 & ",J434503 = " & " " & 0             'J4345 負担金額 03 予備負担金額    03
                    SQL2 = SQL2 & ",J434504 = " & " " & 0             'J4345 負担金額 04 予備負担金額    04
                    SQL2 = SQL2 & ",J434505 = " & " " & 0             'J4345 負担金額 05 予備負担金額    05
                    SQL2 = SQL2 & ",J434506 = " & " " & 0             'J4345 負担金額 06 予備負担金額    06
                    SQL2 = SQL2 & ",J434507 = " & " " & 0             'J4345 負担金額 07 予備負担金額    07
                    SQL2 = SQL2 & ",J464101 = " & " " & 0             'J4641 本人等負担支出単位数 01 予備本人等負担支出単位数    01
                    SQL2 = SQL2 & ",J464102 = " & " " & 0             'J4641 本人等負担支出単位数 02 予備本人等負担支出単位数    02
                    SQL2 = SQL2 & ",J464103 = " & " " & 0             'J4641 本人等負担支出単位数 03 予備本人等負担支出単位数    03
                    SQL2 = SQL2 & ",J464104 = " & " " & 0             'J4641 本人等負担支出単位数 04 予備本人等負担支出単位数    04
                    SQL2 = SQL2 & ",J464105 = " & " " & 0             'J4641 本人等負担支出単位数 05 予備本人等負担支出単位数    05
                    SQL2 = SQL2 & ",J464106 = " & " " & 0             'J4641 本人等負担支出単位数 06 予備本人等負担支出単位数    06
                    SQL2 = SQL2 & ",J464107 = " & " " & 0             'J4641 本人等負担支出単位数 07 予備本人等負担支出単位数    07
                    SQL2 = SQL2 & ",J464501 = " & " " & 0             'J4645 本人等負担支出金額 01 予備本人等負担支出金額    01
                    SQL2 = SQL2 & ",J464502 = " & " " & 0             'J4645 本人等負担支出金額 02 予備本人等負担支出金額    02
                    SQL2 = SQL2 & ",J464503 = " & " " & 0             'J4645 本人等負担支出金額 03 予備本人等負担支出金額    03
                    SQL2 = SQL2 & ",J464504 = " & " " & 0             'J4645 本人等負担支出金額 04 予備本人等負担支出金額    04
                    SQL2 = SQL2 & ",J464505 = " & " " & 0             'J4645 本人等負担支出金額 05 予備本人等負担支出金額    05
                    SQL2 = SQL2 & ",J464506 = " & " " & 0             'J4645 本人等負担支出金額 06 予備本人等負担支出金額    06
                    SQL2 = SQL2 & ",J464507 = " & " " & 0             'J4645 本人等負担支出金額 07 予備本人等負担支出金額    07
                    ' PKSEQ alone picks the row to update. It is placed unquoted, so it must be
                    ' numeric.
                    SQL2 = SQL2 & " where PKSEQ = " & odrData("tb1_PKSEQ") & ";"
                    db.ExecuteSql(SQL2)
                Loop
            End If

            ' This line is also reached when no row matches, so an empty selection counts as
            ' success.
            ret = True

        Catch ex As Exception
            ' Any failure is rethrown with the method name in front and the original kept as inner
            ' exception. Callers see errors as exceptions, and a normal return is always True.
            Throw New Exception("J060113更42 " & ex.Message, ex)

        Finally
            ' odrData stays Nothing when ExecuteSql2 itself throws, hence the check. Otherwise the
            ' reader is disposed even when the loop fails.
            If odrData IsNot Nothing Then
                odrData.Dispose()
            End If

        End Try

        Return ret

    End Function

    ''' <summary>
    ''' 月報作成処理（ワークから当月へ）
    ''' </summary>
    ''' <returns>True:正常 False:エラー</returns>
    ''' <remarks></remarks>
    Public Function J060113更43(gikbn1 As Integer) As Boolean

        Dim odrData As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim SQL As String
        Dim SQL2 As String

        'SELECT文の編集
        SQL = "select "
        SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"            '連番（ＰＫ）
        SQL = SQL & ",tb1.NENDO as tb1_NENDO"            '年度
        SQL = SQL & ",tb1.TUKI as tb1_TUKI"              '月
        SQL = SQL & ",tb1.TCD as tb1_TCD"                '都道府県（広域連合）コード
        SQL = SQL & ",tb1.HCD as tb1_HCD"                '保険者コード
        SQL = SQL & ",tb1.DIV as tb1_DIV"                '識別コード（0:総括票 1～7:予備1～予備7 9:集計 A～L:エラー Z:対象外）
        SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"          'チェック結果（0=未チェック 1:エラーなし 2:エラーあり）
        SQL = SQL & ",tb1.J400101 as tb1_J400101"        'J4001 診療年 01 予備診療年    01
        SQL = SQL & ",tb1.J400102 as tb1_J400102"        'J4001 診療年 02 予備診療年    02
        SQL = SQL & ",tb1.J400103 as tb1_J400103"        'J4001 診療年 03 予備診療年    03
        SQL = SQL & ",tb1.J400104 as tb1_J400104"        'J4001 診療年 04 予備診療年    04
        SQL = SQL & ",tb1.J400105 as tb1_J400105"        'J4001 診療年 05 予備診療年    05
        SQL = SQL & ",tb1.J400106 as tb1_J400106"        'J4001 診療年 06 予備診療年    06
        SQL = SQL & ",tb1.J400107 as tb1_J400107"        'J4001 診療年 07 予備診療年    07
        SQL = SQL & ",tb1.J400201 as tb1_J400201"        'J4002 診療月 01 予備診療月    01
        SQL = SQL & ",tb1.J400202 as tb1_J400202"        'J4002 診療月 02 予備診療月    02
        SQL = SQL & ",tb1.J400203 as tb1_J400203"        'J4002 診療月 03 予備診療月    03
        SQL = SQL & ",tb1.J400204 as tb1_J400204"        'J4002 診療月 04 予備診療月    04
        SQL = SQL & ",tb1.J400205 as tb1_J400205"        'J4002 診療月 05 予備診療月    05
        SQL = SQL & ",tb1.J400206 as tb1_J400206"        'J4002 診療月 06 予備診療月    06
        SQL = SQL & ",tb1.J400207 as tb1_J400207"        'J4002 診療月 07 予備診療月    07
        SQL = SQL & ",tb1.J400301 as tb1_J400301"        'J4003 区分コード 01 予備区分コード    01
        SQL = SQL & ",tb1.J400302 as tb1_J400302"        'J4003 区分コード 02 予備区分コード    02
        SQL = SQL & ",tb1.J400303 as tb1_J400303"        'J4003 区分コード 03 予備区分コード    03
        SQL = SQL & ",tb1.J400304 as tb1_J400304"        'J4003 区分コード 04 予備区分コード    04
        SQL = SQL & ",tb1.J400305 as tb1_J400305"        'J4003 区分コード 05 予備区分コード    05
        SQL = SQL & ",tb1.J400306 as tb1_J400306"        'J4003 区分コード 06 予備区分コード    06
        SQL = SQL & ",tb1.J400307 as tb1_J400307"        'J4003 区分コード 07 予備区分コード    07
        SQL = SQL & ",tb1.J400401 as tb1_J400401"        'J4004 取引順号 01 予備取引順号    01
        SQL = SQL & ",tb1.J400402 as tb1_J400402"        'J4004 取引順号 02 予備取引順号    02
        SQL = SQL & ",tb1.J400403 as tb1_J400403"        'J4004 取引順号 03 予備取引順号    03
        SQL = SQL & ",tb1.J400404 as tb1_J400404"        'J4004 取引順号 04 予備取引順号    04
        SQL = SQL & ",tb1.J400405 as tb1_J400405"        'J4004 取引順号 05 予備取引順号    05
        SQL = SQL & ",tb1.J400406 as tb1_J400406"        'J4004 取引順号 06 予備取引順号    06
        SQL = SQL & ",tb1.J400407 as tb1_J400407"        'J4004 取引順号 07 予備取引順号    07
        SQL = SQL & ",tb1.J404001 as tb1_J404001"        'J4040 診療報酬請求区分 01 予備診療報酬請求区分    01
        SQL = SQL & ",tb1.J404002 as tb1_J404002"        'J4040 診療報酬請求区分 02 予備診療報酬請求区分    02
        SQL = SQL & ",tb1.J404003 as tb1_J404003"        'J4040 診療報酬請求区分 03 予備診療報酬請求区分    03
        SQL = SQL & ",tb1.J404004 as tb1_J404004"        'J4040 診療報酬請求区分 04 予備診療報酬請求区分    04
        SQL = SQL & ",tb1.J404005 as tb1_J404005"        'J4040 診療報酬請求区分 05 予備診療報酬請求区分    05
        SQL = SQL & ",tb1.J404006 as tb1_J404006"        'J4040 診療報酬請求区分 06 予備診療報酬請求区分    06
        SQL = SQL & ",tb1.J404007 as tb1_J404007"        'J4040 診療報酬請求区分 07 予備診療報酬請求区分    07
        SQL = SQL & ",tb1.J404101 as tb1_J404101"        'J4041 件数 01 予備件数01
        SQL = SQL & ",tb1.J404102 as tb1_J404102"        'J4041 件数 02 予備件数02
        SQL = SQL & ",tb1.J404103 as tb1_J404103"        'J4041 件数 03 予備件数03
        SQL = SQL & ",tb1.J404104 as tb1_J404104"        'J4041 件数 04 予備件数04
        SQL = SQL & ",tb1.J404105 as tb1_J404105"        'J4041 件数 05 予備件数05
        SQL = SQL & ",tb1.J404106 as tb1_J404106"        'J4041 件数 06 予備件数06
        SQL = SQL & ",tb1.J404107 as tb1_J404107"        'J4041 件数 07 予備件数07
        SQL = SQL & ",tb1.J404401 as tb1_J404401"        'J4044 診療点数 01 予備診療点数    01
        SQL = SQL & ",tb1.J404402 as tb1_J404402"        'J4044 診療点数 02 予備診療点数    02
        SQL = SQL & ",tb1.J404403 as tb1_J404403"        'J4044 診療点数 03 予備診療点数    03
        SQL = SQL & ",tb1.J404404 as tb1_J404404"        'J4044 診療点数 04 予備診療点数    04
        SQL = SQL & ",tb1.J404405 as tb1_J404405"        'J4044 診療点数 05 予備診療点数    05
        SQL = SQL & ",tb1.J404406 as tb1_J404406"        'J4044 診療点数 06 予備診療点数    06
        SQL = SQL & ",tb1.J404407 as tb1_J404407"        'J4044 診療点数 07 予備診療点数    07
        SQL = SQL & ",tb1.J404501 as tb1_J404501"        'J4045 金額 01 予備金額01
        SQL = SQL & ",tb1.J404502 as tb1_J404502"        'J4045 金額 02 予備金額02
        SQL = SQL & ",tb1.J404503 as tb1_J404503"        'J4045 金額 03 予備金額03
        SQL = SQL & ",tb1.J404504 as tb1_J404504"        'J4045 金額 04 予備金額04
        SQL = SQL & ",tb1.J404505 as tb1_J404505"        'J4045 金額 05 予備金額05
        SQL = SQL & ",tb1.J404506 as tb1_J404506"        'J4045 金額 06 予備金額06
        SQL = SQL & ",tb1.J404507 as tb1_J404507"        'J4045 金額 07 予備金額07
        SQL = SQL & ",tb1.J434101 as tb1_J434101"        'J4341 負担単位数 01 予備負担単位数    01
        SQL = SQL & ",tb1.J434102 as tb1_J434102"        'J4341 負担単位数 02 予備負担単位数    02
        SQL = SQL & ",tb1.J434103 as tb1_J434103"        'J4341 負担単位数 03 予備負担単位数    03
        SQL = SQL & ",tb1.J434104 as tb1_J434104"        'J4341 負担単位数 04 予備負担単位数    04
        SQL = SQL & ",tb1.J434105 as tb1_J434105"        'J4341 負担単位数 05 予備負担単位数    05
        SQL = SQL & ",tb1.J434106 as tb1_J434106"        'J4341 負担単位数 06 予備負担単位数    06
        SQL = SQL & ",tb1.J434107 as tb1_J434107"        'J4341 負担単位数 07 予備負担単位数    07
        SQL = SQL & ",tb1.J434501 as tb1_J434501"        'J4345 負担金額 01 予備負担金額    01
        SQL = SQL & ",tb1.J434502 as tb1_J434502"        'J4345 負担金額 02 予備負担金額    02
        SQL = SQL & ",tb1.J434503 as tb1_J434503"        'J4345 負担金額 03 予備負担金額    03
        SQL = SQL & ",tb1.J434504 as tb1_J434504"        'J4345 負担金額 04 予備負担金額    04
        SQL = SQL & ",tb1.J434505 as tb1_J434505"        'J4345 負担金額 05 予備負担金額    05
        SQL = SQL & ",tb1.J434506 as tb1_J434506"        'J4345 負担金額 06 予備負担金額    06
        SQL = SQL & ",tb1.J434507 as tb1_J434507"        'J4345 負担金額 07 予備負担金額    07
        SQL = SQL & ",tb1.J464101 as tb1_J464101"        'J4641 本人等負担支出単位数 01 予備本人等負担支出単位数    01
        SQL = SQL & ",tb1.J464102 as tb1_J464102"        'J4641 本人等負担支出単位数 02 予備本人等負担支出単位数    02
        SQL = SQL & ",tb1.J464103 as tb1_J464103"        'J4641 本人等負担支出単位数 03 予備本人等負担支出単位数    03
        SQL = SQL & ",tb1.J464104 as tb1_J464104"        'J4641 本人等負担支出単位数 04 予備本人等負担支出単位数    04
        SQL = SQL & ",tb1.J464105 as tb1_J464105"        'J4641 本人等負担支出単位数 05 予備本人等負担支出単位数    05
        SQL = SQL & ",tb1.J464106 as tb1_J464106"        'J4641 本人等負担支出単位数 06 予備本人等負担支出単位数    06
        SQL = SQL & ",tb1.J464107 as tb1_J464107"        'J4641 本人等負担支出単位数 07 予備本人等負担支出単位数    07
        SQL = SQL & ",tb1.J464501 as tb1_J464501"        'J4645 本人等負担支出金額 01 予備本人等負担支出金額    01
        SQL = SQL & ",tb1.J464502 as tb1_J464502"        'J4645 本人等負担支出金額 02 予備本人等負担支出金額    02
        SQL = SQL & ",tb1.J464503 as tb1_J464503"        'J4645 本人等負担支出金額 03 予備本人等負担支出金額    03
        SQL = SQL & ",tb1.J464504 as tb1_J464504"        'J4645 本人等負担支出金額 04 予備本人等負担支出金額    04
        SQL = SQL & ",tb1.J464505 as tb1_J464505"        'J4645 本人等負担支出金額 05 予備本人等負担支出金額    05
        SQL = SQL & ",tb1.J464506 as tb1_J464506"        'J4645 本人等負担支出金額 06 予備本人等負担支出金額    06
        SQL = SQL & ",tb1.J464507 as tb1_J464507"        'J4645 本人等負担支出金額 07 予備本人等負担支出金額    07
        ' The slot number comes from the work row's DIV, not the summary row's.
        SQL = SQL & ",tb2.DIV as tb2_DIV"                '識別コード（0:総括票 1～7:予備1～予備7 9:集計 A～L:エラー Z:対象外）
        SQL = SQL & ",tb2.J0001 as tb2_J0001"            'J0001 診療年    _診療年
        SQL = SQL & ",tb2.J0002 as tb2_J0002"            'J0002 診療月    _診療月
        SQL = SQL & ",tb2.J0003 as tb2_J0003"            'J0003 区分コード    _区分コード
        SQL = SQL & ",tb2.J0004 as tb2_J0004"            'J0004 取引順号    _取引順号
        SQL = SQL & ",tb2.J0040 as tb2_J0040"            'J0040 診療報酬請求区分    診療報酬請求区分
        SQL = SQL & ",tb2.J0041 as tb2_J0041"            'J0041 件数    件数
        SQL = SQL & ",tb2.J0044 as tb2_J0044"            'J0044 診療点数    診療点数
        SQL = SQL & ",tb2.J0341 as tb2_J0341"            'J0341 負担単位数    負担単位数
        SQL = SQL & ",tb2.J0641 as tb2_J0641"            'J0641 本人等負担支出単位数    本人等負担支出単位数
        SQL = SQL & " from JISY07012 as tb1"
        ' Each summary row is paired with every work row of the same year, prefecture and insurer.
        ' A summary row with no work row is not returned and is not touched here.
        SQL = SQL & " inner join JISY07WK as tb2" _
                & " on tb1.NENDO = " _
                & " tb2.NENDO" _
                & " and tb1.TCD = " _
                & " tb2.TCD" _
                & " and tb1.HCD = " _
                & " tb2.HCD"
        ' The gikbn1 rules are the same as in J060113更42: 0 for the one insurer, 1 for all
        ' insurers with SEL = 1, anything else selects nothing. Only work rows with DIV up to 7
        ' are taken, matching the seven slots.
        SQL = SQL & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " _
                & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " _
                & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & "  and   " & gikbn1.ToString & " = 0) " _
                & "or ( (select SEL from 保険者マスタ where " _
                & " TCD = tb1.TCD " _
                & " and " _
                & " HCD = tb1.HCD)" _
                & "  = 1 " _
                & " and   " & gikbn1.ToString & "= 1))" & " and " _
                & " tb1.NENDO = tb2.NENDO " _
                & " and " _
                & " tb1.TCD = tb2.TCD " _
                & " and " _
                & " tb1.HCD = tb2.HCD " _
                & " and " _
                & " tb1.DIV = 09 and tb2.DIV <= 7"

        Try
            odrData = db.ExecuteSql2(SQL)
            ' Declared outside the loop and overwritten for every row, so no value carries over
            ' between work rows.
            Dim de_J0041 As Decimal
            Dim de_J0044 As Decimal
            Dim de_J0341 As Decimal
            Dim de_J0641 As Decimal
            If odrData.HasRows = True Then
                Do While odrData.Read = True

                    ' These assignments convert late-bound Object values to Decimal. A NULL in any
                    ' of the four work columns cannot convert, so the exception ends the run at
                    ' that row. Updates already sent for earlier rows are not undone in this
                    ' method.
                    de_J0041 = odrData("tb2_J0041")           '件数
                    ' The points value passes through cm.Round once here. That one result is
                    ' stored in J4044nn and is also the multiplier for all three amounts below, so
                    ' the stored amounts follow from the stored points, not from the raw work
                    ' column.
                    de_J0044 = cm.Round(odrData("tb2_J0044"), 4, 0)       'J0044 診療点数    診療点数
                    de_J0341 = odrData("tb2_J0341")           '負担単位数
                    de_J0641 = odrData("tb2_J0641")           '本人等負担支出単位数

                    'WKからの更新処理編集
                    SQL2 = "UPDATE JISY07012 SET "
                    SQL2 = SQL2 & " NENDO = " & " '" & Replace(odrData("tb1_NENDO") & "", "'", "''") & "'"
                    SQL2 = SQL2 & ",TCD = " & " " & odrData("tb1_TCD")
                    SQL2 = SQL2 & ",HCD = " & " " & odrData("tb1_HCD")
                    SQL2 = SQL2 & ",DIV = " & " " & odrData("tb1_DIV")
                    SQL2 = SQL2 & ",CHKKEY = " & " '" & Replace(odrData("tb1_CHKKEY") & "", "'", "''") & "'"
                    Dim in_J0040 As Integer
                    ' A work DIV that cannot convert to Integer throws here and stops the run.
                    in_J0040 = odrData("tb2_DIV")
                    ' The work row's DIV picks which of the seven slots is written, padded to two
                    ' digits by "d2": DIV 3 makes the suffix "03", so this group goes to J400103,
                    ' J400203, J400303, J400403, J404003 and on to J464503.
                    SQL2 = SQL2 & ",J4001" & in_J0040.ToString("d2") & "=" & "'" & Replace(odrData("tb2_J0001") & "", "'", "''") & "'"
                    ' Concatenating with "" turns a NULL work value into an empty string, so a
                    ' NULL text column is written as ''. Single quotes are doubled before quoting.
                    SQL2 = SQL2 & ",J4002" & in_J0040.ToString("d2") & "=" & "'" & Replace(odrData("tb2_J0002") & "", "'", "''") & "'"
                    SQL2 = SQL2 & ",J4003" & in_J0040.ToString("d2") & "=" & "'" & Replace(odrData("tb2_J0003") & "", "'", "''") & "'"
                    SQL2 = SQL2 & ",J4004" & in_J0040.ToString("d2") & "=" & "'" & Replace(odrData("tb2_J0004") & "", "'", "''") & "'"
                    SQL2 = SQL2 & ",J4040" & in_J0040.ToString("d2") & "=" & "'" & Replace(odrData("tb2_J0040") & "", "'", "''") & "'"        '診療報酬請求区分
                    SQL2 = SQL2 & ",J4041" & in_J0040.ToString("d2") & "=" & de_J0041                       '件数
                    SQL2 = SQL2 & ",J4044" & in_J0040.ToString("d2") & "=" & de_J0044                       '診療点数
                    ' Amount is count times points, passed through cm.Round(..., 0, 1). For
                    ' example, 12 cases at 350.5 points give 4206 before that call.
                    SQL2 = SQL2 & ",J4045" & in_J0040.ToString("d2") & "=" & cm.Round(de_J0041 * de_J0044, 0, 1)                            '金額
                    SQL2 = SQL2 & ",J4341" & in_J0040.ToString("d2") & "=" & de_J0341                       '負担単位数
                    ' Same rule with 負担単位数 as the count: 3 units at 350.5 points give 1051.5
                    ' before cm.Round.
                    SQL2 = SQL2 & ",J4345" & in_J0040.ToString("d2") & "=" & cm.Round(de_J0341 * de_J0044, 0, 1)                            '負担金額
                    SQL2 = SQL2 & ",J4641" & in_J0040.ToString("d2") & "=" & de_J0641                       '本人等負担支出単位数
                    ' Same rule again with 本人等負担支出単位数 as the count.
                    SQL2 = SQL2 & ",J4645" & in_J0040.ToString("d2") & "=" & cm.Round(de_J0641 * de_J0044, 0, 1)                            '本人等負担支出金額
                    ' Each work row sends its own UPDATE for the summary row it joined, so a
                    ' summary row with work rows of DIV 1, 2 and 5 gets three updates, each
                    ' filling one slot. Two work rows with the same DIV write the same slot, and
                    ' with no ORDER BY on the query the one read last wins.
                    SQL2 = SQL2 & " where PKSEQ = " & odrData("tb1_PKSEQ") & ";"
                    db.ExecuteSql(SQL2)
                Loop
            End If

            ' An empty join also ends here with True and no writes.
            ret = True

        Catch ex As Exception
            ' Same rethrow as J060113更42, so a normal return is always True.
            Throw New Exception("J060113更43 " & ex.Message, ex)

        Finally
            ' Same disposal rule as in J060113更42.
            If odrData IsNot Nothing Then
                odrData.Dispose()
            End If

        End Try

        Return ret

    End Function
End Class
