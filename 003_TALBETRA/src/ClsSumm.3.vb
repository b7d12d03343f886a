' Builds public-sector summary rows from per-insurer data for the year gﾈﾝﾄﾞ and prefecture
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. J05公集1 adds up the JISY06 rows of insurers 001 to 299 with DIV 00 whose 報告マスタ
' J_ADD is 1. It derives the remaining columns by subtraction and replaces the JISY06公 row under
' HCD 999 and gdiv. J0600B公集0 clears JISY07001C公 rows of the same year that belong to other
' prefectures. J0600B公集1 then inserts a zero-filled JISY07001C公 row for the current prefecture,
' insurer and gdiv. All three build their SQL from shared globals, run it through db, and either
' return True or throw a wrapped exception.
Partial Public Class ClsSumm


    ''保険者表 新規作成
    ''' <summary>
    '''補助金JISY06公データに投入する。
    ''' </summary>
    Public Function J05公集1() As Boolean
        ' Only the select is read through this reader. The Finally block disposes it whether the
        ' function returns or throws.
        Dim dr As Odbc.OdbcDataReader = Nothing

        ' The function never returns False: it either reaches the assignment to True or rethrows
        ' from the Catch.
        Dim RetBool As Boolean = False

        '世帯数、被保険者数、レセプト件数、日数、点数、費用額（Ｈ２２年4月診療分～）は、メニュー「レセプト集計」の集計値から入力
        '補助金を表示するレセプト・・・・以下の5種類
        'Ａ：診療報酬(請求)　＝　高額療養費のうち「療養の」(1)＊
        'Ｂ：調整額　＝　夏季(1)＊＋２２年７月からの歯科(4)+

        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "00" & "00" & "00" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' gchkkey, set just above, is the year, six zeros, the prefecture in two digits, the
        ' insurer in three and the division in two. For example, 2011, prefecture 5, insurer 12
        ' and div 0 give "20110000000501200". It is built from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, not from the 999
        ' written to HCD.
        Dim strSQL_Del As String
        Dim strSQL_Select As String
        Dim strSQL_Insert As String

        strSQL_Del = "delete from JISY06公"
        ' Targets exactly the HCD 999 row this function inserts for the year, prefecture and gdiv,
        ' so a rerun replaces that row rather than adding another.
        strSQL_Del += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and hcd = " & 999 & " and div = " & gdiv & ";"

        ' Every summed column is aliased with a tb1_ prefix, and the reader below fetches each
        ' column by those aliases. Renaming a column here means renaming its lookup too.
        strSQL_Select = "select "
        strSQL_Select += " NENDO as tb1_NENDO "
        strSQL_Select += ",TCD   as tb1_TCD "

        strSQL_Select += ",sum(J0011) as tb1_J0011"
        strSQL_Select += ",sum(J0012) as tb1_J0012"
        strSQL_Select += ",sum(J0013) as tb1_J0013"
        strSQL_Select += ",sum(J0016) as tb1_J0016"
        strSQL_Select += ",sum(J0021) as tb1_J0021"
        strSQL_Select += ",sum(J0022) as tb1_J0022"
        strSQL_Select += ",sum(J0023) as tb1_J0023"
        strSQL_Select += ",sum(J0026) as tb1_J0026"
        strSQL_Select += ",sum(J0032) as tb1_J0032"
        strSQL_Select += ",sum(J0042) as tb1_J0042"
        strSQL_Select += ",sum(J0071) as tb1_J0071"
        strSQL_Select += ",sum(J0072) as tb1_J0072"
        strSQL_Select += ",sum(J0076) as tb1_J0076"
        strSQL_Select += ",sum(J0081) as tb1_J0081"
        strSQL_Select += ",sum(J0082) as tb1_J0082"
        strSQL_Select += ",sum(J0086) as tb1_J0086"
        strSQL_Select += ",sum(J0091) as tb1_J0091"
        strSQL_Select += ",sum(J0092) as tb1_J0092"
        strSQL_Select += ",sum(J0096) as tb1_J0096"
        strSQL_Select += ",sum(J0101) as tb1_J0101"
        strSQL_Select += ",sum(J0102) as tb1_J0102"
        strSQL_Select += ",sum(J0106) as tb1_J0106"
        strSQL_Select += ",sum(J0111) as tb1_J0111"
        strSQL_Select += ",sum(J0112) as tb1_J0112"
        strSQL_Select += ",sum(J0113) as tb1_J0113"
        strSQL_Select += ",sum(J0114) as tb1_J0114"
        strSQL_Select += ",sum(J0115) as tb1_J0115"
        strSQL_Select += ",sum(J0121) as tb1_J0121"
        strSQL_Select += ",sum(J0122) as tb1_J0122"
        strSQL_Select += ",sum(J0123) as tb1_J0123"
        strSQL_Select += ",sum(J0124) as tb1_J0124"
        strSQL_Select += ",sum(J0125) as tb1_J0125"
        strSQL_Select += ",sum(J0132) as tb1_J0132"
        strSQL_Select += ",sum(J0142) as tb1_J0142"

        strSQL_Select += ",sum(J0171) as tb1_J0171"
        strSQL_Select += ",sum(J0172) as tb1_J0172"
        strSQL_Select += ",sum(J0174) as tb1_J0174"
        strSQL_Select += ",sum(J0175) as tb1_J0175"

        strSQL_Select += ",sum(J0181) as tb1_J0181"
        strSQL_Select += ",sum(J0182) as tb1_J0182"
        strSQL_Select += ",sum(J0184) as tb1_J0184"
        strSQL_Select += ",sum(J0185) as tb1_J0185"

        strSQL_Select += ",sum(J0191) as tb1_J0191"
        strSQL_Select += ",sum(J0192) as tb1_J0192"
        strSQL_Select += ",sum(J0194) as tb1_J0194"
        strSQL_Select += ",sum(J0195) as tb1_J0195"

        strSQL_Select += ",sum(J0201) as tb1_J0201"
        strSQL_Select += ",sum(J0202) as tb1_J0202"
        strSQL_Select += ",sum(J0204) as tb1_J0204"
        strSQL_Select += ",sum(J0205) as tb1_J0205"


        strSQL_Select += " from JISY06 as tb1"
        ' Only DIV 00 source rows are summed, whatever gdiv is. An insurer with no 報告マスタ row is
        ' left out, because the subquery then yields null and the comparison with 1 fails. The
        ' year and prefecture are fixed in the filter, so grouping by nendo and tcd yields at most
        ' one row.
        strSQL_Select += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  tb1.HCD between 001 and 299  and  tb1.DIV = 00  and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 group by nendo, tcd;"

        Try


            ' The delete runs after the sums have been read, just before the insert. When no
            ' insurer qualifies (HasRows is False), it still runs, the table is left without a row
            ' for this key, and the function still returns True.

            dr = db.ExecuteSql2(strSQL_Select)
            ' A single Read is enough because the grouped query returns zero or one row.
            If dr.HasRows Then

                dr.Read()

                Dim wk_J0011 As Decimal = dr("tb1_J0011")
                Dim wk_J0012 As Decimal = dr("tb1_J0012")
                Dim wk_J0013 As Decimal = dr("tb1_J0013")
                Dim wk_J0016 As Decimal = dr("tb1_J0016")

                Dim wk_J0021 As Decimal = dr("tb1_J0021")
                Dim wk_J0022 As Decimal = dr("tb1_J0022")
                Dim wk_J0023 As Decimal = dr("tb1_J0023")
                Dim wk_J0026 As Decimal = dr("tb1_J0026")

                Dim wk_J0032 As Decimal = dr("tb1_J0032")

                Dim wk_J0042 As Decimal = dr("tb1_J0042")

                Dim wk_J0071 As Decimal = dr("tb1_J0071")
                Dim wk_J0072 As Decimal = dr("tb1_J0072")
                Dim wk_J0076 As Decimal = dr("tb1_J0076")

                Dim wk_J0081 As Decimal = dr("tb1_J0081")
                Dim wk_J0082 As Decimal = dr("tb1_J0082")
                Dim wk_J0086 As Decimal = dr("tb1_J0086")

                Dim wk_J0091 As Decimal = dr("tb1_J0091")
                Dim wk_J0092 As Decimal = dr("tb1_J0092")
                Dim wk_J0096 As Decimal = dr("tb1_J0096")

                Dim wk_J0101 As Decimal = dr("tb1_J0101")
                Dim wk_J0102 As Decimal = dr("tb1_J0102")
                Dim wk_J0106 As Decimal = dr("tb1_J0106")

                Dim wk_J0111 As Decimal = dr("tb1_J0111")
                Dim wk_J0112 As Decimal = dr("tb1_J0112")
                Dim wk_J0113 As Decimal = dr("tb1_J0113")
                Dim wk_J0114 As Decimal = dr("tb1_J0114")
                Dim wk_J0115 As Decimal = dr("tb1_J0115")

                Dim wk_J0121 As Decimal = dr("tb1_J0121")
                Dim wk_J0122 As Decimal = dr("tb1_J0122")
                Dim wk_J0123 As Decimal = dr("tb1_J0123")
                Dim wk_J0124 As Decimal = dr("tb1_J0124")
                Dim wk_J0125 As Decimal = dr("tb1_J0125")

                Dim wk_J0132 As Decimal = dr("tb1_J0132")

                Dim wk_J0142 As Decimal = dr("tb1_J0142")

                Dim wk_J0171 As Decimal = dr("tb1_J0171")
                Dim wk_J0172 As Decimal = dr("tb1_J0172")
                Dim wk_J0174 As Decimal = dr("tb1_J0174")
                Dim wk_J0175 As Decimal = dr("tb1_J0175")

                Dim wk_J0181 As Decimal = dr("tb1_J0181")
                Dim wk_J0182 As Decimal = dr("tb1_J0182")
                Dim wk_J0184 As Decimal = dr("tb1_J0184")
                Dim wk_J0185 As Decimal = dr("tb1_J0185")

                Dim wk_J0191 As Decimal = dr("tb1_J0191")
                Dim wk_J0192 As Decimal = dr("tb1_J0192")
                Dim wk_J0194 As Decimal = dr("tb1_J0194")
                Dim wk_J0195 As Decimal = dr("tb1_J0195")

                Dim wk_J0201 As Decimal = dr("tb1_J0201")
                Dim wk_J0202 As Decimal = dr("tb1_J0202")
                Dim wk_J0204 As Decimal = dr("tb1_J0204")
                Dim wk_J0205 As Decimal = dr("tb1_J0205")


                ' Each helper value is the part of a total not covered by its other sub-columns.
                ' For example, J0091 = 100, J0092 = 30 and J0096 = 20 give 50, which is written to
                ' J0093. The same helpers are subtracted again in blocks B and D.
                Dim wk_ﾀﾞﾐｰｶﾗﾑ As Decimal = wk_J0091 - wk_J0092 - wk_J0096 'J0093ｶﾗﾑ用
                Dim wk_ﾀﾞﾐｰｶﾗﾑ2 As Decimal = wk_J0101 - wk_J0102 - wk_J0106 'J0103ｶﾗﾑ用
                Dim wk_ﾀﾞﾐｰｶﾗﾑ3 As Decimal = wk_J0191 - wk_J0192 - wk_J0194 - wk_J0195 'J0193ｶﾗﾑ用
                Dim wk_ﾀﾞﾐｰｶﾗﾑ4 As Decimal = wk_J0201 - wk_J0202 - wk_J0204 - wk_J0205 'J0203ｶﾗﾑ用


                ' Values are appended positionally below, so this column list and the values list
                ' must stay in the same order and count.
                strSQL_Insert = "insert into JISY06公("

                strSQL_Insert += "  NENDO"
                strSQL_Insert += " ,TUKI"
                strSQL_Insert += " ,TCD"
                strSQL_Insert += " ,HCD"
                strSQL_Insert += " ,DIV"
                strSQL_Insert += " ,CHKKEY"

                'Aブロック：受診延日数
                strSQL_Insert += " ,J0011"  '入院一般
                strSQL_Insert += " ,J0012"  '入院老人
                strSQL_Insert += " ,J0013"  '入院食事一般
                strSQL_Insert += " ,J0016"  '入院食事老人
                strSQL_Insert += " ,J0021"  '外来医科一般
                strSQL_Insert += " ,J0022"  '外来医科老人
                strSQL_Insert += " ,J0023"  '外来薬科一般
                strSQL_Insert += " ,J0026"  '外来薬科老人
                strSQL_Insert += " ,J0032"  '訪問看護療養費
                strSQL_Insert += " ,J0042"  '高額療養費
                'Bブロック：支給件数
                strSQL_Insert += " ,J0051"  '入院一般
                strSQL_Insert += " ,J0052"  '入院老人
                strSQL_Insert += " ,J0053"  '入院食事一般
                strSQL_Insert += " ,J0056"  '入院食事老人
                strSQL_Insert += " ,J0061"  '外来医科一般
                strSQL_Insert += " ,J0062"  '外来医科老人
                strSQL_Insert += " ,J0063"  '外来薬科一般
                strSQL_Insert += " ,J0066"  '外来薬科老人
                strSQL_Insert += " ,J0071"
                strSQL_Insert += " ,J0072"
                strSQL_Insert += " ,J0073"
                strSQL_Insert += " ,J0076"
                'Cブロック：費用額

                strSQL_Insert += " ,J0081"
                strSQL_Insert += " ,J0082"
                strSQL_Insert += " ,J0083"
                strSQL_Insert += " ,J0086"

                strSQL_Insert += " ,J0091"
                strSQL_Insert += " ,J0092"
                strSQL_Insert += " ,J0093"
                strSQL_Insert += " ,J0096"

                strSQL_Insert += " ,J0101"
                strSQL_Insert += " ,J0102"
                strSQL_Insert += " ,J0103"
                strSQL_Insert += " ,J0106"

                strSQL_Insert += " ,J0111"
                strSQL_Insert += " ,J0112"
                strSQL_Insert += " ,J0113"
                strSQL_Insert += " ,J0114"
                strSQL_Insert += " ,J0115"

                strSQL_Insert += " ,J0121"
                strSQL_Insert += " ,J0122"
                strSQL_Insert += " ,J0123"
                strSQL_Insert += " ,J0124"
                strSQL_Insert += " ,J0125"
                strSQL_Insert += " ,J0132"
                strSQL_Insert += " ,J0142"

                'Dブロック：療養費給付
                strSQL_Insert += " ,J0151"
                strSQL_Insert += " ,J0152"
                strSQL_Insert += " ,J0153"
                strSQL_Insert += " ,J0154"
                strSQL_Insert += " ,J0155"

                strSQL_Insert += " ,J0161"
                strSQL_Insert += " ,J0162"
                strSQL_Insert += " ,J0163"
                strSQL_Insert += " ,J0164"
                strSQL_Insert += " ,J0165"

                strSQL_Insert += " ,J0171"
                strSQL_Insert += " ,J0172"
                strSQL_Insert += " ,J0173"
                strSQL_Insert += " ,J0174"
                strSQL_Insert += " ,J0175"

                strSQL_Insert += " ,J0181"
                strSQL_Insert += " ,J0182"
                strSQL_Insert += " ,J0183"
                strSQL_Insert += " ,J0184"
                strSQL_Insert += " ,J0185"

                strSQL_Insert += " ,J0191"
                strSQL_Insert += " ,J0192"
                strSQL_Insert += " ,J0193"
                strSQL_Insert += " ,J0194"
                strSQL_Insert += " ,J0195"

                strSQL_Insert += " ,J0201"
                strSQL_Insert += " ,J0202"
                strSQL_Insert += " ,J0203"
                strSQL_Insert += " ,J0204"
                strSQL_Insert += " ,J0205"

                strSQL_Insert += " ,SEL"
                strSQL_Insert += " ,CDATE"
                strSQL_Insert += ")"
                strSQL_Insert += " values("

                strSQL_Insert += " '" & dr("tb1_NENDO") & "'"
                ' TUKI is written as null, so the row covers the whole year rather than a month.
                strSQL_Insert += ",null"
                strSQL_Insert += "," & dr("tb1_TCD")
                strSQL_Insert += "," & 999 '公の場合は'999'に固定
                strSQL_Insert += "," & gdiv
                ' CHKKEY receives the key built at the top of the function.
                strSQL_Insert += ",'" & gchkkey & "'"

                'Aブロック：受診延日数
                strSQL_Insert += "," & wk_J0011           '入院一般 --一般+公費
                strSQL_Insert += "," & wk_J0012          '入院老人
                strSQL_Insert += "," & wk_J0013           '入院食事一般 --一般+公費
                strSQL_Insert += "," & wk_J0016           '入院食事老人
                strSQL_Insert += "," & wk_J0021         '外来医科一般
                strSQL_Insert += "," & wk_J0022          '外来医科老人
                strSQL_Insert += "," & wk_J0023         '外来薬科一般
                strSQL_Insert += "," & wk_J0026          '外来薬科老人
                strSQL_Insert += "," & wk_J0032         '訪問看護療養費
                strSQL_Insert += "," & wk_J0042          '高額療養費（実日数は同じく入院＜一般＞及び外来＜一般＞の合計から病院を引く。）
                'Bブロック：支給件数
                strSQL_Insert += "," & wk_J0011 - wk_J0091  '入院一般
                strSQL_Insert += "," & wk_J0012 - wk_J0092  '入院老人
                strSQL_Insert += "," & wk_J0013 - wk_ﾀﾞﾐｰｶﾗﾑ  '入院食事一般
                strSQL_Insert += "," & wk_J0016 - wk_J0096  '入院食事老人
                strSQL_Insert += "," & wk_J0021 - wk_J0101  '外来医科一般
                strSQL_Insert += "," & wk_J0022 - wk_J0102  '外来医科老人
                strSQL_Insert += "," & wk_J0023 - wk_ﾀﾞﾐｰｶﾗﾑ2    '外来薬科一般
                strSQL_Insert += "," & wk_J0026 - wk_J0106  '外来薬科老人
                strSQL_Insert += "," & wk_J0071
                strSQL_Insert += "," & wk_J0072
                ' J0073 is never summed; it is the remainder of J0071 after J0072 and J0076. For
                ' example, 80 − 30 − 10 gives 50.
                strSQL_Insert += "," & wk_J0071 - wk_J0072 - wk_J0076
                strSQL_Insert += "," & wk_J0076

                'Cブロック：費用額
                strSQL_Insert += "," & wk_J0081
                strSQL_Insert += "," & wk_J0082
                ' J0083 is derived in the same way, from J0081 minus J0082 and J0086.
                strSQL_Insert += "," & wk_J0081 - wk_J0082 - wk_J0086
                strSQL_Insert += "," & wk_J0086

                strSQL_Insert += "," & wk_J0091
                strSQL_Insert += "," & wk_J0092
                strSQL_Insert += "," & wk_ﾀﾞﾐｰｶﾗﾑ
                strSQL_Insert += "," & wk_J0096

                strSQL_Insert += "," & wk_J0101
                strSQL_Insert += "," & wk_J0102
                strSQL_Insert += "," & wk_ﾀﾞﾐｰｶﾗﾑ2
                strSQL_Insert += "," & wk_J0106

                strSQL_Insert += "," & wk_J0111
                strSQL_Insert += "," & wk_J0112
                strSQL_Insert += "," & wk_J0113
                strSQL_Insert += "," & wk_J0114
                strSQL_Insert += "," & wk_J0115

                strSQL_Insert += "," & wk_J0121
                strSQL_Insert += "," & wk_J0122
                strSQL_Insert += "," & wk_J0123
                strSQL_Insert += "," & wk_J0124
                strSQL_Insert += "," & wk_J0125
                strSQL_Insert += "," & wk_J0132            '災害による療養費
                strSQL_Insert += "," & wk_J0142          '結核医療特例
                'これより、Dブロック（2011/6/28追加分）
                strSQL_Insert += "," & wk_J0111 - wk_J0191
                strSQL_Insert += "," & wk_J0112 - wk_J0192
                strSQL_Insert += "," & wk_J0113 - wk_ﾀﾞﾐｰｶﾗﾑ3
                strSQL_Insert += "," & wk_J0114 - wk_J0194
                strSQL_Insert += "," & wk_J0115 - wk_J0195

                strSQL_Insert += "," & wk_J0121 - wk_J0201
                strSQL_Insert += "," & wk_J0122 - wk_J0202
                strSQL_Insert += "," & wk_J0123 - wk_ﾀﾞﾐｰｶﾗﾑ4
                strSQL_Insert += "," & wk_J0124 - wk_J0204
                strSQL_Insert += "," & wk_J0125 - wk_J0205

                strSQL_Insert += "," & wk_J0171
                strSQL_Insert += "," & wk_J0172
                ' J0173 and J0183 are remainders over four sub-columns. For example, J0171 = 90,
                ' J0172 = 20, J0174 = 10 and J0175 = 5 give 55.
                strSQL_Insert += "," & wk_J0171 - wk_J0172 - wk_J0174 - wk_J0175
                strSQL_Insert += "," & wk_J0174
                strSQL_Insert += "," & wk_J0175

                strSQL_Insert += "," & wk_J0181
                strSQL_Insert += "," & wk_J0182
                strSQL_Insert += "," & wk_J0181 - wk_J0182 - wk_J0184 - wk_J0185
                strSQL_Insert += "," & wk_J0184
                strSQL_Insert += "," & wk_J0185

                strSQL_Insert += "," & wk_J0191
                strSQL_Insert += "," & wk_J0192
                strSQL_Insert += "," & wk_ﾀﾞﾐｰｶﾗﾑ3
                strSQL_Insert += "," & wk_J0194
                strSQL_Insert += "," & wk_J0195

                strSQL_Insert += "," & wk_J0201
                strSQL_Insert += "," & wk_J0202
                strSQL_Insert += "," & wk_ﾀﾞﾐｰｶﾗﾑ4
                strSQL_Insert += "," & wk_J0204
                strSQL_Insert += "," & wk_J0205

                strSQL_Insert += "," & 0 '既抽出分の印
                ' CDATE is the client clock formatted as text by the current culture, unlike the
                ' server-side now() used in J0600B公集1.
                strSQL_Insert += ",'" & Now() & "'"
                strSQL_Insert += ");"


                ' The old row is removed only after all the new values have been read and the
                ' insert text has been built, and immediately before the insert runs.
                db.ExecuteSql(strSQL_Del)
                db.ExecuteSql(strSQL_Insert)
            Else
                db.ExecuteSql(strSQL_Del)
            End If
            RetBool = True
        Catch ex As Exception
            ' The message is prefixed with the function name and the original exception is kept as
            ' the inner exception, so the failing step can be identified by the caller.
            Throw New Exception("J05公集1 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return RetBool

    End Function

    ''' <summary>
    ''' Deletes JISY07001C公 rows for the current year whose prefecture differs from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
    ''' keeping any HCD 999 row whatever its prefecture. It returns True or throws with the function
    ''' name prefixed.
    ''' </summary>
    Public Function J0600B公集0() As Boolean
        Dim RetBool As Boolean = False

        Dim sSQL As String

        '公共の場合は"OR tb1.TCD<>36"はいらない
        '複数県加入により、変更 '2005/12/01
        sSQL = "  Delete From JISY07001C公 as tb1 "
        ' Rows of the current prefecture are not touched here, including any row J0600B公集1
        ' inserted earlier for the same key.
        sSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and  tb1.TCD<> " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and  tb1.HCD<>999 "


        Try
            db.ExecuteSql(sSQL)

            RetBool = True
        Catch ex As Exception
            Throw New Exception("J0600B公集0 " & ex.Message, ex)
        End Try

        Return RetBool

    End Function


    ''' <summary>
    ''' Inserts one JISY07001C公 row for the current year, prefecture, insurer and gdiv, with every
    ''' listed amount column and SEL set to zero. It does not delete first, so calling it twice for
    ''' the same key issues two inserts.
    ''' </summary>
    Public Function J0600B公集1() As Boolean
        Dim RetBool As Boolean = False

        ' The key has the same layout as in J05公集1, and here HCD is also taken from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
        ' so the key and the HCD column agree.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "00" & "00" & "00" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        Dim m_strSQL As String
        Try

            m_strSQL = "insert into JISY07001C公 (" '公
            m_strSQL += " nendo"
            m_strSQL += ",tuki"
            m_strSQL += ",tcd"
            m_strSQL += ",hcd"
            m_strSQL += ",div"
            m_strSQL += ",chkkey"

            m_strSQL += ",j5222"
            m_strSQL += ",j5223"
            m_strSQL += ",j5225"
            m_strSQL += ",j5241"
            m_strSQL += ",j5252"
            m_strSQL += ",j5264"

            m_strSQL += ",j5211"
            m_strSQL += ",j5212"
            m_strSQL += ",j5214"

            m_strSQL += ",j5301"
            m_strSQL += ",j5302"
            m_strSQL += ",j5303"

            m_strSQL += ",j5311"
            m_strSQL += ",j5312"
            m_strSQL += ",j5313"

            m_strSQL += ",j5341"

            m_strSQL += ",sel"
            m_strSQL += ",cdate"
            m_strSQL += ")"
            m_strSQL += " VALUES("
            m_strSQL += " '" & gﾈﾝﾄﾞ & "'"
            m_strSQL += ",null"

            m_strSQL += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
            m_strSQL += "," & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
            m_strSQL += "," & gdiv.ToString
            m_strSQL += ",'" & gchkkey & "'"

            ' Seventeen zeros follow: sixteen for the j5xxx columns in the order listed above, and
            ' the last one for SEL.
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            m_strSQL += "," & "0"
            ' CDATE uses the database's own now() function, so the timestamp comes from the server
            ' clock rather than the client.
            m_strSQL += ", " & "now()"
            m_strSQL += ");"

            ' Any failure is wrapped with the function name and rethrown, so RetBool is returned
            ' only after the insert has succeeded.
            db.ExecuteSql(m_strSQL)

            RetBool = True
        Catch ex As Exception
            Throw New Exception("J0600B公集1 " & ex.Message, ex)
        End Try

        Return RetBool

    End Function


End Class
