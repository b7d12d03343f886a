Partial Public Class FPDCLASSjH30

    Public JISYFDW(,) As String

    'データ出力処理
    Function DJOK2236(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As System.Data.Odbc.OdbcDataReader
        Dim str As String
        '初期設定
        dr = Nothing

        '保険者マスタから該当レコードを取得

        ''SQL文の設定
        str = ""
        str = "Select "
        str = str + " tb1.NENDO As tb1_NENDO"
        str = str + ", tb1.TCD As tb1_TCD"
        str = str + ", tb1.HCD As tb1_HCD"
        str = str + ", tb1.J2091 As tb1_J2091"
        str = str + ", tb1.J2092 As tb1_J2092"
        str = str + ", tb1.J2093 As tb1_J2093"
        str = str + ", tb1.J2101 As tb1_J2101"
        str = str + ", tb1.J2102 As tb1_J2102"
        str = str + ", tb1.J2103 As tb1_J2103"
        str = str + ", tb1.J2111 As tb1_J2111"
        str = str + ", tb1.J2112 As tb1_J2112"
        str = str + ", tb1.J2113 As tb1_J2113"
        str = str + ", tb1.J2121 As tb1_J2121"
        str = str + ", tb1.J2122 As tb1_J2122"
        str = str + ", tb1.J2123 As tb1_J2123"
        str = str + ", tb1.J2131 As tb1_J2131"
        str = str + ", tb1.J2132 As tb1_J2132"
        str = str + ", tb1.J2133 As tb1_J2133"
        str = str + ", tb1.J2141 As tb1_J2141"
        str = str + ", tb1.J2142 As tb1_J2142"
        str = str + ", tb1.J2143 As tb1_J2143"
        str = str + ", tb1.J2151 As tb1_J2151"
        str = str + ", tb1.J2152 As tb1_J2152"
        str = str + ", tb1.J2153 As tb1_J2153"
        str = str + ", tb1.J2161 As tb1_J2161"
        str = str + ", tb1.J2162 As tb1_J2162"
        str = str + ", tb1.J2163 As tb1_J2163"
        str = str + " from JISKT225 As tb1 "
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            str = str +
                " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                " and   EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            str = str +
                " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
                " and   EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD) " &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If


        ''SELECT実行
        DJOK2236 = False
        Try
            dr = dbj.ExecuteSql2(str)
            If dr.HasRows = True Then

                '該当レコードあり
                Do While dr.Read

                    Dim w出力済フラグ As Date = dr("tb1_NENDO")
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '年度（?9(02)）
                    JISYFDW(0, OUTCNT) = Date.Parse(dr("tb1_NENDO")).ToString("yy")
                    '都道府県番号（?9(02)）
                    JISYFDW(1, OUTCNT) = Val(dr("tb1_TCD")).ToString("00")
                    '保険者番号（?9(03)）
                    JISYFDW(2, OUTCNT) = Val(dr("tb1_HCD")).ToString("000")
                    'データ種別（?9(02)）
                    JISYFDW(3, OUTCNT) = "06"
                    '処理日付（?9(06)）
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    'データ区分（?9(01)）
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")
                    'ダミー（84バイト）
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    '##################粗点･交付点##################

                    '保険事業費 保健指導等事業
                    '2091 保健事業費
                    JISYFDW(77, OUTCNT) = If(dr("tb1_J2091") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2091"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2091"))).ToString("000000000000"))
                    '2092 保健事業推進費
                    JISYFDW(78, OUTCNT) = If(dr("tb1_J2092") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2092"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2092"))).ToString("000000000000"))
                    '2093 保健事業評価委員会等経費
                    JISYFDW(79, OUTCNT) = If(dr("tb1_J2093") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2093"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2093"))).ToString("000000000000"))
                    '2101 人間ドック事業費
                    JISYFDW(80, OUTCNT) = If(dr("tb1_J2101") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2101"))).ToString("000000000000"))
                    '2102 人間ドック受診勧奨費
                    JISYFDW(81, OUTCNT) = If(dr("tb1_J2102") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2102"))).ToString("000000000000"))
                    '2103 人間ドック推進費
                    JISYFDW(82, OUTCNT) = If(dr("tb1_J2103") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2103"))).ToString("000000000000"))
                    '2111 脳ドック事業費
                    JISYFDW(83, OUTCNT) = If(dr("tb1_J2111") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2111"))).ToString("000000000000"))
                    '2112 脳ドック受診勧奨費
                    JISYFDW(84, OUTCNT) = If(dr("tb1_J2112") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2112"))).ToString("000000000000"))
                    '2113 脳ドック推進費
                    JISYFDW(85, OUTCNT) = If(dr("tb1_J2113") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2113"))).ToString("000000000000"))
                    '2121 歯科健診委託費
                    JISYFDW(86, OUTCNT) = If(dr("tb1_J2121") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2121"))).ToString("000000000000"))
                    '2122 歯科保健指導事業費
                    JISYFDW(87, OUTCNT) = If(dr("tb1_J2122") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2122"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2122"))).ToString("000000000000"))
                    '2123 歯科保健推進費
                    JISYFDW(88, OUTCNT) = If(dr("tb1_J2123") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2123"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2123"))).ToString("000000000000"))
                    '2131 訪問指導事業費
                    JISYFDW(89, OUTCNT) = If(dr("tb1_J2131") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2131"))).ToString("000000000000"))
                    '2132 訪問指導員設置費
                    JISYFDW(90, OUTCNT) = If(dr("tb1_J2132") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2132"))).ToString("000000000000"))
                    '2133 訪問指導事業推進費
                    JISYFDW(91, OUTCNT) = If(dr("tb1_J2133") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2133"))).ToString("000000000000"))
                    '2141 原爆被爆者対策事業費
                    JISYFDW(92, OUTCNT) = If(dr("tb1_J2141") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2141"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2141"))).ToString("000000000000"))
                    '2142 原爆被爆者対策事業推進費
                    JISYFDW(93, OUTCNT) = If(dr("tb1_J2142") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2142"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2142"))).ToString("000000000000"))
                    '2143 原爆被爆者相談事業費
                    JISYFDW(94, OUTCNT) = If(dr("tb1_J2143") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2143"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2143"))).ToString("000000000000"))
                    '2151 在宅保健事業費
                    JISYFDW(95, OUTCNT) = If(dr("tb1_J2151") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2151"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2151"))).ToString("000000000000"))
                    '2152 在宅保健推進費
                    JISYFDW(96, OUTCNT) = If(dr("tb1_J2152") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2152"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2152"))).ToString("000000000000"))
                    '2153 在宅評価委員会等経費
                    JISYFDW(97, OUTCNT) = If(dr("tb1_J2153") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2153"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2153"))).ToString("000000000000"))
                    '2161 保健事業普及啓発費
                    JISYFDW(98, OUTCNT) = If(dr("tb1_J2161") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2161"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2161"))).ToString("000000000000"))
                    '2162 保健事業普及啓発推進費
                    JISYFDW(99, OUTCNT) = If(dr("tb1_J2162") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2162"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2162"))).ToString("000000000000"))
                    '2163 保健事業普及啓発評価委員会等経費
                    JISYFDW(100, OUTCNT) = If(dr("tb1_J2163") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J2163"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J2163"))).ToString("000000000000"))

                    '##############################################
                Loop
            End If
        Catch ex As Exception
            Throw New Exception("DJOK2236 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        '終了処理
        DJOK2236 = True

    End Function
End Class
