Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Text
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class FPDCLASS別添

    ''' <summary>
    ''' Writes one CSV line per month and insurer in the requested range for prefecture code
    ''' pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. g選択 = 0 exports only insurer pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. g選択 = 1 ignores that number and
    ''' exports every insurer whose 保険者マスタ.SEL is 1. Any other value matches no row. The file at
    ''' pPATH is replaced, and it is removed again when no data lines were written.
    ''' </summary>
    Public Function HB01021CV(ByVal gS_TUKI As String, ByVal gE_TUKI As String, g選択 As Integer, ByVal pPATH As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim eReader As Odbc.OdbcDataReader = Nothing

        Dim sSQL As String = ""
        Dim strOUT As String = ""
        Dim FileOpen As Boolean = False

        'ワーク作成
        sSQL = "select "
        ' The "As" aliases are the keys the reader uses below. Renaming a column or alias here
        ' means changing the matching eReader(...) key as well.
        sSQL += " tb1.TUKI As tb1_TUKI"      '処理年月
        sSQL += ",tb1.TCD As tb1_TCD"       '登録者コード
        sSQL += ",tb1.HCD As tb1_HCD"       '保健者番号
        ' The 175 data columns follow the same order as the heading list and the output line. A
        ' column added, removed or moved here must be changed in all three lists, or headings and
        ' values shift against each other. Each CSV line has 3 + 175 = 178 fields.
        sSQL += ",tb1.H0011 As tb1_H0011"      '被保険者（家族）・療養（10割）
        sSQL += ",tb1.H0012 As tb1_H0012"      '被保険者（家族）・療養（９～８割）
        sSQL += ",tb1.H0013 As tb1_H0013"      '被保険者（家族）・療養（７割）
        sSQL += ",tb1.H0014 As tb1_H0014"      '被保険者（家族）・療養（小  計）
        sSQL += ",tb1.H0017 As tb1_H0017"      '被保険者（家族）の計・療養の給付件数
        sSQL += ",tb1.H0301 As tb1_H0301"      '被保険者（家族）・入院（10割）
        sSQL += ",tb1.H0302 As tb1_H0302"      '被保険者（家族）・入院（９～８割）
        sSQL += ",tb1.H0303 As tb1_H0303"      '被保険者（家族）・入院（７割・Ｋ２のみ）
        sSQL += ",tb1.H0304 As tb1_H0304"      '被保険者（家族）・入院（小    計）
        sSQL += ",tb1.H0307 As tb1_H0307"      '入院件数（再掲）
        sSQL += ",tb1.H0021 As tb1_H0021"      '被保険者（家族）・入院外（10割）
        sSQL += ",tb1.H0023 As tb1_H0023"      '被保険者（家族）・入院外（９～８割）
        sSQL += ",tb1.H0024 As tb1_H0024"      '被保険者（家族）・入院外（７割・Ｋ２のみ）
        sSQL += ",tb1.H0027 As tb1_H0027"      '被保険者（家族）・入院外（小  計）
        sSQL += ",tb1.H0031 As tb1_H0031"      '被保険者計（家族を除く）・療養（10割）
        sSQL += ",tb1.H0032 As tb1_H0032"      '被保険者計（家族を除く）・療養（９～８割）
        sSQL += ",tb1.H0033 As tb1_H0033"      '被保険者計（家族を除く）・療養（７割）
        sSQL += ",tb1.H0034 As tb1_H0034"      '被保険者計（家族を除く）・療養（小  計）
        sSQL += ",tb1.H0037 As tb1_H0037"      '被保険者計（家族を除く）・療養の給付件数
        ' Columns are not grouped by table: tb5 fields sit between tb1 groups. Keep this sequence
        ' as it is, because the heading and the data line depend on it.
        sSQL += ",tb5.H1261 As tb5_H1261"      '一般、低所得Ⅱ・70 歳未満、療養（10割）
        sSQL += ",tb5.H1262 As tb5_H1262"      '一般、低所得Ⅱ・70 歳未満、療養（9～8割）
        sSQL += ",tb5.H1263 As tb5_H1263"      '一般、低所得Ⅱ・70 歳未満、療養（7割）
        sSQL += ",tb5.H1264 As tb5_H1264"      '一般、低所得Ⅱ・70 歳未満、療養（小計）
        sSQL += ",tb5.H1267 As tb5_H1267"      '一般、低所得Ⅱ・70 歳未満、療養件数
        sSQL += ",tb5.H1271 As tb5_H1271"      '低所得Ⅰ・70 歳未満、療養（10割）
        sSQL += ",tb5.H1272 As tb5_H1272"      '低所得Ⅰ・70 歳未満、療養（9～8割）
        sSQL += ",tb5.H1273 As tb5_H1273"      '低所得Ⅰ・70 歳未満、療養（7割）
        sSQL += ",tb5.H1274 As tb5_H1274"      '低所得Ⅰ・70 歳未満、療養（小計）
        sSQL += ",tb5.H1277 As tb5_H1277"      '低所得Ⅰ・70 歳未満、療養件数
        sSQL += ",tb5.H1281 As tb5_H1281"      '一般、低所得Ⅱ・70 歳以上、療養（10割）
        sSQL += ",tb5.H1282 As tb5_H1282"      '一般、低所得Ⅱ・70 歳以上、療養（9～8 割）
        sSQL += ",tb5.H1283 As tb5_H1283"      '一般、低所得Ⅱ・70 歳以上、療養（7割）
        sSQL += ",tb5.H1284 As tb5_H1284"      '一般、低所得Ⅱ・70 歳以上、療養（小計）
        sSQL += ",tb5.H1287 As tb5_H1287"      '一般、低所得Ⅱ・70 歳以上、療養件数
        sSQL += ",tb5.H1291 As tb5_H1291"      '低所得Ⅰ・70 歳以上、療養（10割）
        sSQL += ",tb5.H1292 As tb5_H1292"      '低所得Ⅰ・70 歳以上、療養（9～8割）
        sSQL += ",tb5.H1293 As tb5_H1293"      '低所得Ⅰ・70 歳以上、療養（7割）
        sSQL += ",tb5.H1294 As tb5_H1294"      '低所得Ⅰ・70 歳以上、療養（小計）
        sSQL += ",tb5.H1297 As tb5_H1297"      '低所得Ⅰ・70 歳以上、療養件数
        sSQL += ",tb1.H0041 As tb1_H0041"      '被保険者計（家族を除く）入院（10割）
        sSQL += ",tb1.H0042 As tb1_H0042"      '被保険者計（家族を除く）入院（９～８割）
        sSQL += ",tb1.H0043 As tb1_H0043"      '被保険者計（家族を除く）入院（７割・Ｋ２のみ）
        sSQL += ",tb1.H0044 As tb1_H0044"      '被保険者計（家族を除く）入院（小    計）
        sSQL += ",tb1.H0047 As tb1_H0047"      '入院件数（再掲）
        sSQL += ",tb1.H0051 As tb1_H0051"      '被保険者計（家族を除く）入院外（10割）
        sSQL += ",tb1.H0052 As tb1_H0052"      '被保険者計（家族を除く）入院外（９～８割）
        sSQL += ",tb1.H0053 As tb1_H0053"      '被保険者計（家族を除く）入院外（７割・Ｋ２のみ）
        sSQL += ",tb1.H0054 As tb1_H0054"      '被保険者計（家族を除く）入院外（小  計）
        sSQL += ",tb1.H0057 As tb1_H0057"      '入院外件数（再掲）
        sSQL += ",tb1.H0071 As tb1_H0071"      '世帯外（老人以外）・療養（10割）
        sSQL += ",tb1.H0072 As tb1_H0072"      '世帯外（老人以外）・療養（９～８割）
        sSQL += ",tb1.H0073 As tb1_H0073"      '世帯外（老人以外）・療養（７割）
        sSQL += ",tb1.H0074 As tb1_H0074"      '世帯外（老人以外）・療養（小  計）
        sSQL += ",tb1.H0077 As tb1_H0077"      '世帯外（老人以外）・療養の給付件数
        sSQL += ",tb1.H0081 As tb1_H0081"      '世帯外（老人以外）・入院（10割）
        sSQL += ",tb1.H0082 As tb1_H0082"      '世帯外（老人以外）・入院（９～８割）
        sSQL += ",tb1.H0083 As tb1_H0083"      '世帯外（老人以外）・入院（７割・Ｋ２のみ）
        sSQL += ",tb1.H0084 As tb1_H0084"      '世帯外（老人以外）・入院（小    計）
        sSQL += ",tb1.H0087 As tb1_H0087"      '入院件数（再掲）
        sSQL += ",tb5.H1001 As tb5_H1001"      '前期高齢者・一般Ⅰ・70 歳未満、療養（10割）
        sSQL += ",tb5.H1002 As tb5_H1002"      '前期高齢者・一般Ⅰ・70 歳未満、療養（9～8 割）
        sSQL += ",tb5.H1003 As tb5_H1003"      '前期高齢者・一般Ⅰ・70 歳未満、療養（7割）
        sSQL += ",tb5.H1004 As tb5_H1004"      '前期高齢者・一般Ⅰ・70 歳未満、療養（小計）
        sSQL += ",tb5.H1007 As tb5_H1007"      '前期高齢者・一般Ⅰ・70 歳未満、療養件数
        sSQL += ",tb5.H1011 As tb5_H1011"      '前期高齢者・一般Ⅱ・70 歳未満、療養（10割）
        sSQL += ",tb5.H1012 As tb5_H1012"      '前期高齢者・一般Ⅱ・70 歳未満、療養（9～8 割）
        sSQL += ",tb5.H1013 As tb5_H1013"      '前期高齢者・一般Ⅱ・70 歳未満、療養（7割）
        sSQL += ",tb5.H1014 As tb5_H1014"      '前期高齢者・一般Ⅱ・70 歳未満、療養（小計）
        sSQL += ",tb5.H1017 As tb5_H1017"      '前期高齢者・一般Ⅱ・70 歳未満、療養件数
        sSQL += ",tb5.H1021 As tb5_H1021"      '前期高齢者・低所得Ⅰ・70 歳未満、療養（10割）
        sSQL += ",tb5.H1023 As tb5_H1023"      '前期高齢者・低所得Ⅰ・70 歳未満、療養（9～8 割）
        sSQL += ",tb5.H1024 As tb5_H1024"      '前期高齢者・低所得Ⅰ・70 歳未満、療養（7割）
        sSQL += ",tb5.H1027 As tb5_H1027"      '前期高齢者・低所得Ⅰ・70 歳未満、療養件数
        sSQL += ",tb5.H1031 As tb5_H1031"      '前期高齢者・一般Ⅰ・70 歳以上、療養（10割）
        sSQL += ",tb5.H1032 As tb5_H1032"      '前期高齢者・一般Ⅰ・70 歳以上、療養（9～8 割）
        sSQL += ",tb5.H1033 As tb5_H1033"      '前期高齢者・一般Ⅰ・70 歳以上、療養（7割）
        sSQL += ",tb5.H1034 As tb5_H1034"      '前期高齢者・一般Ⅰ・70 歳以上、療養（小計）
        sSQL += ",tb5.H1037 As tb5_H1037"      '前期高齢者・一般Ⅰ・70 歳以上、療養件数
        sSQL += ",tb5.H1041 As tb5_H1041"      '前期高齢者・一般Ⅱ・70 歳以上、療養（10割）
        sSQL += ",tb5.H1042 As tb5_H1042"      '前期高齢者・一般Ⅱ・70 歳以上、療養（9～8 割）
        sSQL += ",tb5.H1043 As tb5_H1043"      '前期高齢者・一般Ⅱ・70 歳以上、療養（7割）
        sSQL += ",tb5.H1044 As tb5_H1044"      '前期高齢者・一般Ⅱ・70 歳以上、療養（小計）
        sSQL += ",tb5.H1047 As tb5_H1047"      '前期高齢者・一般Ⅱ・70 歳以上、療養件数
        sSQL += ",tb5.H1051 As tb5_H1051"      '前期高齢者・低所得Ⅰ・70 歳以上、療養（10割）
        sSQL += ",tb5.H1052 As tb5_H1052"      '前期高齢者・低所得Ⅰ・70 歳以上、療養（9～8 割）
        sSQL += ",tb5.H1053 As tb5_H1053"      '前期高齢者・低所得Ⅰ・70 歳以上、療養（7割）
        sSQL += ",tb5.H1054 As tb5_H1054"      '前期高齢者・低所得Ⅰ・70 歳以上、療養（小計）
        sSQL += ",tb5.H1057 As tb5_H1057"      '前期高齢者・低所得Ⅰ・70 歳以上、療養件数                                       
        sSQL += ",tb2.H0311 As tb2_H0311"      '被保険者（家族）被保険者・療養（10割）
        sSQL += ",tb2.H0312 As tb2_H0312"      '被保険者（家族）被保険者・療養（９～８割）
        sSQL += ",tb2.H0313 As tb2_H0313"      '被保険者（家族）被保険者・療養（７割）
        sSQL += ",tb2.H0314 As tb2_H0314"      '被保険者（家族）被保険者・療養（小  計）
        sSQL += ",tb2.H0317 As tb2_H0317"      '被保険者（家族）被保険者の計・療養の給付件数
        sSQL += ",tb2.H0321 As tb2_H0321"      '被保険者（家族）被保険者・入院（10割）
        sSQL += ",tb2.H0322 As tb2_H0322"      '被保険者（家族）被保険者・入院（９～８割）
        sSQL += ",tb2.H0323 As tb2_H0323"      '被保険者（家族）被保険者・入院（７割・Ｋ２のみ）
        sSQL += ",tb2.H0324 As tb2_H0324"      '被保険者（家族）被保険者・入院（小    計）
        sSQL += ",tb2.H0327 As tb2_H0327"      '入院件数（再掲）
        sSQL += ",tb2.H0331 As tb2_H0331"      '被保険者（家族）被保険者・入院外（10割）
        sSQL += ",tb2.H0333 As tb2_H0333"      '被保険者（家族）被保険者・入院外（９～８割）
        sSQL += ",tb2.H0334 As tb2_H0334"      '被保険者（家族）被保険者・入院外（７割・Ｋ２のみ）
        sSQL += ",tb2.H0337 As tb2_H0337"      '被保険者（家族）被保険者・入院外（小  計）
        sSQL += ",tb2.H0361 As tb2_H0361"      'その他（〃）・療養（10割）
        sSQL += ",tb2.H0362 As tb2_H0362"      'その他（〃）・療養（９～８割）
        sSQL += ",tb2.H0363 As tb2_H0363"      'その他（〃）・療養（７割）
        sSQL += ",tb2.H0364 As tb2_H0364"      'その他（〃）・療養（小  計）
        sSQL += ",tb2.H0367 As tb2_H0367"      'その他（〃）・療養の給付件数
        sSQL += ",tb2.H0381 As tb2_H0381"      'その他（〃）・入院（10割）
        sSQL += ",tb2.H0382 As tb2_H0382"      'その他（〃）・入院（９～８割）
        sSQL += ",tb2.H0383 As tb2_H0383"      'その他（〃）・入院（７割・Ｋ２のみ）
        sSQL += ",tb2.H0384 As tb2_H0384"      'その他（〃）・入院（小    計）
        sSQL += ",tb2.H0387 As tb2_H0387"      '入院件数（再掲）
        sSQL += ",tb2.H0391 As tb2_H0391"      'その他（〃）・入院外（10割）
        sSQL += ",tb2.H0392 As tb2_H0392"      'その他（〃）・入院外（９～８割）
        sSQL += ",tb2.H0393 As tb2_H0393"      'その他（〃）・入院外（７割・Ｋ２のみ）
        sSQL += ",tb2.H0394 As tb2_H0394"      'その他（〃）・入院外（小  計）
        sSQL += ",tb2.H0397 As tb2_H0397"      '入院外件数（再掲）
        sSQL += ",tb3.H0401 As tb3_H0401"      '被保険者（家族）被扶養者・療養（10割）
        sSQL += ",tb3.H0402 As tb3_H0402"      '被保険者（家族）被扶養者・療養（９～８割）
        sSQL += ",tb3.H0403 As tb3_H0403"      '被保険者（家族）被扶養者・療養（７割）
        sSQL += ",tb3.H0404 As tb3_H0404"      '被保険者（家族）被扶養者・療養（小  計）
        sSQL += ",tb3.H0407 As tb3_H0407"      '被保険者（家族）被扶養者の計・療養の給付件数
        sSQL += ",tb3.H0411 As tb3_H0411"      '被保険者（家族）被扶養者・入院（10割）
        sSQL += ",tb3.H0412 As tb3_H0412"      '被保険者（家族）被扶養者・入院（９～８割）
        sSQL += ",tb3.H0413 As tb3_H0413"      '被保険者（家族）被扶養者・入院（７割・Ｋ２のみ）
        sSQL += ",tb3.H0414 As tb3_H0414"      '被保険者（家族）被扶養者・入院（小   計）
        sSQL += ",tb3.H0417 As tb3_H0417"      '入院件数（再掲）
        sSQL += ",tb3.H0421 As tb3_H0421"      '被保険者（家族）被扶養者・入院外（10割）
        sSQL += ",tb3.H0423 As tb3_H0423"      '被保険者（家族）被扶養者・入院外（９～８割）
        sSQL += ",tb3.H0424 As tb3_H0424"      '被保険者（家族）被扶養者・入院外（７割・Ｋ２のみ）
        sSQL += ",tb3.H0427 As tb3_H0427"      '被保険者（家族）被扶養者・入院外（小  計）
        sSQL += ",tb3.H0451 As tb3_H0451"      'その他（〃）・療養（10割）
        sSQL += ",tb3.H0452 As tb3_H0452"      'その他（〃）・療養（９～８割）
        sSQL += ",tb3.H0453 As tb3_H0453"      'その他（〃）・療養（７割）
        sSQL += ",tb3.H0454 As tb3_H0454"      'その他（〃）・療養（小  計）
        sSQL += ",tb3.H0457 As tb3_H0457"      'その他（〃）・療養の給付件数
        sSQL += ",tb3.H0471 As tb3_H0471"      'その他（〃）・入院（10割）
        sSQL += ",tb3.H0472 As tb3_H0472"      'その他（〃）・入院（９～８割）
        sSQL += ",tb3.H0473 As tb3_H0473"      'その他（〃）・入院（７割・Ｋ２のみ）
        sSQL += ",tb3.H0474 As tb3_H0474"      'その他（〃）・入院（小    計）
        sSQL += ",tb3.H0477 As tb3_H0477"      '入院件数（再掲）
        sSQL += ",tb3.H0481 As tb3_H0481"      'その他（〃）・入院外（10割）
        sSQL += ",tb3.H0482 As tb3_H0482"      'その他（〃）・入院外（９～８割）
        sSQL += ",tb3.H0483 As tb3_H0483"      'その他（〃）・入院外（７割・Ｋ２のみ）
        sSQL += ",tb3.H0484 As tb3_H0484"      'その他（〃）・入院外（小  計）
        sSQL += ",tb3.H0487 As tb3_H0487"      '入院外件数（再掲）
        sSQL += ",tb4.H0491 As tb4_H0491"      '世帯外（老人）・療養（10割）
        sSQL += ",tb4.H0492 As tb4_H0492"      '世帯外（老人）・療養（９～８割）
        sSQL += ",tb4.H0493 As tb4_H0493"      '世帯外（老人）・療養（７割）
        sSQL += ",tb4.H0494 As tb4_H0494"      '世帯外（老人）・療養（小  計）
        sSQL += ",tb4.H0497 As tb4_H0497"      '世帯外（老人）・療養の給付件数
        sSQL += ",tb4.H0501 As tb4_H0501"      '世帯外（老人）・入院（10割）
        sSQL += ",tb4.H0502 As tb4_H0502"      '世帯外（老人）・入院（９～８割）
        sSQL += ",tb4.H0503 As tb4_H0503"      '世帯外（老人）・入院（７割・Ｋ２のみ）
        sSQL += ",tb4.H0504 As tb4_H0504"      '世帯外（老人）・入院（小    計）
        sSQL += ",tb4.H0507 As tb4_H0507"      '入院件数（再掲）
        sSQL += ",tb4.H0511 As tb4_H0511"      '世帯外（老人）・入院外（10割）
        sSQL += ",tb4.H0513 As tb4_H0513"      '世帯外（老人）・入院外（９～８割）
        sSQL += ",tb4.H0514 As tb4_H0514"      '世帯外（老人）・入院外（７割・Ｋ２のみ）
        sSQL += ",tb4.H0517 As tb4_H0517"      '世帯外（老人）・入院外（小  計）
        sSQL += ",tb4.H0541 As tb4_H0541"      '一般、低所得Ⅱ・70 歳未満、入院（10割）
        sSQL += ",tb4.H0542 As tb4_H0542"      '一般、低所得Ⅱ・70 歳未満、入院（9～8割）
        sSQL += ",tb4.H0543 As tb4_H0543"      '一般、低所得Ⅱ・70 歳未満、入院（7割）
        sSQL += ",tb4.H0544 As tb4_H0544"      '一般、低所得Ⅱ・70 歳未満、入院（小計）
        sSQL += ",tb4.H0547 As tb4_H0547"      '一般、低所得Ⅱ・70 歳未満、入院件数
        sSQL += ",tb4.H0561 As tb4_H0561"      '低所得Ⅰ・70 歳未満、入院（10 割）
        sSQL += ",tb4.H0562 As tb4_H0562"      '低所得Ⅰ・70 歳未満、入院（9～8 割）
        sSQL += ",tb4.H0563 As tb4_H0563"      '低所得Ⅰ・70 歳未満、入院（7割）
        sSQL += ",tb4.H0564 As tb4_H0564"      '低所得Ⅰ・70 歳未満、入院（小計）
        sSQL += ",tb4.H0567 As tb4_H0567"      '低所得Ⅰ・70 歳未満、入院件数
        sSQL += ",tb4.H0571 As tb4_H0571"      '一般、低所得Ⅱ・70 歳以上、入院（10割）
        sSQL += ",tb4.H0572 As tb4_H0572"      '一般、低所得Ⅱ・70 歳以上、入院（9～8 割）
        sSQL += ",tb4.H0573 As tb4_H0573"      '一般、低所得Ⅱ・70 歳以上、入院（7割）
        sSQL += ",tb4.H0574 As tb4_H0574"      '一般、低所得Ⅱ・70 歳以上、入院（小計）
        sSQL += ",tb4.H0577 As tb4_H0577"      '一般、低所得Ⅱ・70 歳以上、入院件数
        ' ''**↑ ここまでTBワーク作成 ↑
        sSQL += " from HENKT12 As tb1 "
        ' These are inner joins. A month and insurer appears only if HENKT12, HENKT122, HENKT123,
        ' HENKT124 and HENKT125 all hold a row with the same TUKI, TCD and HCD. A gap in any one
        ' table drops the whole line from the CSV.
        sSQL += " inner join HENKT122 As tb2" & _
                " On tb1.TUKI =  tb2.TUKI" & _
                " And tb1.TCD =  tb2.TCD" & _
                " And tb1.HCD =  tb2.HCD"
        sSQL += " inner join HENKT123 As tb3" & _
                " On tb1.TUKI =  tb3.TUKI" & _
                " And tb1.TCD =  tb3.TCD" & _
                " And tb1.HCD =  tb3.HCD"
        sSQL += " inner join HENKT124 As tb4" & _
                " On tb1.TUKI =  tb4.TUKI" & _
                " And tb1.TCD =  tb4.TCD" & _
                " And tb1.HCD =  tb4.HCD"
        sSQL += " inner join HENKT125 As tb5" & _
                " On tb1.TUKI =  tb5.TUKI" & _
                " And tb1.TCD =  tb5.TCD" & _
                " And tb1.HCD =  tb5.HCD"
        ' Month bounds are compared as text, so gS_TUKI, gE_TUKI and TUKI must share one
        ' fixed-width format. With mixed widths "10" sorts before "9". Single quotes are doubled
        ' so that a quote in a bound stays inside the literal.
        sSQL += " where " &
                " tb1.TUKI between '" & Replace(gS_TUKI, "'", "''") & "' and '" & Replace(gE_TUKI, "'", "''") & "'" & _
                "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                "   and   ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "   and   " & g選択 & "=0) or" & _
                "   (select SEL from 保険者マスタ where TCD=tb1.TCD " & _
                " and  HCD=tb1.HCD)=1   and   " & g選択 & "=1) and " & _
                " tb1.HCD between 300 and 887 "
        ' Sorting by month, then by insurer number, keeps each month's insurers together in the
        ' file.
        sSQL += " ORDER BY tb1.TUKI ASC , tb1.HCD ASC "

        HB01021CV = False
        ' Code page 932 is Shift-JIS, so the Japanese headings and insurer names are written in
        ' that encoding.
        Dim objEncoding_SHIFT_JIS As Encoding = System.Text.Encoding.GetEncoding(932)
        ' False replaces any existing file at pPATH instead of appending. The writer is opened
        ' before Try, so an error while opening it reaches the caller without the "HB01021CV"
        ' prefix and without running Finally.
        Dim sw As New StreamWriter(pPATH, False, objEncoding_SHIFT_JIS)

        ' FileOpen tells Finally whether the writer still needs closing. It is cleared after the
        ' normal close so the stream is not closed twice.
        FileOpen = True
        Try

            '見出し
            Dim strHEAD As String = ""
            strHEAD += """年月"""               '1
            strHEAD += ",""保険者番号"""           '2
            strHEAD += ",""保険者名"""            '3
            ' Only the first three headings are Japanese labels. The rest are the quoted field
            ' codes, in the SELECT order, one per data column.
            strHEAD += ",""H0011"""      '被保険者（家族）・療養（10割）
            strHEAD += ",""H0012"""      '被保険者（家族）・療養（９～８割）
            strHEAD += ",""H0013"""      '被保険者（家族）・療養（７割）
            strHEAD += ",""H0014"""      '被保険者（家族）・療養（小  計）
            strHEAD += ",""H0017"""      '被保険者（家族）の計・療養の給付件数
            strHEAD += ",""H0301"""      '被保険者（家族）・入院（10割）
            strHEAD += ",""H0302"""      '被保険者（家族）・入院（９～８割）
            strHEAD += ",""H0303"""      '被保険者（家族）・入院（７割・Ｋ２のみ）
            strHEAD += ",""H0304"""      '被保険者（家族）・入院（小    計）
            strHEAD += ",""H0307"""      '入院件数（再掲）
            strHEAD += ",""H0021"""      '被保険者（家族）・入院外（10割）
            strHEAD += ",""H0023"""      '被保険者（家族）・入院外（９～８割）
            strHEAD += ",""H0024"""      '被保険者（家族）・入院外（７割・Ｋ２のみ）
            strHEAD += ",""H0027"""      '被保険者（家族）・入院外（小  計）
            strHEAD += ",""H0031"""      '被保険者計（家族を除く）・療養（10割）
            strHEAD += ",""H0032"""      '被保険者計（家族を除く）・療養（９～８割）
            strHEAD += ",""H0033"""      '被保険者計（家族を除く）・療養（７割）
            strHEAD += ",""H0034"""      '被保険者計（家族を除く）・療養（小  計）
            strHEAD += ",""H0037"""      '被保険者計（家族を除く）・療養の給付件数
            strHEAD += ",""H1261"""      '一般、低所得Ⅱ・70 歳未満、療養（10割）
            strHEAD += ",""H1262"""      '一般、低所得Ⅱ・70 歳未満、療養（9～8割）
            strHEAD += ",""H1263"""      '一般、低所得Ⅱ・70 歳未満、療養（7割）
            strHEAD += ",""H1264"""      '一般、低所得Ⅱ・70 歳未満、療養（小計）
            strHEAD += ",""H1267"""      '一般、低所得Ⅱ・70 歳未満、療養件数
            strHEAD += ",""H1271"""      '低所得Ⅰ・70 歳未満、療養（10割）
            strHEAD += ",""H1272"""      '低所得Ⅰ・70 歳未満、療養（9～8割）
            strHEAD += ",""H1273"""      '低所得Ⅰ・70 歳未満、療養（7割）
            strHEAD += ",""H1274"""      '低所得Ⅰ・70 歳未満、療養（小計）
            strHEAD += ",""H1277"""      '低所得Ⅰ・70 歳未満、療養件数
            strHEAD += ",""H1281"""      '一般、低所得Ⅱ・70 歳以上、療養（10割）
            strHEAD += ",""H1282"""      '一般、低所得Ⅱ・70 歳以上、療養（9～8 割）
            strHEAD += ",""H1283"""      '一般、低所得Ⅱ・70 歳以上、療養（7割）
            strHEAD += ",""H1284"""      '一般、低所得Ⅱ・70 歳以上、療養（小計）
            strHEAD += ",""H1287"""      '一般、低所得Ⅱ・70 歳以上、療養件数
            strHEAD += ",""H1291"""      '低所得Ⅰ・70 歳以上、療養（10割）
            strHEAD += ",""H1292"""      '低所得Ⅰ・70 歳以上、療養（9～8割）
            strHEAD += ",""H1293"""      '低所得Ⅰ・70 歳以上、療養（7割）
            strHEAD += ",""H1294"""      '低所得Ⅰ・70 歳以上、療養（小計）
            strHEAD += ",""H1297"""      '低所得Ⅰ・70 歳以上、療養件数
            strHEAD += ",""H0041"""      '被保険者計（家族を除く）入院（10割）
            strHEAD += ",""H0042"""      '被保険者計（家族を除く）入院（９～８割）
            strHEAD += ",""H0043"""      '被保険者計（家族を除く）入院（７割・Ｋ２のみ）
            strHEAD += ",""H0044"""      '被保険者計（家族を除く）入院（小    計）
            strHEAD += ",""H0047"""      '入院件数（再掲）
            strHEAD += ",""H0051"""      '被保険者計（家族を除く）入院外（10割）
            strHEAD += ",""H0052"""      '被保険者計（家族を除く）入院外（９～８割）
            strHEAD += ",""H0053"""      '被保険者計（家族を除く）入院外（７割・Ｋ２のみ）
            strHEAD += ",""H0054"""      '被保険者計（家族を除く）入院外（小  計）
            strHEAD += ",""H0057"""      '入院外件数（再掲）
            strHEAD += ",""H0071"""      '世帯外（老人以外）・療養（10割）
            strHEAD += ",""H0072"""      '世帯外（老人以外）・療養（９～８割）
            strHEAD += ",""H0073"""      '世帯外（老人以外）・療養（７割）
            strHEAD += ",""H0074"""      '世帯外（老人以外）・療養（小  計）
            strHEAD += ",""H0077"""      '世帯外（老人以外）・療養の給付件数
            strHEAD += ",""H0081"""      '世帯外（老人以外）・入院（10割）
            strHEAD += ",""H0082"""      '世帯外（老人以外）・入院（９～８割）
            strHEAD += ",""H0083"""      '世帯外（老人以外）・入院（７割・Ｋ２のみ）
            strHEAD += ",""H0084"""      '世帯外（老人以外）・入院（小    計）
            strHEAD += ",""H0087"""      '入院件数（再掲）
            strHEAD += ",""H1001"""      '前期高齢者・一般Ⅰ・70 歳未満、療養（10割）
            strHEAD += ",""H1002"""      '前期高齢者・一般Ⅰ・70 歳未満、療養（9～8 割）
            strHEAD += ",""H1003"""      '前期高齢者・一般Ⅰ・70 歳未満、療養（7割）
            strHEAD += ",""H1004"""      '前期高齢者・一般Ⅰ・70 歳未満、療養（小計）
            strHEAD += ",""H1007"""      '前期高齢者・一般Ⅰ・70 歳未満、療養件数
            strHEAD += ",""H1011"""      '前期高齢者・一般Ⅱ・70 歳未満、療養（10割）
            strHEAD += ",""H1012"""      '前期高齢者・一般Ⅱ・70 歳未満、療養（9～8 割）
            strHEAD += ",""H1013"""      '前期高齢者・一般Ⅱ・70 歳未満、療養（7割）
            strHEAD += ",""H1014"""      '前期高齢者・一般Ⅱ・70 歳未満、療養（小計）
            strHEAD += ",""H1017"""      '前期高齢者・一般Ⅱ・70 歳未満、療養件数
            strHEAD += ",""H1021"""      '前期高齢者・低所得Ⅰ・70 歳未満、療養（10割）
            strHEAD += ",""H1023"""      '前期高齢者・低所得Ⅰ・70 歳未満、療養（9～8 割）
            strHEAD += ",""H1024"""      '前期高齢者・低所得Ⅰ・70 歳未満、療養（7割）
            strHEAD += ",""H1027"""      '前期高齢者・低所得Ⅰ・70 歳未満、療養件数
            strHEAD += ",""H1031"""      '前期高齢者・一般Ⅰ・70 歳以上、療養（10割）
            strHEAD += ",""H1032"""      '前期高齢者・一般Ⅰ・70 歳以上、療養（9～8 割）
            strHEAD += ",""H1033"""      '前期高齢者・一般Ⅰ・70 歳以上、療養（7割）
            strHEAD += ",""H1034"""      '前期高齢者・一般Ⅰ・70 歳以上、療養（小計）
            strHEAD += ",""H1037"""      '前期高齢者・一般Ⅰ・70 歳以上、療養件数
            strHEAD += ",""H1041"""      '前期高齢者・一般Ⅱ・70 歳以上、療養（10割）
            strHEAD += ",""H1042"""      '前期高齢者・一般Ⅱ・70 歳以上、療養（9～8 割）
            strHEAD += ",""H1043"""      '前期高齢者・一般Ⅱ・70 歳以上、療養（7割）
            strHEAD += ",""H1044"""      '前期高齢者・一般Ⅱ・70 歳以上、療養（小計）
            strHEAD += ",""H1047"""      '前期高齢者・一般Ⅱ・70 歳以上、療養件数
            strHEAD += ",""H1051"""      '前期高齢者・低所得Ⅰ・70 歳以上、療養（10割）
            strHEAD += ",""H1052"""      '前期高齢者・低所得Ⅰ・70 歳以上、療養（9～8 割）
            strHEAD += ",""H1053"""      '前期高齢者・低所得Ⅰ・70 歳以上、療養（7割）
            strHEAD += ",""H1054"""      '前期高齢者・低所得Ⅰ・70 歳以上、療養（小計）
            strHEAD += ",""H1057"""      '前期高齢者・低所得Ⅰ・70 歳以上、療養件数                                       
            strHEAD += ",""H0311"""      '被保険者（家族）被保険者・療養（10割）
            strHEAD += ",""H0312"""      '被保険者（家族）被保険者・療養（９～８割）
            strHEAD += ",""H0313"""      '被保険者（家族）被保険者・療養（７割）
            strHEAD += ",""H0314"""      '被保険者（家族）被保険者・療養（小  計）
            strHEAD += ",""H0317"""      '被保険者（家族）被保険者の計・療養の給付件数
            strHEAD += ",""H0321"""      '被保険者（家族）被保険者・入院（10割）
            strHEAD += ",""H0322"""      '被保険者（家族）被保険者・入院（９～８割）
            strHEAD += ",""H0323"""      '被保険者（家族）被保険者・入院（７割・Ｋ２のみ）
            strHEAD += ",""H0324"""      '被保険者（家族）被保険者・入院（小    計）
            strHEAD += ",""H0327"""      '入院件数（再掲）
            strHEAD += ",""H0331"""      '被保険者（家族）被保険者・入院外（10割）
            strHEAD += ",""H0333"""      '被保険者（家族）被保険者・入院外（９～８割）
            strHEAD += ",""H0334"""      '被保険者（家族）被保険者・入院外（７割・Ｋ２のみ）
            strHEAD += ",""H0337"""      '被保険者（家族）被保険者・入院外（小  計）
            strHEAD += ",""H0361"""      'その他（〃）・療養（10割）
            strHEAD += ",""H0362"""      'その他（〃）・療養（９～８割）
            strHEAD += ",""H0363"""      'その他（〃）・療養（７割）
            strHEAD += ",""H0364"""      'その他（〃）・療養（小  計）
            strHEAD += ",""H0367"""      'その他（〃）・療養の給付件数
            strHEAD += ",""H0381"""      'その他（〃）・入院（10割）
            strHEAD += ",""H0382"""      'その他（〃）・入院（９～８割）
            strHEAD += ",""H0383"""      'その他（〃）・入院（７割・Ｋ２のみ）
            strHEAD += ",""H0384"""      'その他（〃）・入院（小    計）
            strHEAD += ",""H0387"""      '入院件数（再掲）
            strHEAD += ",""H0391"""      'その他（〃）・入院外（10割）
            strHEAD += ",""H0392"""      'その他（〃）・入院外（９～８割）
            strHEAD += ",""H0393"""      'その他（〃）・入院外（７割・Ｋ２のみ）
            strHEAD += ",""H0394"""      'その他（〃）・入院外（小  計）
            strHEAD += ",""H0397"""      '入院外件数（再掲）
            strHEAD += ",""H0401"""      '被保険者（家族）被扶養者・療養（10割）
            strHEAD += ",""H0402"""      '被保険者（家族）被扶養者・療養（９～８割）
            strHEAD += ",""H0403"""      '被保険者（家族）被扶養者・療養（７割）
            strHEAD += ",""H0404"""      '被保険者（家族）被扶養者・療養（小  計）
            strHEAD += ",""H0407"""      '被保険者（家族）被扶養者の計・療養の給付件数
            strHEAD += ",""H0411"""      '被保険者（家族）被扶養者・入院（10割）
            strHEAD += ",""H0412"""      '被保険者（家族）被扶養者・入院（９～８割）
            strHEAD += ",""H0413"""      '被保険者（家族）被扶養者・入院（７割・Ｋ２のみ）
            strHEAD += ",""H0414"""      '被保険者（家族）被扶養者・入院（小   計）
            strHEAD += ",""H0417"""      '入院件数（再掲）
            strHEAD += ",""H0421"""      '被保険者（家族）被扶養者・入院外（10割）
            strHEAD += ",""H0423"""      '被保険者（家族）被扶養者・入院外（９～８割）
            strHEAD += ",""H0424"""      '被保険者（家族）被扶養者・入院外（７割・Ｋ２のみ）
            strHEAD += ",""H0427"""      '被保険者（家族）被扶養者・入院外（小  計）
            strHEAD += ",""H0451"""      'その他（〃）・療養（10割）
            strHEAD += ",""H0452"""      'その他（〃）・療養（９～８割）
            strHEAD += ",""H0453"""      'その他（〃）・療養（７割）
            strHEAD += ",""H0454"""      'その他（〃）・療養（小  計）
            strHEAD += ",""H0457"""      'その他（〃）・療養の給付件数
            strHEAD += ",""H0471"""      'その他（〃）・入院（10割）
            strHEAD += ",""H0472"""      'その他（〃）・入院（９～８割）
            strHEAD += ",""H0473"""      'その他（〃）・入院（７割・Ｋ２のみ）
            strHEAD += ",""H0474"""      'その他（〃）・入院（小    計）
            strHEAD += ",""H0477"""      '入院件数（再掲）
            strHEAD += ",""H0481"""      'その他（〃）・入院外（10割）
            strHEAD += ",""H0482"""      'その他（〃）・入院外（９～８割）
            strHEAD += ",""H0483"""      'その他（〃）・入院外（７割・Ｋ２のみ）
            strHEAD += ",""H0484"""      'その他（〃）・入院外（小  計）
            strHEAD += ",""H0487"""      '入院外件数（再掲）
            strHEAD += ",""H0491"""      '世帯外（老人）・療養（10割）
            strHEAD += ",""H0492"""      '世帯外（老人）・療養（９～８割）
            strHEAD += ",""H0493"""      '世帯外（老人）・療養（７割）
            strHEAD += ",""H0494"""      '世帯外（老人）・療養（小  計）
            strHEAD += ",""H0497"""      '世帯外（老人）・療養の給付件数
            strHEAD += ",""H0501"""      '世帯外（老人）・入院（10割）
            strHEAD += ",""H0502"""      '世帯外（老人）・入院（９～８割）
            strHEAD += ",""H0503"""      '世帯外（老人）・入院（７割・Ｋ２のみ）
            strHEAD += ",""H0504"""      '世帯外（老人）・入院（小    計）
            strHEAD += ",""H0507"""      '入院件数（再掲）
            strHEAD += ",""H0511"""      '世帯外（老人）・入院外（10割）
            strHEAD += ",""H0513"""      '世帯外（老人）・入院外（９～８割）
            strHEAD += ",""H0514"""      '世帯外（老人）・入院外（７割・Ｋ２のみ）
            strHEAD += ",""H0517"""      '世帯外（老人）・入院外（小  計）
            strHEAD += ",""H0541"""      '一般、低所得Ⅱ・70 歳未満、入院（10割）
            strHEAD += ",""H0542"""      '一般、低所得Ⅱ・70 歳未満、入院（9～8割）
            strHEAD += ",""H0543"""      '一般、低所得Ⅱ・70 歳未満、入院（7割）
            strHEAD += ",""H0544"""      '一般、低所得Ⅱ・70 歳未満、入院（小計）
            strHEAD += ",""H0547"""      '一般、低所得Ⅱ・70 歳未満、入院件数
            strHEAD += ",""H0561"""      '低所得Ⅰ・70 歳未満、入院（10 割）
            strHEAD += ",""H0562"""      '低所得Ⅰ・70 歳未満、入院（9～8 割）
            strHEAD += ",""H0563"""      '低所得Ⅰ・70 歳未満、入院（7割）
            strHEAD += ",""H0564"""      '低所得Ⅰ・70 歳未満、入院（小計）
            strHEAD += ",""H0567"""      '低所得Ⅰ・70 歳未満、入院件数
            strHEAD += ",""H0571"""      '一般、低所得Ⅱ・70 歳以上、入院（10割）
            strHEAD += ",""H0572"""      '一般、低所得Ⅱ・70 歳以上、入院（9～8 割）
            strHEAD += ",""H0573"""      '一般、低所得Ⅱ・70 歳以上、入院（7割）
            strHEAD += ",""H0574"""      '一般、低所得Ⅱ・70 歳以上、入院（小計）
            strHEAD += ",""H0577"""      '一般、低所得Ⅱ・70 歳以上、入院件数
            ''**↑ ここまで見出し ↑
            sw.WriteLine(strHEAD)

            'データ部

            OUTCNT = 0
            ' OUTCNT is reset just before this call and counts the data lines of this export only.
            ' Finally uses it to choose between deleting the file and adding to HENCNT.
            eReader = dbj.ExecuteSql2(sSQL, -1)             ' ''SQL命令でDataReaderオブジェクト作成
            ' With no rows, the file holds just the heading line, and Finally deletes it because
            ' OUTCNT stays 0.
            If eReader.HasRows = True Then
                While eReader.Read()
                    ' strOUT is cleared for each row, so each line holds only the current record.
                    strOUT = ""
                    ' The month is formatted with the given pattern and wrapped in quotes, so it
                    ' stays one text field.
                    strOUT += """" & GetWareki2(eReader("tb1_TUKI"), "ggJJ年MM月") & """"                             ' 1.作表年月
                    ' The insurer number is written unquoted, as the raw reader value.
                    strOUT += "," & eReader("tb1_HCD")                                                                 ' 2.保険者番号
                    ' The insurer name is fetched per row with a condition built from this row's
                    ' TCD and HCD, so every output line costs one more lookup.
                    strOUT += ",""" & Refer("保険者マスタ", "HNM", "TCD=" & eReader("tb1_TCD") & " AND " & "HCD" & "=" & eReader("tb1_HCD")) & """"   ' 3.保険者名
                    ' + binds tighter than &, so "+ 0" is applied to the field value before it is
                    ' appended. Every data field therefore goes through numeric addition and is
                    ' written as a number, not as the raw reader text.
                    strOUT += "," & eReader("tb1_H0011") + 0                 '被保険者（家族）・療養（10割）
                    strOUT += "," & eReader("tb1_H0012") + 0                 '被保険者（家族）・療養（９～８割）
                    strOUT += "," & eReader("tb1_H0013") + 0                 '被保険者（家族）・療養（７割）
                    strOUT += "," & eReader("tb1_H0014") + 0                 '被保険者（家族）・療養（小  計）
                    strOUT += "," & eReader("tb1_H0017") + 0                 '被保険者（家族）の計・療養の給付件数
                    strOUT += "," & eReader("tb1_H0301") + 0                 '被保険者（家族）・入院（10割）
                    strOUT += "," & eReader("tb1_H0302") + 0                 '被保険者（家族）・入院（９～８割）
                    strOUT += "," & eReader("tb1_H0303") + 0                 '被保険者（家族）・入院（７割・Ｋ２のみ）
                    strOUT += "," & eReader("tb1_H0304") + 0                 '被保険者（家族）・入院（小    計）
                    strOUT += "," & eReader("tb1_H0307") + 0                 '入院件数（再掲）
                    strOUT += "," & eReader("tb1_H0021") + 0                 '被保険者（家族）・入院外（10割）
                    strOUT += "," & eReader("tb1_H0023") + 0                 '被保険者（家族）・入院外（９～８割）
                    strOUT += "," & eReader("tb1_H0024") + 0                 '被保険者（家族）・入院外（７割・Ｋ２のみ）
                    strOUT += "," & eReader("tb1_H0027") + 0                 '被保険者（家族）・入院外（小  計）
                    strOUT += "," & eReader("tb1_H0031") + 0                 '被保険者計（家族を除く）・療養（10割）
                    strOUT += "," & eReader("tb1_H0032") + 0                 '被保険者計（家族を除く）・療養（９～８割）
                    strOUT += "," & eReader("tb1_H0033") + 0                 '被保険者計（家族を除く）・療養（７割）
                    strOUT += "," & eReader("tb1_H0034") + 0                 '被保険者計（家族を除く）・療養（小  計）
                    strOUT += "," & eReader("tb1_H0037") + 0                 '被保険者計（家族を除く）・療養の給付件数
                    ' Same interleaved order as the SELECT list, with tb5 between tb1 groups. Do
                    ' not regroup by table.
                    strOUT += "," & eReader("tb5_H1261") + 0                 '一般、低所得Ⅱ・70 歳未満、療養（10割）
                    strOUT += "," & eReader("tb5_H1262") + 0                 '一般、低所得Ⅱ・70 歳未満、療養（9～8割）
                    strOUT += "," & eReader("tb5_H1263") + 0                 '一般、低所得Ⅱ・70 歳未満、療養（7割）
                    strOUT += "," & eReader("tb5_H1264") + 0                 '一般、低所得Ⅱ・70 歳未満、療養（小計）
                    strOUT += "," & eReader("tb5_H1267") + 0                 '一般、低所得Ⅱ・70 歳未満、療養件数
                    strOUT += "," & eReader("tb5_H1271") + 0                 '低所得Ⅰ・70 歳未満、療養（10割）
                    strOUT += "," & eReader("tb5_H1272") + 0                 '低所得Ⅰ・70 歳未満、療養（9～8割）
                    strOUT += "," & eReader("tb5_H1273") + 0                 '低所得Ⅰ・70 歳未満、療養（7割）
                    strOUT += "," & eReader("tb5_H1274") + 0                 '低所得Ⅰ・70 歳未満、療養（小計）
                    strOUT += "," & eReader("tb5_H1277") + 0                 '低所得Ⅰ・70 歳未満、療養件数
                    strOUT += "," & eReader("tb5_H1281") + 0                 '一般、低所得Ⅱ・70 歳以上、療養（10割）
                    strOUT += "," & eReader("tb5_H1282") + 0                 '一般、低所得Ⅱ・70 歳以上、療養（9～8 割）
                    strOUT += "," & eReader("tb5_H1283") + 0                 '一般、低所得Ⅱ・70 歳以上、療養（7割）
                    strOUT += "," & eReader("tb5_H1284") + 0                 '一般、低所得Ⅱ・70 歳以上、療養（小計）
                    strOUT += "," & eReader("tb5_H1287") + 0                 '一般、低所得Ⅱ・70 歳以上、療養件数
                    strOUT += "," & eReader("tb5_H1291") + 0                 '低所得Ⅰ・70 歳以上、療養（10割）
                    strOUT += "," & eReader("tb5_H1292") + 0                 '低所得Ⅰ・70 歳以上、療養（9～8割）
                    strOUT += "," & eReader("tb5_H1293") + 0                 '低所得Ⅰ・70 歳以上、療養（7割）
                    strOUT += "," & eReader("tb5_H1294") + 0                 '低所得Ⅰ・70 歳以上、療養（小計）
                    strOUT += "," & eReader("tb5_H1297") + 0                 '低所得Ⅰ・70 歳以上、療養件数
                    strOUT += "," & eReader("tb1_H0041") + 0                 '被保険者計（家族を除く）入院（10割）
                    strOUT += "," & eReader("tb1_H0042") + 0                 '被保険者計（家族を除く）入院（９～８割）
                    strOUT += "," & eReader("tb1_H0043") + 0                 '被保険者計（家族を除く）入院（７割・Ｋ２のみ）
                    strOUT += "," & eReader("tb1_H0044") + 0                 '被保険者計（家族を除く）入院（小    計）
                    strOUT += "," & eReader("tb1_H0047") + 0                 '入院件数（再掲）
                    strOUT += "," & eReader("tb1_H0051") + 0                 '被保険者計（家族を除く）入院外（10割）
                    strOUT += "," & eReader("tb1_H0052") + 0                 '被保険者計（家族を除く）入院外（９～８割）
                    strOUT += "," & eReader("tb1_H0053") + 0                 '被保険者計（家族を除く）入院外（７割・Ｋ２のみ）
                    strOUT += "," & eReader("tb1_H0054") + 0                 '被保険者計（家族を除く）入院外（小  計）
                    strOUT += "," & eReader("tb1_H0057") + 0                 '入院外件数（再掲）
                    strOUT += "," & eReader("tb1_H0071") + 0                 '世帯外（老人以外）・療養（10割）
                    strOUT += "," & eReader("tb1_H0072") + 0                 '世帯外（老人以外）・療養（９～８割）
                    strOUT += "," & eReader("tb1_H0073") + 0                 '世帯外（老人以外）・療養（７割）
                    strOUT += "," & eReader("tb1_H0074") + 0                 '世帯外（老人以外）・療養（小  計）
                    strOUT += "," & eReader("tb1_H0077") + 0                 '世帯外（老人以外）・療養の給付件数
                    strOUT += "," & eReader("tb1_H0081") + 0                 '世帯外（老人以外）・入院（10割）
                    strOUT += "," & eReader("tb1_H0082") + 0                 '世帯外（老人以外）・入院（９～８割）
                    strOUT += "," & eReader("tb1_H0083") + 0                 '世帯外（老人以外）・入院（７割・Ｋ２のみ）
                    strOUT += "," & eReader("tb1_H0084") + 0                 '世帯外（老人以外）・入院（小    計）
                    strOUT += "," & eReader("tb1_H0087") + 0                 '入院件数（再掲）
                    strOUT += "," & eReader("tb5_H1001") + 0                 '前期高齢者・一般Ⅰ・70 歳未満、療養（10割）
                    strOUT += "," & eReader("tb5_H1002") + 0                 '前期高齢者・一般Ⅰ・70 歳未満、療養（9～8 割）
                    strOUT += "," & eReader("tb5_H1003") + 0                 '前期高齢者・一般Ⅰ・70 歳未満、療養（7割）
                    strOUT += "," & eReader("tb5_H1004") + 0                 '前期高齢者・一般Ⅰ・70 歳未満、療養（小計）
                    strOUT += "," & eReader("tb5_H1007") + 0                 '前期高齢者・一般Ⅰ・70 歳未満、療養件数
                    strOUT += "," & eReader("tb5_H1011") + 0                 '前期高齢者・一般Ⅱ・70 歳未満、療養（10割）
                    strOUT += "," & eReader("tb5_H1012") + 0                 '前期高齢者・一般Ⅱ・70 歳未満、療養（9～8 割）
                    strOUT += "," & eReader("tb5_H1013") + 0                 '前期高齢者・一般Ⅱ・70 歳未満、療養（7割）
                    strOUT += "," & eReader("tb5_H1014") + 0                 '前期高齢者・一般Ⅱ・70 歳未満、療養（小計）
                    strOUT += "," & eReader("tb5_H1017") + 0                 '前期高齢者・一般Ⅱ・70 歳未満、療養件数
                    strOUT += "," & eReader("tb5_H1021") + 0                 '前期高齢者・低所得Ⅰ・70 歳未満、療養（10割）
                    strOUT += "," & eReader("tb5_H1023") + 0                 '前期高齢者・低所得Ⅰ・70 歳未満、療養（9～8 割）
                    strOUT += "," & eReader("tb5_H1024") + 0                 '前期高齢者・低所得Ⅰ・70 歳未満、療養（7割）
                    strOUT += "," & eReader("tb5_H1027") + 0                 '前期高齢者・低所得Ⅰ・70 歳未満、療養件数
                    strOUT += "," & eReader("tb5_H1031") + 0                 '前期高齢者・一般Ⅰ・70 歳以上、療養（10割）
                    strOUT += "," & eReader("tb5_H1032") + 0                 '前期高齢者・一般Ⅰ・70 歳以上、療養（9～8 割）
                    strOUT += "," & eReader("tb5_H1033") + 0                 '前期高齢者・一般Ⅰ・70 歳以上、療養（7割）
                    strOUT += "," & eReader("tb5_H1034") + 0                 '前期高齢者・一般Ⅰ・70 歳以上、療養（小計）
                    strOUT += "," & eReader("tb5_H1037") + 0                 '前期高齢者・一般Ⅰ・70 歳以上、療養件数
                    strOUT += "," & eReader("tb5_H1041") + 0                 '前期高齢者・一般Ⅱ・70 歳以上、療養（10割）
                    strOUT += "," & eReader("tb5_H1042") + 0                 '前期高齢者・一般Ⅱ・70 歳以上、療養（9～8 割）
                    strOUT += "," & eReader("tb5_H1043") + 0                 '前期高齢者・一般Ⅱ・70 歳以上、療養（7割）
                    strOUT += "," & eReader("tb5_H1044") + 0                 '前期高齢者・一般Ⅱ・70 歳以上、療養（小計）
                    strOUT += "," & eReader("tb5_H1047") + 0                 '前期高齢者・一般Ⅱ・70 歳以上、療養件数
                    strOUT += "," & eReader("tb5_H1051") + 0                 '前期高齢者・低所得Ⅰ・70 歳以上、療養（10割）
                    strOUT += "," & eReader("tb5_H1052") + 0                 '前期高齢者・低所得Ⅰ・70 歳以上、療養（9～8 割）
                    strOUT += "," & eReader("tb5_H1053") + 0                 '前期高齢者・低所得Ⅰ・70 歳以上、療養（7割）
                    strOUT += "," & eReader("tb5_H1054") + 0                 '前期高齢者・低所得Ⅰ・70 歳以上、療養（小計）
                    strOUT += "," & eReader("tb5_H1057") + 0                 '前期高齢者・低所得Ⅰ・70 歳以上、療養件数
                    strOUT += "," & eReader("tb2_H0311") + 0                 '被保険者（家族）被保険者・療養（10割）
                    strOUT += "," & eReader("tb2_H0312") + 0                 '被保険者（家族）被保険者・療養（９～８割）
                    strOUT += "," & eReader("tb2_H0313") + 0                 '被保険者（家族）被保険者・療養（７割）
                    strOUT += "," & eReader("tb2_H0314") + 0                 '被保険者（家族）被保険者・療養（小  計）
                    strOUT += "," & eReader("tb2_H0317") + 0                 '被保険者（家族）被保険者の計・療養の給付件数
                    strOUT += "," & eReader("tb2_H0321") + 0                 '被保険者（家族）被保険者・入院（10割）
                    strOUT += "," & eReader("tb2_H0322") + 0                 '被保険者（家族）被保険者・入院（９～８割）
                    strOUT += "," & eReader("tb2_H0323") + 0                 '被保険者（家族）被保険者・入院（７割・Ｋ２のみ）
                    strOUT += "," & eReader("tb2_H0324") + 0                 '被保険者（家族）被保険者・入院（小    計）
                    strOUT += "," & eReader("tb2_H0327") + 0                 '入院件数（再掲）
                    strOUT += "," & eReader("tb2_H0331") + 0                 '被保険者（家族）被保険者・入院外（10割）
                    strOUT += "," & eReader("tb2_H0333") + 0                 '被保険者（家族）被保険者・入院外（９～８割）
                    strOUT += "," & eReader("tb2_H0334") + 0                 '被保険者（家族）被保険者・入院外（７割・Ｋ２のみ）
                    strOUT += "," & eReader("tb2_H0337") + 0                 '被保険者（家族）被保険者・入院外（小  計）
                    strOUT += "," & eReader("tb2_H0361") + 0                 'その他（〃）・療養（10割）
                    strOUT += "," & eReader("tb2_H0362") + 0                 'その他（〃）・療養（９～８割）
                    strOUT += "," & eReader("tb2_H0363") + 0                 'その他（〃）・療養（７割）
                    strOUT += "," & eReader("tb2_H0364") + 0                 'その他（〃）・療養（小  計）
                    strOUT += "," & eReader("tb2_H0367") + 0                 'その他（〃）・療養の給付件数
                    strOUT += "," & eReader("tb2_H0381") + 0                 'その他（〃）・入院（10割）
                    strOUT += "," & eReader("tb2_H0382") + 0                 'その他（〃）・入院（９～８割）
                    strOUT += "," & eReader("tb2_H0383") + 0                 'その他（〃）・入院（７割・Ｋ２のみ）
                    strOUT += "," & eReader("tb2_H0384") + 0                 'その他（〃）・入院（小    計）
                    strOUT += "," & eReader("tb2_H0387") + 0                 '入院件数（再掲）
                    strOUT += "," & eReader("tb2_H0391") + 0                 'その他（〃）・入院外（10割）
                    strOUT += "," & eReader("tb2_H0392") + 0                 'その他（〃）・入院外（９～８割）
                    strOUT += "," & eReader("tb2_H0393") + 0                 'その他（〃）・入院外（７割・Ｋ２のみ）
                    strOUT += "," & eReader("tb2_H0394") + 0                 'その他（〃）・入院外（小  計）
                    strOUT += "," & eReader("tb2_H0397") + 0                 '入院外件数（再掲）
                    strOUT += "," & eReader("tb3_H0401") + 0                 '被保険者（家族）被扶養者・療養（10割）
                    strOUT += "," & eReader("tb3_H0402") + 0                 '被保険者（家族）被扶養者・療養（９～８割）
                    strOUT += "," & eReader("tb3_H0403") + 0                 '被保険者（家族）被扶養者・療養（７割）
                    strOUT += "," & eReader("tb3_H0404") + 0                 '被保険者（家族）被扶養者・療養（小  計）
                    strOUT += "," & eReader("tb3_H0407") + 0                 '被保険者（家族）被扶養者の計・療養の給付件数
                    strOUT += "," & eReader("tb3_H0411") + 0                 '被保険者（家族）被扶養者・入院（10割）
                    strOUT += "," & eReader("tb3_H0412") + 0                 '被保険者（家族）被扶養者・入院（９～８割）
                    strOUT += "," & eReader("tb3_H0413") + 0                 '被保険者（家族）被扶養者・入院（７割・Ｋ２のみ）
                    strOUT += "," & eReader("tb3_H0414") + 0                 '被保険者（家族）被扶養者・入院（小   計）
                    strOUT += "," & eReader("tb3_H0417") + 0                 '入院件数（再掲）
                    strOUT += "," & eReader("tb3_H0421") + 0                 '被保険者（家族）被扶養者・入院外（10割）
                    strOUT += "," & eReader("tb3_H0423") + 0                 '被保険者（家族）被扶養者・入院外（９～８割）
                    strOUT += "," & eReader("tb3_H0424") + 0                 '被保険者（家族）被扶養者・入院外（７割・Ｋ２のみ）
                    strOUT += "," & eReader("tb3_H0427") + 0                 '被保険者（家族）被扶養者・入院外（小  計）
                    strOUT += "," & eReader("tb3_H0451") + 0                 'その他（〃）・療養（10割）
                    strOUT += "," & eReader("tb3_H0452") + 0                 'その他（〃）・療養（９～８割）
                    strOUT += "," & eReader("tb3_H0453") + 0                 'その他（〃）・療養（７割）
                    strOUT += "," & eReader("tb3_H0454") + 0                 'その他（〃）・療養（小  計）
                    strOUT += "," & eReader("tb3_H0457") + 0                 'その他（〃）・療養の給付件数
                    strOUT += "," & eReader("tb3_H0471") + 0                 'その他（〃）・入院（10割）
                    strOUT += "," & eReader("tb3_H0472") + 0                 'その他（〃）・入院（９～８割）
                    strOUT += "," & eReader("tb3_H0473") + 0                 'その他（〃）・入院（７割・Ｋ２のみ）
                    strOUT += "," & eReader("tb3_H0474") + 0                 'その他（〃）・入院（小    計）
                    strOUT += "," & eReader("tb3_H0477") + 0                 '入院件数（再掲）
                    strOUT += "," & eReader("tb3_H0481") + 0                 'その他（〃）・入院外（10割）
                    strOUT += "," & eReader("tb3_H0482") + 0                 'その他（〃）・入院外（９～８割）
                    strOUT += "," & eReader("tb3_H0483") + 0                 'その他（〃）・入院外（７割・Ｋ２のみ）
                    strOUT += "," & eReader("tb3_H0484") + 0                 'その他（〃）・入院外（小  計）
                    strOUT += "," & eReader("tb3_H0487") + 0                 '入院外件数（再掲）
                    strOUT += "," & eReader("tb4_H0491") + 0                 '世帯外（老人）・療養（10割）
                    strOUT += "," & eReader("tb4_H0492") + 0                 '世帯外（老人）・療養（９～８割）
                    strOUT += "," & eReader("tb4_H0493") + 0                 '世帯外（老人）・療養（７割）
                    strOUT += "," & eReader("tb4_H0494") + 0                 '世帯外（老人）・療養（小  計）
                    strOUT += "," & eReader("tb4_H0497") + 0                 '世帯外（老人）・療養の給付件数
                    strOUT += "," & eReader("tb4_H0501") + 0                 '世帯外（老人）・入院（10割）
                    strOUT += "," & eReader("tb4_H0502") + 0                 '世帯外（老人）・入院（９～８割）
                    strOUT += "," & eReader("tb4_H0503") + 0                 '世帯外（老人）・入院（７割・Ｋ２のみ）
                    strOUT += "," & eReader("tb4_H0504") + 0                 '世帯外（老人）・入院（小    計）
                    strOUT += "," & eReader("tb4_H0507") + 0                 '入院件数（再掲）
                    strOUT += "," & eReader("tb4_H0511") + 0                 '世帯外（老人）・入院外（10割）
                    strOUT += "," & eReader("tb4_H0513") + 0                 '世帯外（老人）・入院外（９～８割）
                    strOUT += "," & eReader("tb4_H0514") + 0                 '世帯外（老人）・入院外（７割・Ｋ２のみ）
                    strOUT += "," & eReader("tb4_H0517") + 0                 '世帯外（老人）・入院外（小  計）
                    strOUT += "," & eReader("tb4_H0541") + 0                 '一般、低所得Ⅱ・70 歳未満、入院（10割）
                    strOUT += "," & eReader("tb4_H0542") + 0                 '一般、低所得Ⅱ・70 歳未満、入院（9～8割）
                    strOUT += "," & eReader("tb4_H0543") + 0                 '一般、低所得Ⅱ・70 歳未満、入院（7割）
                    strOUT += "," & eReader("tb4_H0544") + 0                 '一般、低所得Ⅱ・70 歳未満、入院（小計）
                    strOUT += "," & eReader("tb4_H0547") + 0                 '一般、低所得Ⅱ・70 歳未満、入院件数
                    strOUT += "," & eReader("tb4_H0561") + 0                 '低所得Ⅰ・70 歳未満、入院（10 割）
                    strOUT += "," & eReader("tb4_H0562") + 0                 '低所得Ⅰ・70 歳未満、入院（9～8 割）
                    strOUT += "," & eReader("tb4_H0563") + 0                 '低所得Ⅰ・70 歳未満、入院（7割）
                    strOUT += "," & eReader("tb4_H0564") + 0                 '低所得Ⅰ・70 歳未満、入院（小計）
                    strOUT += "," & eReader("tb4_H0567") + 0                 '低所得Ⅰ・70 歳未満、入院件数
                    strOUT += "," & eReader("tb4_H0571") + 0                 '一般、低所得Ⅱ・70 歳以上、入院（10割）
                    strOUT += "," & eReader("tb4_H0572") + 0                 '一般、低所得Ⅱ・70 歳以上、入院（9～8 割）
                    strOUT += "," & eReader("tb4_H0573") + 0                 '一般、低所得Ⅱ・70 歳以上、入院（7割）
                    strOUT += "," & eReader("tb4_H0574") + 0                 '一般、低所得Ⅱ・70 歳以上、入院（小計）
                    strOUT += "," & eReader("tb4_H0577") + 0                 '一般、低所得Ⅱ・70 歳以上、入院件数
                    ' OUTCNT goes up only after the line has been written, so it matches the
                    ' number of data lines in the file.
                    sw.WriteLine(CNM_CUT(strOUT))
                    OUTCNT += 1
                End While
            End If

            ' The normal close happens inside Try, so buffered data is flushed before Finally
            ' checks OUTCNT and the file.
            sw.Close()
            FileOpen = False

        Catch ex As Exception
            ' The message gets the method name in front, and the original exception is kept as the
            ' inner exception. Finally still runs before the exception leaves, so lines already
            ' written stay in the file and are added to HENCNT.
            Throw New Exception("HB01021CV " & ex.Message, ex)
        Finally
            If eReader IsNot Nothing Then
                eReader.Close()
            End If
            ' The writer must be closed before the delete below, because File.Delete fails on a
            ' file the writer still holds open.
            If FileOpen Then
                sw.Close()
            End If
            ' Zero data rows means only the heading was written, so the file is removed and HENCNT
            ' is left unchanged.
            If OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH) '削除
            Else
                ' HENCNT is not reset here. It sums the lines written by every export call that
                ' kept its file.
                HENCNT += OUTCNT
            End If
        End Try
        ' This is reached only when nothing was thrown. Every failure leaves as an exception
        ' rather than as a False result.
        HB01021CV = True

    End Function

End Class
