' Two almost identical routines rebuild the work tables JISYFINP1 and JISYFINP2 with one
' placeholder row for each key row read from JISY08F21E. Each routine first deletes every row of
' its table. It then runs a select filtered by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, the argument
' g選択 and the SEL value in 保険者マスタ. For each row returned it sends one insert that copies NENDO,
' TCD and HCD and fills the other 165 columns with 15 nulls followed by 150 zeros. The routines
' share the same source query and differ only in the target table and the column prefix (J1 or
' J2), so called with the same g選択 they produce the same key set. Success is reported by returning
' True, and failure only by throwing an exception that wraps the original error.
Imports System.Data.Odbc

Partial Public Class ClsPrtput
#Region "メンバー変数定義"
#End Region

#Region "Fから始まるTempテーブルにデータを作成する"
    ''' <summary>
    ''' 自給負担一覧表
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function J07024FS1(ByVal g選択 As Integer) As Boolean
        ' The method returns True once the delete, the select and every insert have run, and it
        ' never returns False, because any error is rethrown from the Catch block. dr_J starts as
        ' Nothing so that the Finally block can tell whether a reader was ever assigned.
        Dim dr_J As OdbcDataReader = Nothing
        ' The initial False is never returned, because the only other way out of the method is the
        ' rethrown exception.
        Dim ret As Boolean = False

        ' The delete has no where clause, so it empties the whole work table, including rows left
        ' by an earlier run for any other year, prefecture or insurer. Without it, a second call
        ' would add its rows next to the rows of the first call.
        Dim strSQL As String = "delete from JISYFINP1;"
        ' The source query reads only the three key columns and gives them tb1_ aliases. The
        ' insert loop reads the values back by these alias names, so renaming an alias here needs
        ' the same change at the dr_J lookups in the values list.
        Dim strSQL_J1 As String = ""
        strSQL_J1 = "select "
        strSQL_J1 += " tb1.NENDO as tb1_NENDO"
        strSQL_J1 += ",tb1.TCD as tb1_TCD"
        strSQL_J1 += ",tb1.HCD as tb1_HCD"
        ' JISY08F21E is the only table the rows come from. Only its key columns are copied, and
        ' every other column of JISYFINP1 gets a constant.
        strSQL_J1 += " from JISY08F21E as tb1"
        ' The where text is built by concatenation. Without the extra spaces it reads: NENDO =
        ' 'gﾈﾝﾄﾞ' and TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and ((HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and g選択 = 0) or (SEL of the
        ' matching 保険者マスタ row = 1 and g選択 = 1)) and HCD between 1 and 299 and DIV = 1. g選択 is
        ' written in as a number, so each branch is switched on or off by a constant comparison.
        ' NENDO is compared as quoted text, while TCD and HCD are compared as unquoted numbers;
        ' the literal 001 is simply 1.
        strSQL_J1 += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " (" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & g選択.ToString & " = 0" & ")" & " or " & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  " & " " & g選択.ToString & "= 1)" & ")" & " and  tb1.HCD between 001 and 299 " & " and  tb1.DIV = 1"
        ' Worked cases. With g選択 = 0, the test '0= 1' is false, so only rows for the single
        ' insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualify. With g選択 = 1, '1 = 0' is false, so every insurer of the
        ' prefecture whose 保険者マスタ SEL is 1 qualifies. Any other value, such as 2, makes both
        ' branches false and leaves the table empty. An insurer with no 保険者マスタ row gives a null
        ' subquery result, which never equals 1. With g選択 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 300, nothing
        ' qualifies, because HCD is limited to 1 through 299.
        Try

            '作業ファイルを削除する
            db.ExecuteSql(strSQL, -1)

            '基のデーターを取得する
            dr_J = db.ExecuteSql2(strSQL_J1, -1)

            ' If the select matches nothing, the loop is skipped. The delete has already run, so
            ' JISYFINP1 is left empty and the method still returns True.
            If dr_J.HasRows Then
                ' Read moves to the next row and returns False after the last one, so each
                ' selected row produces exactly one insert. Nothing is grouped or deduplicated, so
                ' two source rows with the same NENDO, TCD and HCD lead to two inserts.
                Do While dr_J.Read

                    ' The statement is rebuilt for each row because the key values change from row
                    ' to row. Columns and values are paired only by position, so adding, removing
                    ' or moving a column here needs the same change at the same position in the
                    ' values list.
                    Dim strSQL_I As String = "insert into JISYFINP1("
                    ' NENDO, TCD and HCD are positions 1 to 3, and they are the only columns that
                    ' take data from the source row.
                    strSQL_I += "  NENDO"                       '年度
                    strSQL_I += " ,TCD"                         '都道府県番号
                    strSQL_I += " ,HCD"                         '保険者番号
                    ' J101001 to J101015 are positions 4 to 18, the fifteen columns that the
                    ' values list fills with null.
                    strSQL_I += " ,J101001"                     '保険者名
                    strSQL_I += " ,J101002"                     '法定給付率（表示）
                    strSQL_I += " ,J101003"                     '法定給付率（計算）
                    strSQL_I += " ,J101004"                     '法定給付率（国点）
                    strSQL_I += " ,J101005"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101006"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101007"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101008"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101009"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101010"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101011"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101012"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101013"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101014"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101015"                     '適用する県単給付率（国保退）
                    ' J101101 to J101115 are positions 19 to 33. They open nine blocks of fifteen
                    ' columns, J1011xx through J1019xx, which make 135 columns, all filled with 0.
                    strSQL_I += " ,J101101"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101102"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101103"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101104"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101105"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101106"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101107"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101108"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101109"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101110"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101111"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101112"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101113"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101114"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101115"                     '適用する県単給付率（国保退）
                    ' The J1012xx block covers positions 34 to 48.
                    strSQL_I += " ,J101201"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101202"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101203"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101204"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101205"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101206"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101207"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101208"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101209"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101210"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101211"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101212"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101213"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101214"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101215"                     '適用する県単給付率（国保退）
                    ' The J1013xx block covers positions 49 to 63.
                    strSQL_I += " ,J101301"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101302"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101303"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101304"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101305"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101306"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101307"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101308"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101309"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101310"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101311"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101312"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101313"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101314"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101315"                     '適用する県単給付率（国保退）
                    ' The J1014xx block covers positions 64 to 78.
                    strSQL_I += " ,J101401"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101402"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101403"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101404"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101405"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101406"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101407"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101408"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101409"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101410"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101411"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101412"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101413"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101414"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101415"                     '適用する県単給付率（国保退）
                    ' The J1015xx block covers positions 79 to 93.
                    strSQL_I += " ,J101501"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101502"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101503"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101504"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101505"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101506"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101507"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101508"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101509"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101510"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101511"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101512"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101513"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101514"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101515"                     '適用する県単給付率（国保退）
                    ' The J1016xx block covers positions 94 to 108.
                    strSQL_I += " ,J101601"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101602"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101603"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101604"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101605"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101606"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101607"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101608"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101609"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101610"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101611"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101612"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101613"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101614"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101615"                     '適用する県単給付率（国保退）
                    ' The J1017xx block covers positions 109 to 123.
                    strSQL_I += " ,J101701"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101702"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101703"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101704"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101705"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101706"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101707"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101708"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101709"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101710"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101711"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101712"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101713"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101714"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101715"                     '適用する県単給付率（国保退）
                    ' The J1018xx block covers positions 124 to 138.
                    strSQL_I += " ,J101801"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101802"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101803"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101804"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101805"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101806"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101807"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101808"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101809"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101810"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101811"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101812"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101813"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101814"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101815"                     '適用する県単給付率（国保退）
                    ' The J1019xx block covers positions 139 to 153, the last of the nine blocks.
                    strSQL_I += " ,J101901"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101902"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101903"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101904"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101905"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101906"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101907"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101908"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101909"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101910"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101911"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J101912"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J101913"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J101914"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J101915"                     '適用する県単給付率（国保退）
                    ' J116101 to J116115 end the column list at positions 154 to 168, and they
                    ' take the last fifteen zeros of the values list.
                    strSQL_I += " ,J116101"                     '所得段階計（決定件数）
                    strSQL_I += " ,J116102"                     '所得段階計（給付率適用件数）
                    strSQL_I += " ,J116103"                     '所得段階計（平均世帯数）
                    strSQL_I += " ,J116104"                     '所得段階計（納入対象実人員）
                    strSQL_I += " ,J116105"                     '所得段階計（課税所得額）
                    strSQL_I += " ,J116106"                     '所得段階計（有利になる診療報酬額）
                    strSQL_I += " ,J116107"                     '所得段階計（１号所得者控除額）
                    strSQL_I += " ,J116108"                     '所得段階計（２号所得者控除額）
                    strSQL_I += " ,J116109"                     '所得段階計（療養給付費等差額納入金額）
                    strSQL_I += " ,J116110"                     '所得段階計（精神）
                    strSQL_I += " ,J116111"                     '所得段階計（障害）
                    strSQL_I += " ,J116112"                     '所得段階計（原爆）
                    strSQL_I += " ,J116113"                     '所得段階計（感染症対策）
                    strSQL_I += " ,J116114"                     '所得段階計（超過課税額）
                    strSQL_I += " ,J116115"                     '所得段階計（県調整額）
                    ' The column list closes after 168 names: 3 keys, 15 columns filled with null
                    ' and 150 columns filled with zero.
                    strSQL_I += ")"
                    ' The values list must give exactly 168 entries in the same order. A count
                    ' mismatch makes the database reject the insert, and the Catch block then
                    ' rethrows the error with the J07024FS1 prefix.
                    strSQL_I += " values("
                    ' NENDO is written inside single quotes, matching the quoted comparison in the
                    ' source query, so the year key stays text in the target. The value is copied
                    ' exactly as read from the row.
                    strSQL_I += " " + "'" + dr_J("tb1_NENDO") + "'" '年度
                    ' TCD is written unquoted through ToString. Because of the where clause, it is
                    ' numerically equal to gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ for every row inserted.
                    strSQL_I += "," & dr_J("tb1_TCD").ToString                              '都道府県番号
                    ' HCD is also written unquoted and always lies between 1 and 299. With g選択 = 0
                    ' it equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and with g選択 = 1 it is the only key that changes
                    ' between the rows inserted.
                    strSQL_I += "," & dr_J("tb1_HCD").ToString                              '保険者番号
                    ' Positions 4 to 18 get null rather than 0, so J101001 to J101015 start with
                    ' no value while every later column starts at zero. Under standard SQL
                    ' arithmetic, a later expression such as J101001 + 5 gives null, whereas
                    ' J101101 + 5 gives 5.
                    strSQL_I += ",null"                         '保険者名
                    strSQL_I += ",null"                         '法定給付率（表示）
                    strSQL_I += ",null"                         '法定給付率（計算）
                    strSQL_I += ",null"                         '法定給付率（国点）
                    strSQL_I += ",null"                         '適用する県単給付率（被用）
                    strSQL_I += ",null"                         '適用する県単給付率（国保給）
                    strSQL_I += ",null"                         '適用する県単給付率（国保退）
                    strSQL_I += ",null"                         '適用する県単給付率（総合計）
                    strSQL_I += ",null"                         '適用する県単給付率（被用）
                    strSQL_I += ",null"                         '適用する県単給付率（国保給）
                    strSQL_I += ",null"                         '適用する県単給付率（国保退）
                    strSQL_I += ",null"                         '適用する県単給付率（総合計）
                    strSQL_I += ",null"                         '適用する県単給付率（被用）
                    strSQL_I += ",null"                         '適用する県単給付率（国保給）
                    ' This is the last of the fifteen nulls, position 18, and it fills J101015.
                    strSQL_I += ",null"                         '適用する県単給付率（国保退）
                    ' The 150 zeros start here. This one is position 19 and fills J101101, the
                    ' first column of the first block. Only its position pairs a value with a
                    ' column; the label after each value line plays no part.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 34 to 48 and fill the J1012xx block.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 49 to 63 and fill the J1013xx block.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 64 to 78 and fill the J1014xx block.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 79 to 93 and fill the J1015xx block.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 94 to 108 and fill the J1016xx block.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 109 to 123 and fill the J1017xx block.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 124 to 138 and fill the J1018xx block.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 139 to 153 and fill the J1019xx block, which
                    ' completes the 135 block columns.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' The last fifteen zeros are positions 154 to 168 and fill J116101 to J116115,
                    ' so every value after position 18 in a new row is zero.
                    strSQL_I += ",0"                            '所得段階計（決定件数）
                    strSQL_I += ",0"                            '所得段階計（給付率適用件数）
                    strSQL_I += ",0"                            '所得段階計（平均世帯数）
                    strSQL_I += ",0"                            '所得段階計（納入対象実人員）
                    strSQL_I += ",0"                            '所得段階計（課税所得額）
                    strSQL_I += ",0"                            '所得段階計（有利になる診療報酬額）
                    strSQL_I += ",0"                            '所得段階計（１号所得者控除額）
                    strSQL_I += ",0"                            '所得段階計（２号所得者控除額）
                    strSQL_I += ",0"                            '所得段階計（療養給付費等差額納入金額）
                    strSQL_I += ",0"                            '所得段階計（精神）
                    strSQL_I += ",0"                            '所得段階計（障害）
                    strSQL_I += ",0"                            '所得段階計（原爆）
                    strSQL_I += ",0"                            '所得段階計（感染症対策）
                    strSQL_I += ",0"                            '所得段階計（超過課税額）
                    strSQL_I += ",0"                            '所得段階計（県調整額）
                    ' The closing parenthesis ends the statement, so each row's insert is complete
                    ' on its own and is passed to db.ExecuteSql before the next Read.
                    strSQL_I += ");"
                    ' The insert is issued while dr_J is still on the current row. If it throws,
                    ' the loop stops at that row, the rows after it are not inserted, and control
                    ' goes to the Catch block.
                    db.ExecuteSql(strSQL_I, -1)
                Loop
            End If
            ' This point is reached only after every selected row has had its insert run, or when
            ' no row was selected.
            ret = True
            ' Returning from inside Try still runs the Finally block, so the reader is disposed
            ' before the caller receives True.
            Return ret
        Catch ex As Exception
            ' Any failure from the delete, the select or an insert is wrapped with the method name
            ' in front of the message, and the original error is kept as InnerException. For
            ' example, a message X becomes "J07024FS1 X". Callers therefore see failure as this
            ' exception, never as False.
            Throw New Exception("J07024FS1 " & ex.Message, ex)
        Finally
            ' This runs on success and failure alike. The Nothing check covers a failure in the
            ' delete or the select, where dr_J was never assigned.
            If dr_J IsNot Nothing Then dr_J.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' 自給負担全体
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function J07024FS2(ByVal g選択 As Integer) As Boolean
        ' This method follows J07024FS1 step for step but writes to JISYFINP2, whose columns carry
        ' the J2 prefix. It returns True after all inserts and otherwise throws, so the caller
        ' never receives False.
        Dim dr_J As OdbcDataReader = Nothing
        ' Only the final assignment to True is ever returned; the False set here is unreachable as
        ' a result.
        Dim ret As Boolean = False

        ' Every JISYFINP2 row is removed first, whatever its keys, so repeated calls do not pile
        ' up rows. If the later select fails, the table stays empty.
        Dim strSQL As String = "delete from JISYFINP2;"
        ' The source query text matches the one in J07024FS1 character for character. A change to
        ' the filter in one method is not picked up by the other.
        Dim strSQL_J1 As String = ""
        ' The tb1_ aliases are the names the insert loop reads back from dr_J.
        strSQL_J1 = "select "
        strSQL_J1 += " tb1.NENDO as tb1_NENDO"
        strSQL_J1 += ",tb1.TCD as tb1_TCD"
        strSQL_J1 += ",tb1.HCD as tb1_HCD"
        ' The source is the same JISY08F21E table that J07024FS1 reads.
        strSQL_J1 += " from JISY08F21E as tb1"
        ' The filter is the same as in J07024FS1: fixed NENDO and TCD; either the single insurer
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ when g選択 is 0, or every insurer with SEL = 1 in 保険者マスタ when g選択 is 1; HCD
        ' between 1 and 299; and DIV = 1. With the same g選択 and unchanged source data, JISYFINP2
        ' receives the same key rows as JISYFINP1.
        strSQL_J1 += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " (" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & g選択.ToString & " = 0" & ")" & " or " & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and  " & " " & g選択.ToString & "= 1)" & ")" & " and  tb1.HCD between 001 and 299 " & " and  tb1.DIV = 1"
        ' If g選択 is neither 0 nor 1, both branches of the filter are false. JISYFINP2 then ends
        ' empty after the delete, and the method still returns True.
        Try

            '作業ファイルを削除する
            db.ExecuteSql(strSQL, -1)

            '基のデーターを取得する
            dr_J = db.ExecuteSql2(strSQL_J1, -1)

            ' If there are no rows, the loop is skipped and the emptied table stays empty.
            If dr_J.HasRows Then
                ' Each row that Read returns leads to its own insert. Duplicate key rows in the
                ' source therefore produce duplicate inserts here.
                Do While dr_J.Read

                    ' The statement is rebuilt for each row. The 168 column names and the 168
                    ' values are matched by position, just as in J07024FS1.
                    Dim strSQL_I As String = "insert into JISYFINP2("
                    ' The three keys, positions 1 to 3, are the only data taken from the source
                    ' row.
                    strSQL_I += "  NENDO"                       '年度
                    strSQL_I += " ,TCD"                         '都道府県番号
                    strSQL_I += " ,HCD"                         '保険者番号
                    ' J201001 to J201015 are positions 4 to 18, which receive null.
                    strSQL_I += " ,J201001"                     '保険者名
                    strSQL_I += " ,J201002"                     '法定給付率（表示）
                    strSQL_I += " ,J201003"                     '法定給付率（計算）
                    strSQL_I += " ,J201004"                     '法定給付率（国点）
                    strSQL_I += " ,J201005"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201006"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201007"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201008"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201009"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201010"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201011"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201012"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201013"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201014"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201015"                     '適用する県単給付率（国保退）
                    ' J201101 to J201115, positions 19 to 33, begin the nine zero-filled blocks
                    ' J2011xx to J2019xx, 135 columns in all.
                    strSQL_I += " ,J201101"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201102"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201103"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201104"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201105"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201106"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201107"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201108"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201109"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201110"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201111"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201112"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201113"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201114"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201115"                     '適用する県単給付率（国保退）
                    ' The J2012xx block covers positions 34 to 48.
                    strSQL_I += " ,J201201"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201202"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201203"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201204"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201205"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201206"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201207"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201208"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201209"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201210"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201211"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201212"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201213"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201214"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201215"                     '適用する県単給付率（国保退）
                    ' The J2013xx block covers positions 49 to 63.
                    strSQL_I += " ,J201301"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201302"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201303"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201304"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201305"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201306"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201307"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201308"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201309"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201310"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201311"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201312"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201313"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201314"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201315"                     '適用する県単給付率（国保退）
                    ' The J2014xx block covers positions 64 to 78.
                    strSQL_I += " ,J201401"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201402"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201403"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201404"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201405"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201406"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201407"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201408"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201409"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201410"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201411"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201412"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201413"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201414"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201415"                     '適用する県単給付率（国保退）
                    ' The J2015xx block covers positions 79 to 93.
                    strSQL_I += " ,J201501"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201502"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201503"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201504"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201505"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201506"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201507"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201508"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201509"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201510"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201511"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201512"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201513"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201514"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201515"                     '適用する県単給付率（国保退）
                    ' The J2016xx block covers positions 94 to 108.
                    strSQL_I += " ,J201601"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201602"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201603"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201604"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201605"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201606"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201607"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201608"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201609"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201610"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201611"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201612"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201613"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201614"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201615"                     '適用する県単給付率（国保退）
                    ' The J2017xx block covers positions 109 to 123.
                    strSQL_I += " ,J201701"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201702"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201703"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201704"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201705"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201706"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201707"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201708"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201709"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201710"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201711"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201712"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201713"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201714"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201715"                     '適用する県単給付率（国保退）
                    ' The J2018xx block covers positions 124 to 138.
                    strSQL_I += " ,J201801"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201802"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201803"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201804"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201805"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201806"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201807"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201808"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201809"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201810"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201811"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201812"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201813"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201814"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201815"                     '適用する県単給付率（国保退）
                    ' The J2019xx block covers positions 139 to 153.
                    strSQL_I += " ,J201901"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201902"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201903"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201904"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201905"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201906"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201907"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201908"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201909"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201910"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201911"                     '適用する県単給付率（国保退）
                    strSQL_I += " ,J201912"                     '適用する県単給付率（総合計）
                    strSQL_I += " ,J201913"                     '適用する県単給付率（被用）
                    strSQL_I += " ,J201914"                     '適用する県単給付率（国保給）
                    strSQL_I += " ,J201915"                     '適用する県単給付率（国保退）
                    ' J216101 to J216115 are the final positions, 154 to 168.
                    strSQL_I += " ,J216101"                     '所得段階計（決定件数）
                    strSQL_I += " ,J216102"                     '所得段階計（給付率適用件数）
                    strSQL_I += " ,J216103"                     '所得段階計（平均世帯数）
                    strSQL_I += " ,J216104"                     '所得段階計（納入対象実人員）
                    strSQL_I += " ,J216105"                     '所得段階計（課税所得額）
                    strSQL_I += " ,J216106"                     '所得段階計（有利になる診療報酬額）
                    strSQL_I += " ,J216107"                     '所得段階計（１号所得者控除額）
                    strSQL_I += " ,J216108"                     '所得段階計（２号所得者控除額）
                    strSQL_I += " ,J216109"                     '所得段階計（療養給付費等差額納入金額）
                    strSQL_I += " ,J216110"                     '所得段階計（精神）
                    strSQL_I += " ,J216111"                     '所得段階計（障害）
                    strSQL_I += " ,J216112"                     '所得段階計（原爆）
                    strSQL_I += " ,J216113"                     '所得段階計（感染症対策）
                    strSQL_I += " ,J216114"                     '所得段階計（超過課税額）
                    strSQL_I += " ,J216115"                     '所得段階計（県調整額）
                    ' The column list closes after 168 names. The values list below must give the
                    ' same count in the same order, or the insert fails and is rethrown with the
                    ' J07024FS2 prefix.
                    strSQL_I += ")"
                    ' The values follow the same layout as in J07024FS1: 3 keys from the row, then
                    ' 15 nulls, then 150 zeros.
                    strSQL_I += " values("
                    ' NENDO is quoted so that it is stored as text, in the same form it was
                    ' compared with in the where clause.
                    strSQL_I += " " + "'" + dr_J("tb1_NENDO") + "'" '年度
                    ' TCD is written unquoted and numerically equals gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ for every row
                    ' that passed the filter.
                    strSQL_I += "," & dr_J("tb1_TCD").ToString                              '都道府県番号
                    ' HCD is written unquoted and is always between 1 and 299. With g選択 = 0 it is
                    ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
                    strSQL_I += "," & dr_J("tb1_HCD").ToString                              '保険者番号
                    ' Null fills positions 4 to 18, J201001 to J201015. Unlike the zero columns
                    ' after them, these give null in standard SQL arithmetic until a value is
                    ' stored.
                    strSQL_I += ",null"                         '保険者名
                    strSQL_I += ",null"                         '法定給付率（表示）
                    strSQL_I += ",null"                         '法定給付率（計算）
                    strSQL_I += ",null"                         '法定給付率（国点）
                    strSQL_I += ",null"                         '適用する県単給付率（被用）
                    strSQL_I += ",null"                         '適用する県単給付率（国保給）
                    strSQL_I += ",null"                         '適用する県単給付率（国保退）
                    strSQL_I += ",null"                         '適用する県単給付率（総合計）
                    strSQL_I += ",null"                         '適用する県単給付率（被用）
                    strSQL_I += ",null"                         '適用する県単給付率（国保給）
                    strSQL_I += ",null"                         '適用する県単給付率（国保退）
                    strSQL_I += ",null"                         '適用する県単給付率（総合計）
                    strSQL_I += ",null"                         '適用する県単給付率（被用）
                    strSQL_I += ",null"                         '適用する県単給付率（国保給）
                    ' This is the last null, position 18, and it fills J201015.
                    strSQL_I += ",null"                         '適用する県単給付率（国保退）
                    ' The zeros start here. This one is position 19 and fills J201101; pairing
                    ' follows position, not the label after the line.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 34 to 48 and fill the J2012xx block.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 49 to 63 and fill the J2013xx block.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 64 to 78 and fill the J2014xx block.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 79 to 93 and fill the J2015xx block.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 94 to 108 and fill the J2016xx block.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 109 to 123 and fill the J2017xx block.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 124 to 138 and fill the J2018xx block.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' These zeros are positions 139 to 153 and fill the J2019xx block.
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    strSQL_I += ",0"                            '適用する県単給付率（総合計）
                    strSQL_I += ",0"                            '適用する県単給付率（被用）
                    strSQL_I += ",0"                            '適用する県単給付率（国保給）
                    strSQL_I += ",0"                            '適用する県単給付率（国保退）
                    ' The final fifteen zeros are positions 154 to 168 and fill J216101 to
                    ' J216115.
                    strSQL_I += ",0"                            '所得段階計（決定件数）
                    strSQL_I += ",0"                            '所得段階計（給付率適用件数）
                    strSQL_I += ",0"                            '所得段階計（平均世帯数）
                    strSQL_I += ",0"                            '所得段階計（納入対象実人員）
                    strSQL_I += ",0"                            '所得段階計（課税所得額）
                    strSQL_I += ",0"                            '所得段階計（有利になる診療報酬額）
                    strSQL_I += ",0"                            '所得段階計（１号所得者控除額）
                    strSQL_I += ",0"                            '所得段階計（２号所得者控除額）
                    strSQL_I += ",0"                            '所得段階計（療養給付費等差額納入金額）
                    strSQL_I += ",0"                            '所得段階計（精神）
                    strSQL_I += ",0"                            '所得段階計（障害）
                    strSQL_I += ",0"                            '所得段階計（原爆）
                    strSQL_I += ",0"                            '所得段階計（感染症対策）
                    strSQL_I += ",0"                            '所得段階計（超過課税額）
                    strSQL_I += ",0"                            '所得段階計（県調整額）
                    ' This ends the statement for the current row, which is passed to
                    ' db.ExecuteSql before Read moves on.
                    strSQL_I += ");"
                    ' The insert is issued while the reader is still on this row. A failure ends
                    ' the loop here, and later rows are not inserted.
                    db.ExecuteSql(strSQL_I, -1)
                Loop
            End If
            ' This point is reached after all selected rows have been inserted, or when none were
            ' selected.
            ret = True
            ' The Finally block still runs after this Return, so dr_J is disposed before True
            ' reaches the caller.
            Return ret
        Catch ex As Exception
            ' The original exception is kept as InnerException and its message gets the J07024FS2
            ' prefix, so a caller running both routines can tell which table failed.
            Throw New Exception("J07024FS2 " & ex.Message, ex)
        Finally
            ' Disposal happens on every exit. The Nothing check covers failures in the delete or
            ' the select, before any reader was assigned.
            If dr_J IsNot Nothing Then dr_J.Dispose()
        End Try
    End Function
#End Region

End Class
