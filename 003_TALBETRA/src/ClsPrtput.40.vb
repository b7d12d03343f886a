Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsPrtput

    ''' <summary>
    ''' INSERT
    ''' </summary>
    ''' <param name="g選択"></param>
    ''' <returns></returns>
    Public Function J07022FS3(g選択 As Integer) As Boolean

        ' Empties JISYFINP3, then inserts one placeholder row per JISY08F21C row that passes the
        ' filters. Each row copies NENDO, TCD and HCD and sets the 135 statistic columns to null
        ' or 0. gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must be set before the call, and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ too when
        ' g選択 = 0. Whenever it returns, the result is True; any failure comes out as the exception
        ' thrown in the Catch.
        Dim Dr As OdbcDataReader = Nothing
        ' Set to True only after all statements succeed, and no path sets it back to False.
        Dim blnRst As Boolean = False

        'ワークテーブル-クリア
        Dim sql As String = "delete from JISYFINP3;"

        'SQL文の設定
        Dim wSql As String = "select "
        ' The aliases tb1_NENDO, tb1_TCD and tb1_HCD are the names read back by Dr.Item in the
        ' insert. Renaming one here means renaming it there as well.
        wSql += " tb1.NENDO as tb1_NENDO"       '反映確認
        wSql += ",tb1.TCD as tb1_TCD"       '反映確認
        wSql += ",tb1.HCD as tb1_HCD"       '反映確認
        wSql += " from JISY08F21C as tb1"
        ' gﾈﾝﾄﾞ is a Date made into text by implicit conversion, so the literal follows the
        ' current culture's date format and includes a time part unless the time is midnight. The
        ' quoted text must match how NENDO is stored, or no row is found and the table stays
        ' empty.
        wSql += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        ' The TCD filter applies in both g選択 modes, so g選択 = 1 still covers a single TCD, not
        ' every one.
        wSql += " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' g選択 chooses which insurers pass. With 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' passes. With 1, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is ignored and every HCD whose 保険者マスタ row has SEL = 1
        ' passes. Any other value fails both branches, so the select returns no rows, yet the work
        ' table has already been emptied and the method still returns True. Example: g選択 = 0 and
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5 give "tb1.HCD = 5 and 0 = 0", which is true, and "0= 1", which is
        ' false, so only insurer 5 is taken.
        wSql += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & g選択.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & _
                   " and  HCD = tb1.HCD) " &
                   " = 1 " &
                   " and   " & g選択.ToString() & "= 1))"
        ' The literals 001 and 887 are plain numbers, so the range is 1 through 887 inclusive; HCD
        ' 0 and HCD 888 are both left out. The range applies in either g選択 mode, so an insurer
        ' chosen with g選択 = 0 outside it yields no row.
        wSql += "  and  tb1.HCD between 001 and 887"
        ' Only DIV = 1 rows qualify. An insurer whose rows all have another DIV gets no work row,
        ' even when it is selected.
        wSql += "  and  tb1.DIV = 1"

        ' The delete runs before the select, and on every call, so the table is empty afterwards
        ' even when nothing matches. No transaction is opened in this method. If the select or a
        ' later insert fails, the delete and any inserts already done are not undone here, and the
        ' table is left partly filled.
        Try
            'ワークテーブルクリア
            db.ExecuteSql(sql, -1)

            'データ取得
            Dr = db.ExecuteSql2(wSql, -1)

            ' An empty result skips the loop, and blnRst still becomes True. The return value
            ' cannot tell "no insurer matched" apart from a filled table.
            If Dr.HasRows = True Then

                ' One insert per source row, with no deduplication. Two JISY08F21C rows with the
                ' same NENDO, TCD and HCD and DIV = 1 produce two insert attempts. Whether the
                ' second succeeds depends on the keys defined on JISYFINP3.
                Do Until (Dr.Read = False)

                    'データ取得
                    'INSERT文作成
                    Dim inSql As String = "insert into JISYFINP3("
                    ' The column list and the values list are matched by position only. There are
                    ' 3 key columns plus 135 statistic columns, in nine groups of fifteen:
                    ' J301001–015, 101–115, 201–215, 301–315, 401–415, 501–515, 701–715, 801–815
                    ' and 901–915. These meet 138 values. Adding, removing or reordering a column
                    ' here needs the same change at the same position in the values list.
                    ' Otherwise a value lands in the wrong column, or the insert fails on a count
                    ' mismatch.
                    inSql += "  NENDO"        '年度
                    inSql += " ,TCD"        '都道府県番号
                    inSql += " ,HCD"        '保険者番号（広域）
                    inSql += " ,J301001"      '被保険者数（法別給付） 本人
                    inSql += " ,J301002"      '被保険者数（法別給付） 一般6才-69才
                    inSql += " ,J301003"      '被保険者数（法別給付） 退職6才-74才
                    inSql += " ,J301004"      '被保険者数（法別給付） 70才-74才
                    inSql += " ,J301005"      '被保険者数（法別給付） 家族6才-69才
                    inSql += " ,J301006"      '被保険者数（法別給付） 家族一般7才-69才
                    inSql += " ,J301007"      '被保険者数（法別給付） 家族退職7才-74才
                    inSql += " ,J301008"      '被保険者数（法別給付） 被扶養者70才-74才
                    inSql += " ,J301009"      '被保険者数（法別給付） 前期高齢者65才-74才
                    inSql += " ,J301010"      '被保険者数（法別給付） 後期高齢者75才-
                    inSql += " ,J301011"      '被保険者数（法別給付） 計
                    inSql += " ,J301012"      '総給付件数 外来（医科入院外[院外]） 本人
                    inSql += " ,J301013"      '総給付件数 外来（医科入院外[院外]） 一般7才-69才
                    inSql += " ,J301014"      '総給付件数 外来（医科入院外[院外]） 退職70才-74才
                    inSql += " ,J301015"      '総給付件数 外来（医科入院外[院外]） 被扶養者70才-74才
                    inSql += " ,J301101"      '総給付件数 外来（医科入院外[院内]） 本人
                    inSql += " ,J301102"      '総給付件数 外来（医科入院外[院内]） 一般7才-69才
                    inSql += " ,J301103"      '総給付件数 外来（医科入院外[院内]） 退職70才-74才
                    inSql += " ,J301104"      '総給付件数 外来（医科入院外[院内]） 被扶養者70才-74才
                    inSql += " ,J301105"      '総給付件数 外来（医科入院外[往診]） 本人
                    inSql += " ,J301106"      '総給付件数 外来（医科入院外[往診]） 一般7才-69才
                    inSql += " ,J301107"      '総給付件数 外来（医科入院外[往診]） 退職70才-74才
                    inSql += " ,J301108"      '総給付件数 外来（医科入院外[往診]） 被扶養者70才-74才
                    inSql += " ,J301109"      '総給付件数 外来（医科入院外[訪問]） 本人
                    inSql += " ,J301110"      '総給付件数 外来（医科入院外[訪問]） 一般7才-69才
                    inSql += " ,J301111"      '総給付件数 外来（医科入院外[訪問]） 退職70才-74才
                    inSql += " ,J301112"      '総給付件数 外来（医科入院外[訪問]） 被扶養者70才-74才
                    inSql += " ,J301113"      '再掲 65歳以上７割判定対象者 本人一般
                    inSql += " ,J301114"      '再掲 65歳以上７割判定対象者 家族
                    inSql += " ,J301115"      '再掲 65歳以上７割判定対象者 計
                    inSql += " ,J301201"      '日数 外来（医科入院外[院外]） 本人
                    inSql += " ,J301202"      '日数 外来（医科入院外[院外]） 一般7才-69才
                    inSql += " ,J301203"      '日数 外来（医科入院外[院外]） 退職70才-74才
                    inSql += " ,J301204"      '日数 外来（医科入院外[院外]） 被扶養者70才-74才
                    inSql += " ,J301205"      '日数 外来（医科入院外[院内]） 本人
                    inSql += " ,J301206"      '日数 外来（医科入院外[院内]） 一般7才-69才
                    inSql += " ,J301207"      '日数 外来（医科入院外[院内]） 退職70才-74才
                    inSql += " ,J301208"      '日数 外来（医科入院外[院内]） 被扶養者70才-74才
                    inSql += " ,J301209"      '日数 外来（医科入院外[往診]） 本人
                    inSql += " ,J301210"      '日数 外来（医科入院外[往診]） 一般7才-69才
                    inSql += " ,J301211"      '日数 外来（医科入院外[往診]） 退職70才-74才
                    inSql += " ,J301212"      '日数 外来（医科入院外[往診]） 被扶養者70才-74才
                    inSql += " ,J301213"      '日数 外来（医科入院外[訪問]） 本人
                    inSql += " ,J301214"      '日数 外来（医科入院外[訪問]） 一般7才-69才
                    inSql += " ,J301215"      '日数 外来（医科入院外[訪問]） 退職70才-74才
                    inSql += " ,J301301"      '食事・生活療養（非該当者） 外来 本人
                    inSql += " ,J301302"      '食事・生活療養（非該当者） 外来 一般7才-69才
                    inSql += " ,J301303"      '食事・生活療養（非該当者） 外来 退職70才-74才
                    inSql += " ,J301304"      '食事・生活療養（非該当者） 外来 被扶養者70才-74才
                    inSql += " ,J301305"      '食事・生活療養（現役並み所得者） 外来 本人
                    inSql += " ,J301306"      '食事・生活療養（現役並み所得者） 外来 一般7才-69才
                    inSql += " ,J301307"      '食事・生活療養（現役並み所得者） 外来 退職70才-74才
                    inSql += " ,J301308"      '食事・生活療養（現役並み所得者） 外来 被扶養者70才-74才
                    inSql += " ,J301309"      '食事・生活療養（７割給付対象者） 外来 本人
                    inSql += " ,J301310"      '食事・生活療養（７割給付対象者） 外来 一般7才-69才
                    inSql += " ,J301311"      '食事・生活療養（７割給付対象者） 外来 退職70才-74才
                    inSql += " ,J301312"      '食事・生活療養（７割給付対象者） 外来 被扶養者70才-74才
                    inSql += " ,J301313"      '食事・生活療養（一般・低所得者） 外来 本人
                    inSql += " ,J301314"      '食事・生活療養（一般・低所得者） 外来 一般7才-69才
                    inSql += " ,J301315"      '食事・生活療養（一般・低所得者） 外来 退職70才-74才
                    inSql += " ,J301401"      '食事・生活療養（非該当者） 再掲患者 本人
                    inSql += " ,J301402"      '食事・生活療養（非該当者） 再掲患者 一般7才-69才
                    inSql += " ,J301403"      '食事・生活療養（非該当者） 再掲患者 退職70才-74才
                    inSql += " ,J301404"      '食事・生活療養（非該当者） 再掲患者 被扶養者70才-74才
                    inSql += " ,J301405"      '食事・生活療養（現役並み所得者） 再掲患者 本人
                    inSql += " ,J301406"      '食事・生活療養（現役並み所得者） 再掲患者 一般7才-69才
                    inSql += " ,J301407"      '食事・生活療養（現役並み所得者） 再掲患者 退職70才-74才
                    inSql += " ,J301408"      '食事・生活療養（現役並み所得者） 再掲患者 被扶養者70才-74才
                    inSql += " ,J301409"      '食事・生活療養（７割給付対象者） 再掲患者 本人
                    inSql += " ,J301410"      '食事・生活療養（７割給付対象者） 再掲患者 一般7才-69才
                    inSql += " ,J301411"      '食事・生活療養（７割給付対象者） 再掲患者 退職70才-74才
                    inSql += " ,J301412"      '食事・生活療養（７割給付対象者） 再掲患者 被扶養者70才-74才
                    inSql += " ,J301413"      '食事・生活療養（一般・低所得者） 再掲患者 本人
                    inSql += " ,J301414"      '食事・生活療養（一般・低所得者） 再掲患者 一般7才-69才
                    inSql += " ,J301415"      '食事・生活療養（一般・低所得者） 再掲患者 退職70才-74才
                    inSql += " ,J301501"      '件数 歯科（医科入院外[院内]）・調剤[院外]） 本人
                    inSql += " ,J301502"      '件数 歯科（医科入院外[院内]）・調剤[院外]） 一般（7才-69才）
                    inSql += " ,J301503"      '件数 歯科（医科入院外[院内]）・調剤[院外]） 退職（70才-74才）
                    inSql += " ,J301504"      '件数 歯科（医科入院外[院内]）・調剤[院外]） 被扶養者（70才-74才）
                    inSql += " ,J301505"      '件数 歯科（医療費） 本人
                    inSql += " ,J301506"      '件数 歯科（医療費） 一般（7才-69才）
                    inSql += " ,J301507"      '件数 歯科（医療費） 退職（70才-74才）
                    inSql += " ,J301508"      '件数 歯科（医療費） 被扶養者（70才-74才）
                    inSql += " ,J301509"      'うち歯科（DPC適応外包括） 本人
                    inSql += " ,J301510"      'うち歯科（DPC適応外包括） 一般（7才-69才）
                    inSql += " ,J301511"      'うち歯科（DPC適応外包括） 退職（70才-74才）
                    inSql += " ,J301512"      'うち歯科（DPC適応外包括） 被扶養者（70才-74才）
                    inSql += " ,J301513"      'うち歯科（DPC適応外出来高） 本人
                    inSql += " ,J301514"      'うち歯科（DPC適応外出来高） 一般（7才-69才）
                    inSql += " ,J301515"      'うち歯科（DPC適応外出来高） 退職（70才-74才）
                    inSql += " ,J301701"      '点数 歯科（医科入院外[院内]）・調剤[院外]） 本人
                    inSql += " ,J301702"      '点数 歯科（医科入院外[院内]）・調剤[院外]） 一般（7才-69才）
                    inSql += " ,J301703"      '点数 歯科（医科入院外[院内]）・調剤[院外]） 退職（70才-74才）
                    inSql += " ,J301704"      '点数 歯科（医科入院外[院内]）・調剤[院外]） 被扶養者（70才-74才）
                    inSql += " ,J301705"      '点数 歯科（医療費） 本人
                    inSql += " ,J301706"      '点数 歯科（医療費） 一般（7才-69才）
                    inSql += " ,J301707"      '点数 歯科（医療費） 退職（70才-74才）
                    inSql += " ,J301708"      '点数 歯科（医療費） 被扶養者（70才-74才）
                    inSql += " ,J301709"      'うち歯科（DPC適応外包括） 本人
                    inSql += " ,J301710"      'うち歯科（DPC適応外包括） 一般（7才-69才）
                    inSql += " ,J301711"      'うち歯科（DPC適応外包括） 退職（70才-74才）
                    inSql += " ,J301712"      'うち歯科（DPC適応外包括） 被扶養者（70才-74才）
                    inSql += " ,J301713"      'うち歯科（DPC適応外出来高） 本人
                    inSql += " ,J301714"      'うち歯科（DPC適応外出来高） 一般（7才-69才）
                    inSql += " ,J301715"      'うち歯科（DPC適応外出来高） 退職（70才-74才）
                    inSql += " ,J301801"      '日数 歯科（医科入院外[院内]）・調剤[院外]） 本人
                    inSql += " ,J301802"      '日数 歯科（医科入院外[院内]）・調剤[院外]） 一般（7才-69才）
                    inSql += " ,J301803"      '日数 歯科（医科入院外[院内]）・調剤[院外]） 退職（70才-74才）
                    inSql += " ,J301804"      '日数 歯科（医科入院外[院内]）・調剤[院外]） 被扶養者（70才-74才）
                    inSql += " ,J301805"      '日数 歯科（医療費） 本人
                    inSql += " ,J301806"      '日数 歯科（医療費） 一般（7才-69才）
                    inSql += " ,J301807"      '日数 歯科（医療費） 退職（70才-74才）
                    inSql += " ,J301808"      '日数 歯科（医療費） 被扶養者（70才-74才）
                    inSql += " ,J301809"      'うち歯科（DPC適応外包括） 本人
                    inSql += " ,J301810"      'うち歯科（DPC適応外包括） 一般（7才-69才）
                    inSql += " ,J301811"      'うち歯科（DPC適応外包括） 退職（70才-74才）
                    inSql += " ,J301812"      'うち歯科（DPC適応外包括） 被扶養者（70才-74才）
                    inSql += " ,J301813"      'うち歯科（DPC適応外出来高） 本人
                    inSql += " ,J301814"      'うち歯科（DPC適応外出来高） 一般（7才-69才）
                    inSql += " ,J301815"      'うち歯科（DPC適応外出来高） 退職（70才-74才）
                    inSql += " ,J301901"      '費用（医療費） 本人
                    inSql += " ,J301902"      '費用（医療費） 一般（7才-69才）
                    inSql += " ,J301903"      '費用（医療費） 退職（70才-74才）
                    inSql += " ,J301904"      '費用（医療費） 被扶養者（70才-74才）
                    inSql += " ,J301905"      'うち食事生活療養 本人
                    inSql += " ,J301906"      'うち食事生活療養 一般（7才-69才）
                    inSql += " ,J301907"      'うち食事生活療養 退職（70才-74才）
                    inSql += " ,J301908"      'うち食事生活療養 被扶養者（70才-74才）
                    inSql += " ,J301909"      '標準報酬月額 本人
                    inSql += " ,J301910"      '標準報酬月額 一般（7才-69才）
                    inSql += " ,J301911"      '標準報酬月額 退職（70才-74才）
                    inSql += " ,J301912"      '標準報酬月額 被扶養者（70才-74才）
                    inSql += " ,J301913"      '一部負担金等額 一般（7才-69才）
                    inSql += " ,J301914"      '一部負担金等額 退職（70才-74才）
                    inSql += " ,J301915"      '一部負担金等額 被扶養者（70才-74才）
                    inSql += ")"
                    inSql += " values("
                    ' NENDO is quoted as text, while TCD and HCD are written without quotes, so
                    ' their values must read as numbers in SQL. All three come from the result
                    ' row, not from the fields used in the filter.
                    inSql += " '" + Dr.Item("tb1_NENDO") + "'"                      '年度
                    inSql += "," & Dr.Item("tb1_TCD").ToString()                    '都道府県番号
                    inSql += "," & Dr.Item("tb1_HCD").ToString()                    '保険者番号（広域）
                    ' The first fifteen statistic columns, J301001 to J301015, get null. Every
                    ' column from J301101 onward gets 0. In SQL, arithmetic with null yields null,
                    ' while 0 adds nothing, so code that later updates or totals these rows treats
                    ' the two groups differently. Keep the split where it is when editing.
                    inSql += ",null"                                                '被保険者数（法別給付） 本人
                    inSql += ",null"                                                '被保険者数（法別給付） 一般6才-69才
                    inSql += ",null"                                                '被保険者数（法別給付） 退職6才-74才
                    inSql += ",null"                                                '被保険者数（法別給付） 70才-74才
                    inSql += ",null"                                                '被保険者数（法別給付） 家族6才-69才
                    inSql += ",null"                                                '被保険者数（法別給付） 家族一般7才-69才
                    inSql += ",null"                                                '被保険者数（法別給付） 家族退職7才-74才
                    inSql += ",null"                                                '被保険者数（法別給付） 被扶養者70才-74才
                    inSql += ",null"                                                '被保険者数（法別給付） 前期高齢者65才-74才
                    inSql += ",null"                                                '被保険者数（法別給付） 後期高齢者75才-
                    inSql += ",null"                                                '被保険者数（法別給付） 計
                    inSql += ",null"                                                '総給付件数 外来（医科入院外[院外]） 本人
                    inSql += ",null"                                                '総給付件数 外来（医科入院外[院外]） 一般7才-69才
                    inSql += ",null"                                                '総給付件数 外来（医科入院外[院外]） 退職70才-74才
                    inSql += ",null"                                                '総給付件数 外来（医科入院外[院外]） 被扶養者70才-74才
                    ' From here on, all 120 remaining values are 0. The trailing comments only
                    ' repeat the column comments. Which column each 0 reaches is decided by its
                    ' position in the list, not by the comment beside it.
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[院内]） 本人
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[院内]） 一般7才-69才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[院内]） 退職70才-74才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[院内]） 被扶養者70才-74才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[往診]） 本人
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[往診]） 一般7才-69才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[往診]） 退職70才-74才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[往診]） 被扶養者70才-74才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[訪問]） 本人
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[訪問]） 一般7才-69才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[訪問]） 退職70才-74才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[訪問]） 被扶養者70才-74才
                    inSql += ",0"                                                 '再掲 65歳以上７割判定対象者 本人一般
                    inSql += ",0"                                                 '再掲 65歳以上７割判定対象者 家族
                    inSql += ",0"                                                 '再掲 65歳以上７割判定対象者 計
                    inSql += ",0"                                                 '日数 外来（医科入院外[院外]） 本人
                    inSql += ",0"                                                 '日数 外来（医科入院外[院外]） 一般7才-69才
                    inSql += ",0"                                                 '日数 外来（医科入院外[院外]） 退職70才-74才
                    inSql += ",0"                                                 '日数 外来（医科入院外[院外]） 被扶養者70才-74才
                    inSql += ",0"                                                 '日数 外来（医科入院外[院内]） 本人
                    inSql += ",0"                                                 '日数 外来（医科入院外[院内]） 一般7才-69才
                    inSql += ",0"                                                 '日数 外来（医科入院外[院内]） 退職70才-74才
                    inSql += ",0"                                                 '日数 外来（医科入院外[院内]） 被扶養者70才-74才
                    inSql += ",0"                                                 '日数 外来（医科入院外[往診]） 本人
                    inSql += ",0"                                                 '日数 外来（医科入院外[往診]） 一般7才-69才
                    inSql += ",0"                                                 '日数 外来（医科入院外[往診]） 退職70才-74才
                    inSql += ",0"                                                 '日数 外来（医科入院外[往診]） 被扶養者70才-74才
                    inSql += ",0"                                                 '日数 外来（医科入院外[訪問]） 本人
                    inSql += ",0"                                                 '日数 外来（医科入院外[訪問]） 一般7才-69才
                    inSql += ",0"                                                 '日数 外来（医科入院外[訪問]） 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 外来 本人
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 外来 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 外来 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 外来 被扶養者70才-74才
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 外来 本人
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 外来 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 外来 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 外来 被扶養者70才-74才
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 外来 本人
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 外来 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 外来 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 外来 被扶養者70才-74才
                    inSql += ",0"                                                 '食事・生活療養（一般・低所得者） 外来 本人
                    inSql += ",0"                                                 '食事・生活療養（一般・低所得者） 外来 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（一般・低所得者） 外来 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 再掲患者 本人
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 再掲患者 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 再掲患者 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 再掲患者 被扶養者70才-74才
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 再掲患者 本人
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 再掲患者 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 再掲患者 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 再掲患者 被扶養者70才-74才
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 再掲患者 本人
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 再掲患者 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 再掲患者 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 再掲患者 被扶養者70才-74才
                    inSql += ",0"                                                 '食事・生活療養（一般・低所得者） 再掲患者 本人
                    inSql += ",0"                                                 '食事・生活療養（一般・低所得者） 再掲患者 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（一般・低所得者） 再掲患者 退職70才-74才
                    inSql += ",0"                                                 '件数 歯科（医科入院外[院内]）・調剤[院外]） 本人
                    inSql += ",0"                                                 '件数 歯科（医科入院外[院内]）・調剤[院外]） 一般（7才-69才）
                    inSql += ",0"                                                 '件数 歯科（医科入院外[院内]）・調剤[院外]） 退職（70才-74才）
                    inSql += ",0"                                                 '件数 歯科（医科入院外[院内]）・調剤[院外]） 被扶養者（70才-74才）
                    inSql += ",0"                                                 '件数 歯科（医療費） 本人
                    inSql += ",0"                                                 '件数 歯科（医療費） 一般（7才-69才）
                    inSql += ",0"                                                 '件数 歯科（医療費） 退職（70才-74才）
                    inSql += ",0"                                                 '件数 歯科（医療費） 被扶養者（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 本人
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 一般（7才-69才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 退職（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 被扶養者（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 本人
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 一般（7才-69才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 退職（70才-74才）
                    inSql += ",0"                                                 '点数 歯科（医科入院外[院内]）・調剤[院外]） 本人
                    inSql += ",0"                                                 '点数 歯科（医科入院外[院内]）・調剤[院外]） 一般（7才-69才）
                    inSql += ",0"                                                 '点数 歯科（医科入院外[院内]）・調剤[院外]） 退職（70才-74才）
                    inSql += ",0"                                                 '点数 歯科（医科入院外[院内]）・調剤[院外]） 被扶養者（70才-74才）
                    inSql += ",0"                                                 '点数 歯科（医療費） 本人
                    inSql += ",0"                                                 '点数 歯科（医療費） 一般（7才-69才）
                    inSql += ",0"                                                 '点数 歯科（医療費） 退職（70才-74才）
                    inSql += ",0"                                                 '点数 歯科（医療費） 被扶養者（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 本人
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 一般（7才-69才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 退職（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 被扶養者（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 本人
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 一般（7才-69才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 退職（70才-74才）
                    inSql += ",0"                                                 '日数 歯科（医科入院外[院内]）・調剤[院外]） 本人
                    inSql += ",0"                                                 '日数 歯科（医科入院外[院内]）・調剤[院外]） 一般（7才-69才）
                    inSql += ",0"                                                 '日数 歯科（医科入院外[院内]）・調剤[院外]） 退職（70才-74才）
                    inSql += ",0"                                                 '日数 歯科（医科入院外[院内]）・調剤[院外]） 被扶養者（70才-74才）
                    inSql += ",0"                                                 '日数 歯科（医療費） 本人
                    inSql += ",0"                                                 '日数 歯科（医療費） 一般（7才-69才）
                    inSql += ",0"                                                 '日数 歯科（医療費） 退職（70才-74才）
                    inSql += ",0"                                                 '日数 歯科（医療費） 被扶養者（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 本人
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 一般（7才-69才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 退職（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 被扶養者（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 本人
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 一般（7才-69才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 退職（70才-74才）
                    inSql += ",0"                                                 '費用（医療費） 本人
                    inSql += ",0"                                                 '費用（医療費） 一般（7才-69才）
                    inSql += ",0"                                                 '費用（医療費） 退職（70才-74才）
                    inSql += ",0"                                                 '費用（医療費） 被扶養者（70才-74才）
                    inSql += ",0"                                                 'うち食事生活療養 本人
                    inSql += ",0"                                                 'うち食事生活療養 一般（7才-69才）
                    inSql += ",0"                                                 'うち食事生活療養 退職（70才-74才）
                    inSql += ",0"                                                 'うち食事生活療養 被扶養者（70才-74才）
                    inSql += ",0"                                                 '標準報酬月額 本人
                    inSql += ",0"                                                 '標準報酬月額 一般（7才-69才）
                    inSql += ",0"                                                 '標準報酬月額 退職（70才-74才）
                    inSql += ",0"                                                 '標準報酬月額 被扶養者（70才-74才）
                    inSql += ",0"                                                 '一部負担金等額 一般（7才-69才）
                    inSql += ",0"                                                 '一部負担金等額 退職（70才-74才）
                    inSql += ",0"                                                 '一部負担金等額 被扶養者（70才-74才）
                    inSql += ");"

                    'ワークテーブルINSERT
                    db.ExecuteSql(inSql, -1)

                Loop

            End If

            ' Reached only after the delete, the select and every insert have succeeded, including
            ' the case with zero rows.
            blnRst = True

        Catch ex As Exception
            ' Puts the method name in front of the message and keeps the original exception as
            ' InnerException. Because this Catch always throws, the method never returns False.
            Throw New Exception("J07022FS3 " + ex.Message, ex)
        Finally
            ' Runs on success and on failure. Dr is still Nothing if ExecuteSql2 throws, which is
            ' why it is checked first. The reader stays open for the whole loop, while each insert
            ' runs through the same db, and is closed only here.
            If Dr IsNot Nothing Then Dr.Dispose()
        End Try

        ' Always True when this line is reached.
        Return blnRst

    End Function
    ''' <summary>
    ''' 0-2-1-4シート
    ''' </summary>
    ''' <param name="g選択"></param>
    ''' <returns></returns>
    Public Function J07022FS4(g選択 As Integer) As Boolean

        ' Same steps as J07022FS3, but on JISYFINP4 with J401 columns. The select here is
        ' identical, so with the same fields and g選択 both work tables get the same set of NENDO,
        ' TCD and HCD keys. A filter changed in only one method makes the two tables disagree.
        Dim Dr As OdbcDataReader = Nothing
        ' Becomes True only at the end of the Try, and no path sets it to False.
        Dim blnRst As Boolean = False

        'ワークテーブル-クリア
        Dim sql As String = "delete from JISYFINP4;"

        'SQL文の設定
        Dim wSql As String = "select "
        ' These aliases are the names Dr.Item reads in the insert below; the two must stay in
        ' step.
        wSql += " tb1.NENDO as tb1_NENDO"       '反映確認
        wSql += ",tb1.TCD as tb1_TCD"       '反映確認
        wSql += ",tb1.HCD as tb1_HCD"       '反映確認
        wSql += " from JISY08F21C as tb1"
        ' Date-to-text conversion as in J07022FS3. The literal depends on the current culture, and
        ' a mismatch with the stored NENDO silently selects nothing.
        wSql += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        ' The TCD filter always applies, so each call covers one TCD whatever g選択 is.
        wSql += " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Same insurer choice as in J07022FS3. g選択 = 0 takes only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 takes
        ' every HCD with SEL = 1 in 保険者マスタ, and any other value matches nothing after JISYFINP4
        ' has been emptied. The scalar subquery must return at most one SEL per TCD and HCD pair,
        ' and a missing master row makes that insurer drop out.
        wSql += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & g選択.ToString() & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " &
                   " and  HCD = tb1.HCD) " &
                   " = 1 " &
                   " and   " & g選択.ToString() & "= 1))"
        ' Inclusive numeric range, 1 through 887. The leading zeros in 001 have no effect, and the
        ' range also limits the single insurer picked with g選択 = 0.
        wSql += "  and  tb1.HCD between 001 and 887"
        ' Only DIV = 1 rows produce work rows, in both g選択 modes.
        wSql += "  and  tb1.DIV = 1"

        ' The delete comes first and always runs. A failure part way leaves JISYFINP4 emptied or
        ' partly filled, because this method undoes nothing.
        Try
            'ワークテーブルクリア
            db.ExecuteSql(sql, -1)

            'データ取得
            Dr = db.ExecuteSql2(wSql, -1)

            ' No rows means no inserts and an empty JISYFINP4, still reported as True.
            If Dr.HasRows = True Then

                ' One insert per source row. Repeated source keys give repeated insert attempts
                ' into JISYFINP4.
                Do Until (Dr.Read = False)

                    'データ取得
                    'INSERT文作成
                    Dim inSql As String = "insert into JISYFINP4("
                    ' Positional match as in J07022FS3: 3 keys plus 135 J401 columns in nine
                    ' groups of fifteen, with no J4016xx group, against 138 values. Any change
                    ' here must be mirrored at the same place in the values list.
                    inSql += "  NENDO"        '年度
                    inSql += " ,TCD"        '都道府県番号
                    inSql += " ,HCD"        '保険者番号（広域）
                    inSql += " ,J401001"      '被保険者数（法別給付） 本人
                    inSql += " ,J401002"      '被保険者数（法別給付） 一般6才-69才
                    inSql += " ,J401003"      '被保険者数（法別給付） 退職6才-74才
                    inSql += " ,J401004"      '被保険者数（法別給付） 70才-74才
                    inSql += " ,J401005"      '被保険者数（法別給付） 家族6才-69才
                    inSql += " ,J401006"      '被保険者数（法別給付） 家族一般7才-69才
                    inSql += " ,J401007"      '被保険者数（法別給付） 家族退職7才-74才
                    inSql += " ,J401008"      '被保険者数（法別給付） 被扶養者70才-74才
                    inSql += " ,J401009"      '被保険者数（法別給付） 前期高齢者65才-74才
                    inSql += " ,J401010"      '被保険者数（法別給付） 後期高齢者75才-
                    inSql += " ,J401011"      '被保険者数（法別給付） 計
                    inSql += " ,J401012"      '総給付件数 外来（医科入院外[院外]） 本人
                    inSql += " ,J401013"      '総給付件数 外来（医科入院外[院外]） 一般7才-69才
                    inSql += " ,J401014"      '総給付件数 外来（医科入院外[院外]） 退職70才-74才
                    inSql += " ,J401015"      '総給付件数 外来（医科入院外[院外]） 被扶養者70才-74才
                    inSql += " ,J401101"      '総給付件数 外来（医科入院外[院内]） 本人
                    inSql += " ,J401102"      '総給付件数 外来（医科入院外[院内]） 一般7才-69才
                    inSql += " ,J401103"      '総給付件数 外来（医科入院外[院内]） 退職70才-74才
                    inSql += " ,J401104"      '総給付件数 外来（医科入院外[院内]） 被扶養者70才-74才
                    inSql += " ,J401105"      '総給付件数 外来（医科入院外[往診]） 本人
                    inSql += " ,J401106"      '総給付件数 外来（医科入院外[往診]） 一般7才-69才
                    inSql += " ,J401107"      '総給付件数 外来（医科入院外[往診]） 退職70才-74才
                    inSql += " ,J401108"      '総給付件数 外来（医科入院外[往診]） 被扶養者70才-74才
                    inSql += " ,J401109"      '総給付件数 外来（医科入院外[訪問]） 本人
                    inSql += " ,J401110"      '総給付件数 外来（医科入院外[訪問]） 一般7才-69才
                    inSql += " ,J401111"      '総給付件数 外来（医科入院外[訪問]） 退職70才-74才
                    inSql += " ,J401112"      '総給付件数 外来（医科入院外[訪問]） 被扶養者70才-74才
                    inSql += " ,J401113"      '再掲 65歳以上７割判定対象者 本人一般
                    inSql += " ,J401114"      '再掲 65歳以上７割判定対象者 家族
                    inSql += " ,J401115"      '再掲 65歳以上７割判定対象者 計
                    inSql += " ,J401201"      '日数 外来（医科入院外[院外]） 本人
                    inSql += " ,J401202"      '日数 外来（医科入院外[院外]） 一般7才-69才
                    inSql += " ,J401203"      '日数 外来（医科入院外[院外]） 退職70才-74才
                    inSql += " ,J401204"      '日数 外来（医科入院外[院外]） 被扶養者70才-74才
                    inSql += " ,J401205"      '日数 外来（医科入院外[院内]） 本人
                    inSql += " ,J401206"      '日数 外来（医科入院外[院内]） 一般7才-69才
                    inSql += " ,J401207"      '日数 外来（医科入院外[院内]） 退職70才-74才
                    inSql += " ,J401208"      '日数 外来（医科入院外[院内]） 被扶養者70才-74才
                    inSql += " ,J401209"      '日数 外来（医科入院外[往診]） 本人
                    inSql += " ,J401210"      '日数 外来（医科入院外[往診]） 一般7才-69才
                    inSql += " ,J401211"      '日数 外来（医科入院外[往診]） 退職70才-74才
                    inSql += " ,J401212"      '日数 外来（医科入院外[往診]） 被扶養者70才-74才
                    inSql += " ,J401213"      '日数 外来（医科入院外[訪問]） 本人
                    inSql += " ,J401214"      '日数 外来（医科入院外[訪問]） 一般7才-69才
                    inSql += " ,J401215"      '日数 外来（医科入院外[訪問]） 退職70才-74才
                    inSql += " ,J401301"      '食事・生活療養（非該当者） 外来 本人
                    inSql += " ,J401302"      '食事・生活療養（非該当者） 外来 一般7才-69才
                    inSql += " ,J401303"      '食事・生活療養（非該当者） 外来 退職70才-74才
                    inSql += " ,J401304"      '食事・生活療養（非該当者） 外来 被扶養者70才-74才
                    inSql += " ,J401305"      '食事・生活療養（現役並み所得者） 外来 本人
                    inSql += " ,J401306"      '食事・生活療養（現役並み所得者） 外来 一般7才-69才
                    inSql += " ,J401307"      '食事・生活療養（現役並み所得者） 外来 退職70才-74才
                    inSql += " ,J401308"      '食事・生活療養（現役並み所得者） 外来 被扶養者70才-74才
                    inSql += " ,J401309"      '食事・生活療養（７割給付対象者） 外来 本人
                    inSql += " ,J401310"      '食事・生活療養（７割給付対象者） 外来 一般7才-69才
                    inSql += " ,J401311"      '食事・生活療養（７割給付対象者） 外来 退職70才-74才
                    inSql += " ,J401312"      '食事・生活療養（７割給付対象者） 外来 被扶養者70才-74才
                    inSql += " ,J401313"      '食事・生活療養（一般・低所得者） 外来 本人
                    inSql += " ,J401314"      '食事・生活療養（一般・低所得者） 外来 一般7才-69才
                    inSql += " ,J401315"      '食事・生活療養（一般・低所得者） 外来 退職70才-74才
                    inSql += " ,J401401"      '食事・生活療養（非該当者） 再掲患者 本人
                    inSql += " ,J401402"      '食事・生活療養（非該当者） 再掲患者 一般7才-69才
                    inSql += " ,J401403"      '食事・生活療養（非該当者） 再掲患者 退職70才-74才
                    inSql += " ,J401404"      '食事・生活療養（非該当者） 再掲患者 被扶養者70才-74才
                    inSql += " ,J401405"      '食事・生活療養（現役並み所得者） 再掲患者 本人
                    inSql += " ,J401406"      '食事・生活療養（現役並み所得者） 再掲患者 一般7才-69才
                    inSql += " ,J401407"      '食事・生活療養（現役並み所得者） 再掲患者 退職70才-74才
                    inSql += " ,J401408"      '食事・生活療養（現役並み所得者） 再掲患者 被扶養者70才-74才
                    inSql += " ,J401409"      '食事・生活療養（７割給付対象者） 再掲患者 本人
                    inSql += " ,J401410"      '食事・生活療養（７割給付対象者） 再掲患者 一般7才-69才
                    inSql += " ,J401411"      '食事・生活療養（７割給付対象者） 再掲患者 退職70才-74才
                    inSql += " ,J401412"      '食事・生活療養（７割給付対象者） 再掲患者 被扶養者70才-74才
                    inSql += " ,J401413"      '食事・生活療養（一般・低所得者） 再掲患者 本人
                    inSql += " ,J401414"      '食事・生活療養（一般・低所得者） 再掲患者 一般7才-69才
                    inSql += " ,J401415"      '食事・生活療養（一般・低所得者） 再掲患者 退職70才-74才
                    inSql += " ,J401501"      '件数 歯科（医科入院外[院内]）・調剤[院外]） 本人
                    inSql += " ,J401502"      '件数 歯科（医科入院外[院内]）・調剤[院外]） 一般（7才-69才）
                    inSql += " ,J401503"      '件数 歯科（医科入院外[院内]）・調剤[院外]） 退職（70才-74才）
                    inSql += " ,J401504"      '件数 歯科（医科入院外[院内]）・調剤[院外]） 被扶養者（70才-74才）
                    inSql += " ,J401505"      '件数 歯科（医療費） 本人
                    inSql += " ,J401506"      '件数 歯科（医療費） 一般（7才-69才）
                    inSql += " ,J401507"      '件数 歯科（医療費） 退職（70才-74才）
                    inSql += " ,J401508"      '件数 歯科（医療費） 被扶養者（70才-74才）
                    inSql += " ,J401509"      'うち歯科（DPC適応外包括） 本人
                    inSql += " ,J401510"      'うち歯科（DPC適応外包括） 一般（7才-69才）
                    inSql += " ,J401511"      'うち歯科（DPC適応外包括） 退職（70才-74才）
                    inSql += " ,J401512"      'うち歯科（DPC適応外包括） 被扶養者（70才-74才）
                    inSql += " ,J401513"      'うち歯科（DPC適応外出来高） 本人
                    inSql += " ,J401514"      'うち歯科（DPC適応外出来高） 一般（7才-69才）
                    inSql += " ,J401515"      'うち歯科（DPC適応外出来高） 退職（70才-74才）
                    inSql += " ,J401701"      '点数 歯科（医科入院外[院内]）・調剤[院外]） 本人
                    inSql += " ,J401702"      '点数 歯科（医科入院外[院内]）・調剤[院外]） 一般（7才-69才）
                    inSql += " ,J401703"      '点数 歯科（医科入院外[院内]）・調剤[院外]） 退職（70才-74才）
                    inSql += " ,J401704"      '点数 歯科（医科入院外[院内]）・調剤[院外]） 被扶養者（70才-74才）
                    inSql += " ,J401705"      '点数 歯科（医療費） 本人
                    inSql += " ,J401706"      '点数 歯科（医療費） 一般（7才-69才）
                    inSql += " ,J401707"      '点数 歯科（医療費） 退職（70才-74才）
                    inSql += " ,J401708"      '点数 歯科（医療費） 被扶養者（70才-74才）
                    inSql += " ,J401709"      'うち歯科（DPC適応外包括） 本人
                    inSql += " ,J401710"      'うち歯科（DPC適応外包括） 一般（7才-69才）
                    inSql += " ,J401711"      'うち歯科（DPC適応外包括） 退職（70才-74才）
                    inSql += " ,J401712"      'うち歯科（DPC適応外包括） 被扶養者（70才-74才）
                    inSql += " ,J401713"      'うち歯科（DPC適応外出来高） 本人
                    inSql += " ,J401714"      'うち歯科（DPC適応外出来高） 一般（7才-69才）
                    inSql += " ,J401715"      'うち歯科（DPC適応外出来高） 退職（70才-74才）
                    inSql += " ,J401801"      '日数 歯科（医科入院外[院内]）・調剤[院外]） 本人
                    inSql += " ,J401802"      '日数 歯科（医科入院外[院内]）・調剤[院外]） 一般（7才-69才）
                    inSql += " ,J401803"      '日数 歯科（医科入院外[院内]）・調剤[院外]） 退職（70才-74才）
                    inSql += " ,J401804"      '日数 歯科（医科入院外[院内]）・調剤[院外]） 被扶養者（70才-74才）
                    inSql += " ,J401805"      '日数 歯科（医療費） 本人
                    inSql += " ,J401806"      '日数 歯科（医療費） 一般（7才-69才）
                    inSql += " ,J401807"      '日数 歯科（医療費） 退職（70才-74才）
                    inSql += " ,J401808"      '日数 歯科（医療費） 被扶養者（70才-74才）
                    inSql += " ,J401809"      'うち歯科（DPC適応外包括） 本人
                    inSql += " ,J401810"      'うち歯科（DPC適応外包括） 一般（7才-69才）
                    inSql += " ,J401811"      'うち歯科（DPC適応外包括） 退職（70才-74才）
                    inSql += " ,J401812"      'うち歯科（DPC適応外包括） 被扶養者（70才-74才）
                    inSql += " ,J401813"      'うち歯科（DPC適応外出来高） 本人
                    inSql += " ,J401814"      'うち歯科（DPC適応外出来高） 一般（7才-69才）
                    inSql += " ,J401815"      'うち歯科（DPC適応外出来高） 退職（70才-74才）
                    inSql += " ,J401901"      '費用（医療費） 本人
                    inSql += " ,J401902"      '費用（医療費） 一般（7才-69才）
                    inSql += " ,J401903"      '費用（医療費） 退職（70才-74才）
                    inSql += " ,J401904"      '費用（医療費） 被扶養者（70才-74才）
                    inSql += " ,J401905"      'うち食事生活療養 本人
                    inSql += " ,J401906"      'うち食事生活療養 一般（7才-69才）
                    inSql += " ,J401907"      'うち食事生活療養 退職（70才-74才）
                    inSql += " ,J401908"      'うち食事生活療養 被扶養者（70才-74才）
                    inSql += " ,J401909"      '標準報酬月額 本人
                    inSql += " ,J401910"      '標準報酬月額 一般（7才-69才）
                    inSql += " ,J401911"      '標準報酬月額 退職（70才-74才）
                    inSql += " ,J401912"      '標準報酬月額 被扶養者（70才-74才）
                    inSql += " ,J401913"      '一部負担金等額 一般（7才-69才）
                    inSql += " ,J401914"      '一部負担金等額 退職（70才-74才）
                    inSql += " ,J401915"      '一部負担金等額 被扶養者（70才-74才）
                    inSql += ")"
                    inSql += " values("
                    ' Only NENDO is quoted. TCD and HCD go in unquoted and must read as numbers.
                    inSql += " '" + Dr.Item("tb1_NENDO") + "'"                      '年度
                    inSql += "," & Dr.Item("tb1_TCD").ToString()                    '都道府県番号
                    inSql += "," & Dr.Item("tb1_HCD").ToString()                    '保険者番号（広域）
                    ' J401001 to J401015 get null, and every later column gets 0, mirroring
                    ' J07022FS3. Arithmetic on a null column yields null, so the split matters to
                    ' whatever fills or totals these rows.
                    inSql += ",null"                                                '被保険者数（法別給付） 本人
                    inSql += ",null"                                                '被保険者数（法別給付） 一般6才-69才
                    inSql += ",null"                                                '被保険者数（法別給付） 退職6才-74才
                    inSql += ",null"                                                '被保険者数（法別給付） 70才-74才
                    inSql += ",null"                                                '被保険者数（法別給付） 家族6才-69才
                    inSql += ",null"                                                '被保険者数（法別給付） 家族一般7才-69才
                    inSql += ",null"                                                '被保険者数（法別給付） 家族退職7才-74才
                    inSql += ",null"                                                '被保険者数（法別給付） 被扶養者70才-74才
                    inSql += ",null"                                                '被保険者数（法別給付） 前期高齢者65才-74才
                    inSql += ",null"                                                '被保険者数（法別給付） 後期高齢者75才-
                    inSql += ",null"                                                '被保険者数（法別給付） 計
                    inSql += ",null"                                                '総給付件数 外来（医科入院外[院外]） 本人
                    inSql += ",null"                                                '総給付件数 外来（医科入院外[院外]） 一般7才-69才
                    inSql += ",null"                                                '総給付件数 外来（医科入院外[院外]） 退職70才-74才
                    inSql += ",null"                                                '総給付件数 外来（医科入院外[院外]） 被扶養者70才-74才
                    ' All 120 remaining values are 0. Their position in the list, not the trailing
                    ' comment, decides which J401 column each one fills.
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[院内]） 本人
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[院内]） 一般7才-69才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[院内]） 退職70才-74才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[院内]） 被扶養者70才-74才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[往診]） 本人
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[往診]） 一般7才-69才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[往診]） 退職70才-74才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[往診]） 被扶養者70才-74才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[訪問]） 本人
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[訪問]） 一般7才-69才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[訪問]） 退職70才-74才
                    inSql += ",0"                                                 '総給付件数 外来（医科入院外[訪問]） 被扶養者70才-74才
                    inSql += ",0"                                                 '再掲 65歳以上７割判定対象者 本人一般
                    inSql += ",0"                                                 '再掲 65歳以上７割判定対象者 家族
                    inSql += ",0"                                                 '再掲 65歳以上７割判定対象者 計
                    inSql += ",0"                                                 '日数 外来（医科入院外[院外]） 本人
                    inSql += ",0"                                                 '日数 外来（医科入院外[院外]） 一般7才-69才
                    inSql += ",0"                                                 '日数 外来（医科入院外[院外]） 退職70才-74才
                    inSql += ",0"                                                 '日数 外来（医科入院外[院外]） 被扶養者70才-74才
                    inSql += ",0"                                                 '日数 外来（医科入院外[院内]） 本人
                    inSql += ",0"                                                 '日数 外来（医科入院外[院内]） 一般7才-69才
                    inSql += ",0"                                                 '日数 外来（医科入院外[院内]） 退職70才-74才
                    inSql += ",0"                                                 '日数 外来（医科入院外[院内]） 被扶養者70才-74才
                    inSql += ",0"                                                 '日数 外来（医科入院外[往診]） 本人
                    inSql += ",0"                                                 '日数 外来（医科入院外[往診]） 一般7才-69才
                    inSql += ",0"                                                 '日数 外来（医科入院外[往診]） 退職70才-74才
                    inSql += ",0"                                                 '日数 外来（医科入院外[往診]） 被扶養者70才-74才
                    inSql += ",0"                                                 '日数 外来（医科入院外[訪問]） 本人
                    inSql += ",0"                                                 '日数 外来（医科入院外[訪問]） 一般7才-69才
                    inSql += ",0"                                                 '日数 外来（医科入院外[訪問]） 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 外来 本人
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 外来 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 外来 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 外来 被扶養者70才-74才
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 外来 本人
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 外来 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 外来 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 外来 被扶養者70才-74才
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 外来 本人
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 外来 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 外来 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 外来 被扶養者70才-74才
                    inSql += ",0"                                                 '食事・生活療養（一般・低所得者） 外来 本人
                    inSql += ",0"                                                 '食事・生活療養（一般・低所得者） 外来 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（一般・低所得者） 外来 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 再掲患者 本人
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 再掲患者 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 再掲患者 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（非該当者） 再掲患者 被扶養者70才-74才
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 再掲患者 本人
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 再掲患者 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 再掲患者 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（現役並み所得者） 再掲患者 被扶養者70才-74才
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 再掲患者 本人
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 再掲患者 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 再掲患者 退職70才-74才
                    inSql += ",0"                                                 '食事・生活療養（７割給付対象者） 再掲患者 被扶養者70才-74才
                    inSql += ",0"                                                 '食事・生活療養（一般・低所得者） 再掲患者 本人
                    inSql += ",0"                                                 '食事・生活療養（一般・低所得者） 再掲患者 一般7才-69才
                    inSql += ",0"                                                 '食事・生活療養（一般・低所得者） 再掲患者 退職70才-74才
                    inSql += ",0"                                                 '件数 歯科（医科入院外[院内]）・調剤[院外]） 本人
                    inSql += ",0"                                                 '件数 歯科（医科入院外[院内]）・調剤[院外]） 一般（7才-69才）
                    inSql += ",0"                                                 '件数 歯科（医科入院外[院内]）・調剤[院外]） 退職（70才-74才）
                    inSql += ",0"                                                 '件数 歯科（医科入院外[院内]）・調剤[院外]） 被扶養者（70才-74才）
                    inSql += ",0"                                                 '件数 歯科（医療費） 本人
                    inSql += ",0"                                                 '件数 歯科（医療費） 一般（7才-69才）
                    inSql += ",0"                                                 '件数 歯科（医療費） 退職（70才-74才）
                    inSql += ",0"                                                 '件数 歯科（医療費） 被扶養者（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 本人
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 一般（7才-69才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 退職（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 被扶養者（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 本人
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 一般（7才-69才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 退職（70才-74才）
                    inSql += ",0"                                                 '点数 歯科（医科入院外[院内]）・調剤[院外]） 本人
                    inSql += ",0"                                                 '点数 歯科（医科入院外[院内]）・調剤[院外]） 一般（7才-69才）
                    inSql += ",0"                                                 '点数 歯科（医科入院外[院内]）・調剤[院外]） 退職（70才-74才）
                    inSql += ",0"                                                 '点数 歯科（医科入院外[院内]）・調剤[院外]） 被扶養者（70才-74才）
                    inSql += ",0"                                                 '点数 歯科（医療費） 本人
                    inSql += ",0"                                                 '点数 歯科（医療費） 一般（7才-69才）
                    inSql += ",0"                                                 '点数 歯科（医療費） 退職（70才-74才）
                    inSql += ",0"                                                 '点数 歯科（医療費） 被扶養者（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 本人
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 一般（7才-69才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 退職（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 被扶養者（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 本人
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 一般（7才-69才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 退職（70才-74才）
                    inSql += ",0"                                                 '日数 歯科（医科入院外[院内]）・調剤[院外]） 本人
                    inSql += ",0"                                                 '日数 歯科（医科入院外[院内]）・調剤[院外]） 一般（7才-69才）
                    inSql += ",0"                                                 '日数 歯科（医科入院外[院内]）・調剤[院外]） 退職（70才-74才）
                    inSql += ",0"                                                 '日数 歯科（医科入院外[院内]）・調剤[院外]） 被扶養者（70才-74才）
                    inSql += ",0"                                                 '日数 歯科（医療費） 本人
                    inSql += ",0"                                                 '日数 歯科（医療費） 一般（7才-69才）
                    inSql += ",0"                                                 '日数 歯科（医療費） 退職（70才-74才）
                    inSql += ",0"                                                 '日数 歯科（医療費） 被扶養者（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 本人
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 一般（7才-69才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 退職（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外包括） 被扶養者（70才-74才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 本人
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 一般（7才-69才）
                    inSql += ",0"                                                 'うち歯科（DPC適応外出来高） 退職（70才-74才）
                    inSql += ",0"                                                 '費用（医療費） 本人
                    inSql += ",0"                                                 '費用（医療費） 一般（7才-69才）
                    inSql += ",0"                                                 '費用（医療費） 退職（70才-74才）
                    inSql += ",0"                                                 '費用（医療費） 被扶養者（70才-74才）
                    inSql += ",0"                                                 'うち食事生活療養 本人
                    inSql += ",0"                                                 'うち食事生活療養 一般（7才-69才）
                    inSql += ",0"                                                 'うち食事生活療養 退職（70才-74才）
                    inSql += ",0"                                                 'うち食事生活療養 被扶養者（70才-74才）
                    inSql += ",0"                                                 '標準報酬月額 本人
                    inSql += ",0"                                                 '標準報酬月額 一般（7才-69才）
                    inSql += ",0"                                                 '標準報酬月額 退職（70才-74才）
                    inSql += ",0"                                                 '標準報酬月額 被扶養者（70才-74才）
                    inSql += ",0"                                                 '一部負担金等額 一般（7才-69才）
                    inSql += ",0"                                                 '一部負担金等額 退職（70才-74才）
                    inSql += ",0"                                                 '一部負担金等額 被扶養者（70才-74才）
                    inSql += ");"

                    'ワークテーブルINSERT
                    db.ExecuteSql(inSql, -1)

                Loop

            End If

            ' Reached only when every statement succeeded, zero rows included.
            blnRst = True

        Catch ex As Exception
            ' The method name prefix tells which of the two sheets failed; the original exception
            ' is kept as InnerException.
            Throw New Exception("J07022FS4 " + ex.Message, ex)
        Finally
            ' Closes the reader on every path. Dr is Nothing only if the select itself failed.
            If Dr IsNot Nothing Then Dr.Dispose()
        End Try

        ' Always True here; failures leave through the Catch instead.
        Return blnRst

    End Function

End Class
