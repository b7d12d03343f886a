Option Strict Off
Imports System.Data.OleDb
Imports System.Data.SqlClient


Partial Public Class ClsSumm

    '台帳読込non時のJB06012インスタート
    Public Function JB62集1() As Boolean
        ' The result is either True or an exception; every failure is rethrown, so False never
        ' reaches the caller.
        JB62集1 = False

        ' Key layout is year, six zeros, 2-digit prefecture, 3-digit operator, "00"; e.g. 2023, 5,
        ' 12 gives "20230000000501200". gdiv is not part of the key.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & "00"
        Try
            ' Removing any row with this key first lets a rerun replace the record instead of
            ' adding a second one.
            db.ExecuteSql("Delete From JB06012 Where chkkey ='" & gchkkey & "'")

            Dim strInst As String
            ' Columns and the VALUES list below pair up by position, so a column added or removed
            ' here needs the same change there.
            strInst = "insert into JB06012 ("
            strInst += " nendo"        '年度
            strInst += ",tcd"                '都道府県番号
            strInst += ",hcd"                'ホ－ル社番号
            strInst += ",div"                '1/10Pー区分(1/10の時 div=1)
            strInst += ",chkkey"             'ﾁｪｯｸｷ-
            strInst += ",jb0014"             '⑨セルフ関係売上評価額(21)
            strInst += ",jb0015"             '⑩出山⾏事売上評価額(23)
            strInst += ",jb0016"             '⑪通信販売売上評価額(25)(5)
            strInst += ",jb0017"             '⑫配給元売上評価額(27)
            strInst += ",jb0018"             '計①～⑫
            strInst += ",jb0021"             '④製造卸売業者(307)
            strInst += ",jb0022"             '⑤製造卸売業者(708)
            strInst += ",jb0024"                '⑥製造卸売業者
            strInst += ",jb0025"                '⑦製造卸売業者
            strInst += ",jb0026"                '⑧製造卸売業者
            strInst += ",jb0027"                '計製造者
            strInst += ",jb0028"                '④単純卸売業者(309)
            strInst += ",jb0031"                '⑤単純卸売業者(711)
            strInst += ",jb0032"          '⑥単純卸売業者
            strInst += ",jb0034"          '⑦単純卸売業者
            strInst += ",jb0035"          '⑧単純卸売業者
            strInst += ",jb0036"          '計輸入総代理店
            strInst += ",jb0037"          '計単純卸売業者
            strInst += ",jb0038"          '⑨⼩売(733)+⑫配給元(739)
            strInst += ",jb0041"          'ホール計１
            strInst += ",jb0051"          'ホール計2
            strInst += ",jb0061"          'ホール計3
            strInst += ",jb0073"          'ホール計4
            strInst += ",jb0074"          'パチンコ計
            strInst += ",jb0075"          'その他計
            strInst += ",jb0076"          'アミューズメント
            strInst += ",jb0077"          'バッティング
            strInst += ",jb0078"          'ゴルフ
            strInst += ",jb0081"          'その他
            strInst += ",jb0083"          'スロットマシン
            strInst += ",jb0084"          'ルーレットマシン
            strInst += ",jb0085"          'クレーン機
            strInst += ",jb0086"          '懸賞
            strInst += ",jb0087"          'その他機種
            strInst += ",jb0088"          '販売計
            strInst += ",jb0091"          '委託数
            strInst += ",jb0093"          '自己用(/)
            strInst += ",jb0094"          '自己用(//)
            strInst += ",jb0095"          '自己用(///)
            strInst += ",jb0096"          '自己用(/\)
            strInst += ",jb0097"          '自己用(\\\)
            strInst += ",jb0098"          '自己用(‥・)
            strInst += ")"

            strInst += " VALUES("
            ' The full Date is written through the current culture's default format, while the key
            ' keeps only the year.
            strInst += " '" & gﾈﾝﾄﾞ & "'"            '年度
            strInst += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString           '都道府県番号
            strInst += "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString          'ホ－ル社番号
            strInst += "," & gdiv.ToString          '1/10Pー区分
            strInst += ",'" & gchkkey & "'"    'ﾁｪｯｸｷ-
            strInst += ",0"    '⑨セルフ関係売上評価額(21)
            strInst += ",0"    '⑩出山⾏事売上評価額(23)
            strInst += ",0"    '⑪通信販売売上評価額(25)(5)
            strInst += ",0"    '⑫配給元売上評価額(27)
            strInst += ",0"    '計①～⑫
            strInst += ",0"    '④製造卸売業者(307)
            strInst += ",0"    '⑤製造卸売業者(708)
            strInst += ",0"    '⑥製造卸売業者
            strInst += ",0"    '⑦製造卸売業者
            strInst += ",0"    '⑧製造卸売業者
            strInst += ",0"    '計製造者
            strInst += ",0"    '④単純卸売業者(309)
            strInst += ",0"    '⑤単純卸売業者(711)
            strInst += ",0"    '⑥単純卸売業者
            strInst += ",0"    '⑦単純卸売業者
            strInst += ",0"    '⑧単純卸売業者
            strInst += ",0"    '計輸入総代理店
            strInst += ",0"    '計単純卸売業者
            strInst += ",0"    '⑨⼩売(733)+⑫配給元(739)
            strInst += ",0"    'ホール計１
            strInst += ",0"    'ホール計2
            strInst += ",0"    'ホール計3
            strInst += ",0"    'ホール計4
            strInst += ",0"    'パチンコ計
            strInst += ",0"    'その他計
            strInst += ",0"    'アミューズメント
            strInst += ",0"    'バッティング
            strInst += ",0"    'ゴルフ
            strInst += ",0"    'その他
            strInst += ",0"    'スロットマシン
            strInst += ",0"    'ルーレットマシン
            strInst += ",0"    'クレーン機
            strInst += ",0"    '懸賞
            strInst += ",0"    'その他機種
            strInst += ",0"    '販売計
            strInst += ",0"    '委託数
            strInst += ",0"    '自己用(/)
            strInst += ",0"    '自己用(//)
            strInst += ",0"    '自己用(///)
            strInst += ",0"    '自己用(/\)
            strInst += ",0"    '自己用(\\\)
            strInst += ",0"    '自己用(‥・)
            strInst += ");"

            db.ExecuteSql(strInst)

            JB62集1 = True

        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' the inner exception.
            Throw New Exception("JB62集1 " & ex.Message, ex)
        End Try

    End Function


End Class
