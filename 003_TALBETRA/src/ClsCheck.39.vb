' Runs one set of consistency checks for a year, prefecture and either a single insurer or every
' insurer flagged in the insurer master, and appends one result row per matched record to the
' class-level table HJERRW. A single SELECT reads the aggregate table tb1 and left-joins seven
' more tables (tb2 to tb8) on year, prefecture and insurer code, and dbj.ExecuteSql2 runs it. For
' each row, the loop copies the joined values into a string buffer, adds matching tb2 and tb3
' fields, and derives two-place ratios from tb1 pairs. It then writes each check as a code, a left
' value, a right value and a mark into four bands of HJERRW that sit at fixed offsets from one
' another. The year, prefecture and insurer number are read from instance fields, and OUTCNT
' decides where the new rows go.
Imports System.Data.Odbc

Partial Public Class ClsCheck
    ''' <summary>
    ''' The selection argument only enters the WHERE clause: 0 restricts the read to the instance's
    ''' own insurer, and 1 reads every insurer of the prefecture whose master row has SEL set to 1.
    ''' The method returns True whenever the query and the loop finish, even if no row matched. Any
    ''' failure comes back as an exception, never as False.
    ''' </summary>
    Public Function J07021CHK(g選択 As Integer) As Boolean
        J07021CHK = False
        Dim adoR As OdbcDataReader = Nothing
        Dim sql As String = ""
        '2021/02/24 Upd 集計データの対象のレコードをmasterの値を条件に追加

        sql = "SELECT "
        ' Every column is aliased with its table prefix (tb1_, tb2_ and so on) because tb1, tb2
        ' and tb3 share column names such as J0151 and J1501. The reader below fetches each value
        ' by alias, so renaming a column here means renaming every read of it too.
        sql += " tb1.NENDO As tb1_NENDO"            '年度'
        sql += ", tb1.TUKI As tb1_TUKI"          '月'
        sql += ", tb1.TCD As tb1_TCD"               '都道府県コード
        sql += ", tb1.HCD As tb1_HCD"               '保険者番号
        sql += ", tb1.J0001 As tb1_J0001"           '総被保険者数(世帯主)
        sql += ", tb1.J0011 As tb1_J0011"           '総被保険者数(一般被保険者)
        sql += ", tb1.J0012 As tb1_J0012"           '　│　左のうち受診者数
        sql += ", tb1.J0013 As tb1_J0013"           '　│　受診率
        sql += ", tb1.J0017 As tb1_J0017"           '　│　減少見込数
        sql += ", tb1.J0021 As tb1_J0021"           '１人当たり　│　医療費月額(A)
        sql += ", tb1.J0022 As tb1_J0022"           '　│　一般被保険者数
        sql += ", tb1.J0023 As tb1_J0023"           '　│　受診者１人当たり
        sql += ", tb1.J0025 As tb1_J0025"           '　│　減少見込額②
        sql += ", tb1.J0026 As tb1_J0026"           '被保険者千人当たり　│　医療費月額
        sql += ", tb1.J0027 As tb1_J0027"           '　│　一般被保険者数
        sql += ", tb1.J0028 As tb1_J0028"           '　│　受診件数
        sql += ", tb1.J0029 As tb1_J0029"           '　│　１人当たり日数
        sql += ", tb1.J0031 As tb1_J0031"           '入院　│　医療費額※(A)
        sql += ", tb1.J0032 As tb1_J0032"           '　│　一般被保険者数
        sql += ", tb1.J0033 As tb1_J0033"           '　│　１人当たり減少見込数
        sql += ", tb1.J0037 As tb1_J0037"           '千人当たり　│　一般被保険者数
        sql += ", tb1.J0041 As tb1_J0041"           '外来　│　１日当たり　│　医療費額※(A)
        sql += ", tb1.J0042 As tb1_J0042"           '　│　一般被保険者数
        sql += ", tb1.J0043 As tb1_J0043"           '　│　１日当たり単価
        sql += ", tb1.J0045 As tb1_J0045"           '外来　│　１日当たり減少見込額(④)
        sql += ", tb1.J0046 As tb1_J0046"           '被保険者千人当たり　│　受診件数
        sql += ", tb1.J0047 As tb1_J0047"           '　│　一般被保険者数
        sql += ", tb1.J0048 As tb1_J0048"           '　│　１日当たり日数
        sql += ", tb1.J0049 As tb1_J0049"           '　│　１日当たり日数
        sql += ", tb1.J0051 As tb1_J0051"           '歯科　│　医療費額(A)
        sql += ", tb1.J0052 As tb1_J0052"           '　│　一般被保険者数
        sql += ", tb1.J0053 As tb1_J0053"           '　│　１人当たり減少見込額
        sql += ", tb1.J0057 As tb1_J0057"           '　│　一般被保険者数
        sql += ", tb1.J0061 As tb1_J0061"           '　│　医科入院適用  種類別適用区分  高１
        sql += ", tb1.J0062 As tb1_J0062"           '　│　適用区分  種類別適用区分  高２
        sql += ", tb1.J0071 As tb1_J0071"           '８０万円超過世帯数　│　高額療養費②
        sql += ", tb1.J0072 As tb1_J0072"           '　│　一般被保険者数
        sql += ", tb1.J0081 As tb1_J0081"           '２～８０万円　│　高額療養費③
        sql += ", tb1.J0082 As tb1_J0082"           '　│　一般被保険者数
        sql += ", tb1.J0083 As tb1_J0083"           '２万円超過世帯数　│　高額療養費④
        sql += ", tb1.J0085 As tb1_J0085"           '２万円以下世帯数　│　高額療養費⑤
        sql += ", tb1.J0086 As tb1_J0086"           '　│　一般被保険者数
        sql += ", tb1.J0088 As tb1_J0088"           '高額療養費対象世帯数　│　高額療養費⑥
        sql += ", tb1.J0089 As tb1_J0089"           '　│　一般被保険者数
        sql += ", tb1.J0091 As tb1_J0091"           '支給額　│　高額療養費に係る世帯数⑦
        sql += ", tb1.J0092 As tb1_J0092"           '　│　一般被保険者数
        sql += ", tb1.J0101 As tb1_J0101"           '対象人員　│　療養費に係る人員数
        sql += ", tb1.J0102 As tb1_J0102"           '　│　一般被保険者数
        sql += ", tb1.J0103 As tb1_J0103"           '支給額　│　療養費に係る額
        sql += ", tb1.J0105 As tb1_J0105"           '支給額　│　移送費に係る額
        sql += ", tb1.J0106 As tb1_J0106"           '　│　一般被保険者数
        sql += ", tb1.J0108 As tb1_J0108"           '移送費に係る額
        sql += ", tb1.J0109 As tb1_J0109"           '　│　一般被保険者数
        sql += ", tb1.J0111 As tb1_J0111"           '療養費　│　療養費等に係る人員数
        sql += ", tb1.J0112 As tb1_J0112"           '　│　一般被保険者数
        sql += ", tb1.J0121 As tb1_J0121"           '　│　療養給付費適用区分  種類別適用区分  療給
        sql += ", tb1.J0122 As tb1_J0122"           '　│　適用区分  種類別適用区分  家療
        sql += ", tb1.J0131 As tb1_J0131"           '歯科　│　医療費額(A)
        sql += ", tb1.J0132 As tb1_J0132"           '　│　一般被保険者数
        sql += ", tb1.J0133 As tb1_J0133"           '　│　１人当たり減少見込額
        sql += ", tb1.J0137 As tb1_J0137"           '　│　一般被保険者数
        sql += ", tb1.J0141 As tb1_J0141"           '訪問　│　１日当たり　│　医療費額※(A)
        sql += ", tb1.J0142 As tb1_J0142"           '　│　一般被保険者数
        sql += ", tb1.J0143 As tb1_J0143"           '　│　１日当たり減少見込額
        sql += ", tb1.J0147 As tb1_J0147"           '　│　一般被保険者数
        sql += ", tb1.J0151 As tb1_J0151"           '療養費　│　療養費等に係る人員数
        sql += ", tb1.J0152 As tb1_J0152"           '　│　一般被保険者数
        sql += ", tb1.J0161 As tb1_J0161"           '訪問　│　１日当たり　│　医療費額※(A)
        sql += ", tb1.J0162 As tb1_J0162"           '　│　一般被保険者数
        sql += ", tb1.J0163 As tb1_J0163"           '　│　１日当たり減少見込額
        sql += ", tb1.J0167 As tb1_J0167"           '　│　一般被保険者数
        sql += ", tb1.J0171 As tb1_J0171"           '訪問　│　１日当たり　│　医療費額※(A)
        sql += ", tb1.J0172 As tb1_J0172"           '　│　一般被保険者数
        sql += ", tb1.J0173 As tb1_J0173"           '　│　１日当たり減少見込額
        sql += ", tb1.J0177 As tb1_J0177"           '　│　一般被保険者数
        sql += ", tb1.J0181 As tb1_J0181"           '　│　訪問看護の療養給費適用区分  種類別適用区分  療給
        sql += ", tb1.J0182 As tb1_J0182"           '　│　訪問看護の家療適用区分  種類別適用区分  家療
        sql += ", tb1.J0191 As tb1_J0191"           '　│　人員数  変形訪問看護療養費計  療養給付費適用区分  種類別適用区分  療給
        sql += ", tb1.J0192 As tb1_J0192"           '　│　他の適用区分  種類別適用区分  家療
        ' The tb2 columns fill buffer slots 0 to 30 in the order listed here. tb3 below repeats
        ' the same names from J1501 onward, and each tb2 value is later added to the tb3 value of
        ' the same name, so both lists must keep the same order.
        sql += ", tb2.J0151 As tb2_J0151"           '療養費　│　療養費等に係る人員数
        sql += ", tb2.J1501 As tb2_J1501"           '食事・　生活療養費　│　療養費等に係る人員数
        sql += ", tb2.J1502 As tb2_J1502"           '　│　療養等に係る件数  １件あたり日数
        sql += ", tb2.J1503 As tb2_J1503"           '　│　一般被保険者数
        sql += ", tb2.J1504 As tb2_J1504"           '　│　うち訪問看護療養費に係る人員数
        sql += ", tb2.J1505 As tb2_J1505"           '　│　うち訪問看護療養費に係る件数
        sql += ", tb2.J1506 As tb2_J1506"           '　│　１件当たり日数
        sql += ", tb2.J1508 As tb2_J1508"           '　│　一般被保険者数
        sql += ", tb2.J1509 As tb2_J1509"           '　│　うち軽減に係る人員数
        sql += ", tb2.J2501 As tb2_J2501"           '保険外　│　保険診療　│　療養費に係る人員数（再掲）
        sql += ", tb2.J2502 As tb2_J2502"           '　│　うち訪問看護療養費に係る人員数（再掲）
        sql += ", tb2.J2503 As tb2_J2503"           '　│　療養費に係る件数  １件あたり日数（再掲）
        sql += ", tb2.J2504 As tb2_J2504"           '　│　うち訪問看護療養費に係る件数（再掲）
        sql += ", tb2.J2505 As tb2_J2505"           '　│　１件当たり日数（再掲）
        sql += ", tb2.J2506 As tb2_J2506"           '　│　一般被保険者数（再掲）
        sql += ", tb2.J2508 As tb2_J2508"           '　│　うち軽減に係る人員数（再掲）
        sql += ", tb2.J2509 As tb2_J2509"           '　│　うち食事・生活数
        sql += ", tb2.J3501 As tb2_J3501"           '　│　療養費に係る人員数（再掲）
        sql += ", tb2.J3502 As tb2_J3502"           '　│　うち訪問看護療養費に係る人員数（再掲）
        sql += ", tb2.J3503 As tb2_J3503"           '　│　療養費に係る件数  １件あたり日数（再掲）
        sql += ", tb2.J3504 As tb2_J3504"           '　│　うち訪問看護療養費に係る件数（再掲）
        sql += ", tb2.J3505 As tb2_J3505"           '　│　１件当たり日数（再掲）
        sql += ", tb2.J3508 As tb2_J3508"           '　│　一般被保険者数（再掲）
        sql += ", tb2.J3509 As tb2_J3509"           '　│　うち軽減に係る人員数（再掲）
        sql += ", tb2.J4501 As tb2_J4501"           '　│　療養費又は健康管理と療養との同時給　│　療養費に係る人員数（再掲）
        sql += ", tb2.J4502 As tb2_J4502"           '　│　うち訪問看護療養費に係る人員数（再掲）
        sql += ", tb2.J4503 As tb2_J4503"           '　│　療養費に係る件数  １件あたり日数（再掲）
        sql += ", tb2.J4504 As tb2_J4504"           '　│　うち訪問看護療養費に係る件数（再掲）
        sql += ", tb2.J4505 As tb2_J4505"           '　│　１件当たり日数（再掲）
        sql += ", tb2.J4508 As tb2_J4508"           '　│　一般被保険者数（再掲）
        sql += ", tb2.J4509 As tb2_J4509"           '　│　うち軽減に係る人員数（再掲）
        ' There are thirty tb3 columns, mirroring tb2 from J1501 to J4509, and they fill buffer
        ' slots 31 to 60. Inserting or dropping one here shifts every later slot index used in the
        ' loop.
        sql += ", tb3.J1501 As tb3_J1501"           '食事・　生活療養費　│　療養費等に係る人員数
        sql += ", tb3.J1502 As tb3_J1502"           '　│　療養等に係る件数  １件あたり日数
        sql += ", tb3.J1503 As tb3_J1503"           '　│　一般被保険者数
        sql += ", tb3.J1504 As tb3_J1504"           '　│　うち訪問看護療養費に係る人員数
        sql += ", tb3.J1505 As tb3_J1505"           '　│　うち訪問看護療養費に係る件数
        sql += ", tb3.J1506 As tb3_J1506"           '　│　１件当たり日数
        sql += ", tb3.J1508 As tb3_J1508"           '　│　一般被保険者数
        sql += ", tb3.J1509 As tb3_J1509"           '　│　うち軽減に係る人員数
        sql += ", tb3.J2501 As tb3_J2501"           '保険外　│　保険診療　│　療養費に係る人員数（再掲）
        sql += ", tb3.J2502 As tb3_J2502"           '　│　うち訪問看護療養費に係る人員数（再掲）
        sql += ", tb3.J2503 As tb3_J2503"           '　│　療養費に係る件数  １件あたり日数（再掲）
        sql += ", tb3.J2504 As tb3_J2504"           '　│　うち訪問看護療養費に係る件数（再掲）
        sql += ", tb3.J2505 As tb3_J2505"           '　│　１件当たり日数（再掲）
        sql += ", tb3.J2506 As tb3_J2506"           '　│　一般被保険者数（再掲）
        sql += ", tb3.J2508 As tb3_J2508"           '　│　うち軽減に係る人員数（再掲）
        sql += ", tb3.J2509 As tb3_J2509"           '　│　うち食事・生活数
        sql += ", tb3.J3501 As tb3_J3501"           '　│　療養費に係る人員数（再掲）
        sql += ", tb3.J3502 As tb3_J3502"           '　│　うち訪問看護療養費に係る人員数（再掲）
        sql += ", tb3.J3503 As tb3_J3503"           '　│　療養費に係る件数  １件あたり日数（再掲）
        sql += ", tb3.J3504 As tb3_J3504"           '　│　うち訪問看護療養費に係る件数（再掲）
        sql += ", tb3.J3505 As tb3_J3505"           '　│　１件当たり日数（再掲）
        sql += ", tb3.J3508 As tb3_J3508"           '　│　一般被保険者数（再掲）
        sql += ", tb3.J3509 As tb3_J3509"           '　│　うち軽減に係る人員数（再掲）
        sql += ", tb3.J4501 As tb3_J4501"           '　│　療養費又は健康管理と療養との同時給　│　療養費に係る人員数（再掲）
        sql += ", tb3.J4502 As tb3_J4502"           '　│　うち訪問看護療養費に係る人員数（再掲）
        sql += ", tb3.J4503 As tb3_J4503"           '　│　療養費に係る件数  １件あたり日数（再掲）
        sql += ", tb3.J4504 As tb3_J4504"           '　│　うち訪問看護療養費に係る件数（再掲）
        sql += ", tb3.J4505 As tb3_J4505"           '　│　１件当たり日数（再掲）
        sql += ", tb3.J4508 As tb3_J4508"           '　│　一般被保険者数（再掲）
        sql += ", tb3.J4509 As tb3_J4509"           '　│　うち軽減に係る人員数（再掲）
        ' These nine columns are computed in SQL. When the left join finds no tb4, tb5 or tb6 row,
        ' or one operand is NULL, the whole expression is NULL. The buffer slot then keeps its
        ' default "0" rather than holding a partial difference.
        sql += ", tb4.J2012-tb4.J2022 As tb4_J2012W"    '人工透析　│　自動腹膜灌流療養　│　自立高価医療
        sql += ", tb4.J2022+tb4.J2032 As tb4_J2022W"          '　│　療養費に係る人員数
        sql += ", tb4.J2062+tb4.J2082 As tb4_J2062W"          '　│　食事・　生活療養費に係る人員数
        sql += ", tb5.J7012-tb5.J7022 As tb5_J7012W"          '時間外　│　　種類別医科計
        sql += ", tb5.J7022+tb5.J7032 As tb5_J7022W"          '　｜　種類別適用区分  療給  療養件数  　同一画像
        sql += ", tb5.J7062+tb5.J7082 As tb5_J7062W"          '　｜　種類別適用区分  宿疾適用区分  種類別適用区分  家療  療養件数  　同一画像
        ' Each tb6 expression subtracts a second difference from a first. For example, J0313=500,
        ' J0323=120, J3003=40 and J3013=10 give (500-120)-(40-10)=350.
        sql += ", (tb6.J0313-tb6.J0323)-(tb6.J3003-tb6.J3013) As tb6_J0313W"          '時間加算（初診）　│　　種類別医科計
        sql += ", (tb6.J0323+tb6.J0333)-(tb6.J3013+tb6.J3023) As tb6_J0323W"          '　｜　種類別適用区分  療給  療養件数  　同一画像
        sql += ", (tb6.J0363+tb6.J0383)-(tb6.J3053+tb6.J3073) As tb6_J0363W"          '　｜　種類別適用区分  宿疾適用区分  種類別適用区分  家療  療養件数  　同一画像
        sql += ", tb6.J0699 As tb6_J0699"           '手術にかかる給付件数（再掲）（再掲）（再掲）  　種類別適用区分  療給  療養件数  　同一画像
        ' This sums nine tb7 fields into one value. If any term is NULL, the whole sum is NULL and
        ' the loop sees 0 through the buffer default.
        sql += ", tb7.J0017+tb7.J0027+tb7.J0037+tb7.J0047+tb7.J0057+tb7.J0137+tb7.J0147+tb7.J0167+tb7.J0177 As tb7_J0017W"          '時間外　│　医科入院　│　調　│　入院費用額
        sql += ", tb8.J2019 As tb8_J2019"           '行政内部資料(JISNC12）
        ' tb1 drives the result. Each tb1 row that passes the WHERE clause produces one output
        ' row, whether or not any joined table has data for it.
        sql += " FROM JISY0812 As tb1 "
        '----JISY08F222----
        sql += " LEFT JOIN JISY08F222 As tb2"
        ' The joins use only year, prefecture and insurer code, not month. Every tb1 row with the
        ' same key therefore sees the same joined values, and a joined table holding several rows
        ' for one key would repeat that tb1 row once per match.
        sql += " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        '----JISY08F22F----
        sql += " LEFT JOIN JISY08F22F As tb3"
        ' tb3 joins on the same key as tb2, so their fields pair up. If only one of the two has a
        ' row, the sum simply uses 0 for the other: tb2 missing and tb3.J1501=30 give a sum of 30.
        sql += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        '----JISNC11----
        sql += " LEFT JOIN JISNC11 As tb4"
        ' tb4 to tb8 supply only the derived values for checks 59 to 66. If any of them has no row
        ' for the key, its contribution is 0.
        sql += " ON(tb4.NENDO=tb1.NENDO AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        '----JISNC11A----
        sql += " LEFT JOIN JISNC11A As tb5"
        sql += " ON(tb5.NENDO=tb1.NENDO AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"
        '----JISKT222----
        sql += " LEFT JOIN JISKT222 As tb6"
        sql += " ON(tb6.NENDO=tb1.NENDO AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
        '----JISY0812A----
        sql += " LEFT JOIN JISY0812A As tb7"
        sql += " ON(tb7.NENDO=tb1.NENDO AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD)"
        '----JISNC12----
        sql += " LEFT JOIN JISNC12 As tb8"
        sql += " ON(tb8.NENDO=tb1.NENDO AND tb8.TCD=tb1.TCD AND tb8.HCD=tb1.HCD)"

        ' AND binds tighter than OR, so the filter reads as: (HCD equals the instance's insurer
        ' number and selection is 0) or (the master's SEL is 1 and selection is 1). Any other
        ' selection value matches nothing. The scalar subquery expects at most one master row per
        ' prefecture and insurer. The year goes in quoted with its apostrophes doubled, prefecture
        ' and insurer go in as bare numbers, and the final range keeps HCD within 1 to 887.
        sql += " where tb1.NENDO='" & Replace(CStr(Me.gﾈﾝﾄﾞ), "'", "''") & "' AND tb1.TCD=" & Me.gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & Me.gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 887 "

        Try
            ' The reader stays open for the whole loop. Each adoR!name access below reads the
            ' current row's value by alias through late binding, so the arithmetic and comparisons
            ' below are resolved at run time on the field values as returned.
            adoR = dbj.ExecuteSql2(sql)
            ' When no row matches, nothing is appended, OUTCNT stays where it was, and the method
            ' still returns True.
            If adoR.HasRows = True Then
                Do While adoR.Read()
                    Dim VDATE As Date = adoR!tb1_NENDO

                    ' The buffer holds 76 strings (indexes 0 to 75) and is reset to "0" for every
                    ' row. A NULL from a missed join therefore reads as zero in the Val sums
                    ' instead of carrying over the previous row's value. Only indexes 0 to 72 are
                    ' filled.
                    Dim yr(75) As String
                    For i As Integer = 0 To 75
                        yr(i) = "0"
                    Next
                    If adoR.HasRows = True Then
                        '第三カラム  _$E$AG:$BJ
                        If IsDBNull(adoR!tb2_J0151) = False Then : yr(0) = adoR!tb2_J0151 : End If
                        If IsDBNull(adoR!tb2_J1501) = False Then : yr(1) = adoR!tb2_J1501 : End If
                        If IsDBNull(adoR!tb2_J1502) = False Then : yr(2) = adoR!tb2_J1502 : End If
                        If IsDBNull(adoR!tb2_J1503) = False Then : yr(3) = adoR!tb2_J1503 : End If
                        If IsDBNull(adoR!tb2_J1504) = False Then : yr(4) = adoR!tb2_J1504 : End If
                        If IsDBNull(adoR!tb2_J1505) = False Then : yr(5) = adoR!tb2_J1505 : End If
                        If IsDBNull(adoR!tb2_J1506) = False Then : yr(6) = adoR!tb2_J1506 : End If
                        If IsDBNull(adoR!tb2_J1508) = False Then : yr(7) = adoR!tb2_J1508 : End If
                        If IsDBNull(adoR!tb2_J1509) = False Then : yr(8) = adoR!tb2_J1509 : End If
                        If IsDBNull(adoR!tb2_J2501) = False Then : yr(9) = adoR!tb2_J2501 : End If
                        If IsDBNull(adoR!tb2_J2502) = False Then : yr(10) = adoR!tb2_J2502 : End If
                        If IsDBNull(adoR!tb2_J2503) = False Then : yr(11) = adoR!tb2_J2503 : End If
                        If IsDBNull(adoR!tb2_J2504) = False Then : yr(12) = adoR!tb2_J2504 : End If
                        If IsDBNull(adoR!tb2_J2505) = False Then : yr(13) = adoR!tb2_J2505 : End If
                        If IsDBNull(adoR!tb2_J2506) = False Then : yr(14) = adoR!tb2_J2506 : End If
                        If IsDBNull(adoR!tb2_J2508) = False Then : yr(15) = adoR!tb2_J2508 : End If
                        If IsDBNull(adoR!tb2_J2509) = False Then : yr(16) = adoR!tb2_J2509 : End If
                        If IsDBNull(adoR!tb2_J3501) = False Then : yr(17) = adoR!tb2_J3501 : End If
                        If IsDBNull(adoR!tb2_J3502) = False Then : yr(18) = adoR!tb2_J3502 : End If
                        If IsDBNull(adoR!tb2_J3503) = False Then : yr(19) = adoR!tb2_J3503 : End If
                        If IsDBNull(adoR!tb2_J3504) = False Then : yr(20) = adoR!tb2_J3504 : End If
                        If IsDBNull(adoR!tb2_J3505) = False Then : yr(21) = adoR!tb2_J3505 : End If
                        If IsDBNull(adoR!tb2_J3508) = False Then : yr(22) = adoR!tb2_J3508 : End If
                        If IsDBNull(adoR!tb2_J3509) = False Then : yr(23) = adoR!tb2_J3509 : End If
                        If IsDBNull(adoR!tb2_J4501) = False Then : yr(24) = adoR!tb2_J4501 : End If
                        If IsDBNull(adoR!tb2_J4502) = False Then : yr(25) = adoR!tb2_J4502 : End If
                        If IsDBNull(adoR!tb2_J4503) = False Then : yr(26) = adoR!tb2_J4503 : End If
                        If IsDBNull(adoR!tb2_J4504) = False Then : yr(27) = adoR!tb2_J4504 : End If
                        If IsDBNull(adoR!tb2_J4505) = False Then : yr(28) = adoR!tb2_J4505 : End If
                        If IsDBNull(adoR!tb2_J4508) = False Then : yr(29) = adoR!tb2_J4508 : End If
                        If IsDBNull(adoR!tb2_J4509) = False Then : yr(30) = adoR!tb2_J4509 : End If
                        If IsDBNull(adoR!tb3_J1501) = False Then : yr(31) = adoR!tb3_J1501 : End If
                        If IsDBNull(adoR!tb3_J1502) = False Then : yr(32) = adoR!tb3_J1502 : End If
                        If IsDBNull(adoR!tb3_J1503) = False Then : yr(33) = adoR!tb3_J1503 : End If
                        If IsDBNull(adoR!tb3_J1504) = False Then : yr(34) = adoR!tb3_J1504 : End If
                        If IsDBNull(adoR!tb3_J1505) = False Then : yr(35) = adoR!tb3_J1505 : End If
                        If IsDBNull(adoR!tb3_J1506) = False Then : yr(36) = adoR!tb3_J1506 : End If
                        If IsDBNull(adoR!tb3_J1508) = False Then : yr(37) = adoR!tb3_J1508 : End If
                        If IsDBNull(adoR!tb3_J1509) = False Then : yr(38) = adoR!tb3_J1509 : End If
                        If IsDBNull(adoR!tb3_J2501) = False Then : yr(39) = adoR!tb3_J2501 : End If
                        If IsDBNull(adoR!tb3_J2502) = False Then : yr(40) = adoR!tb3_J2502 : End If
                        If IsDBNull(adoR!tb3_J2503) = False Then : yr(41) = adoR!tb3_J2503 : End If
                        If IsDBNull(adoR!tb3_J2504) = False Then : yr(42) = adoR!tb3_J2504 : End If
                        If IsDBNull(adoR!tb3_J2505) = False Then : yr(43) = adoR!tb3_J2505 : End If
                        If IsDBNull(adoR!tb3_J2506) = False Then : yr(44) = adoR!tb3_J2506 : End If
                        If IsDBNull(adoR!tb3_J2508) = False Then : yr(45) = adoR!tb3_J2508 : End If
                        If IsDBNull(adoR!tb3_J2509) = False Then : yr(46) = adoR!tb3_J2509 : End If
                        If IsDBNull(adoR!tb3_J3501) = False Then : yr(47) = adoR!tb3_J3501 : End If
                        If IsDBNull(adoR!tb3_J3502) = False Then : yr(48) = adoR!tb3_J3502 : End If
                        If IsDBNull(adoR!tb3_J3503) = False Then : yr(49) = adoR!tb3_J3503 : End If
                        If IsDBNull(adoR!tb3_J3504) = False Then : yr(50) = adoR!tb3_J3504 : End If
                        If IsDBNull(adoR!tb3_J3505) = False Then : yr(51) = adoR!tb3_J3505 : End If
                        If IsDBNull(adoR!tb3_J3508) = False Then : yr(52) = adoR!tb3_J3508 : End If
                        If IsDBNull(adoR!tb3_J3509) = False Then : yr(53) = adoR!tb3_J3509 : End If
                        If IsDBNull(adoR!tb3_J4501) = False Then : yr(54) = adoR!tb3_J4501 : End If
                        If IsDBNull(adoR!tb3_J4502) = False Then : yr(55) = adoR!tb3_J4502 : End If
                        If IsDBNull(adoR!tb3_J4503) = False Then : yr(56) = adoR!tb3_J4503 : End If
                        If IsDBNull(adoR!tb3_J4504) = False Then : yr(57) = adoR!tb3_J4504 : End If
                        If IsDBNull(adoR!tb3_J4505) = False Then : yr(58) = adoR!tb3_J4505 : End If
                        If IsDBNull(adoR!tb3_J4508) = False Then : yr(59) = adoR!tb3_J4508 : End If
                        If IsDBNull(adoR!tb3_J4509) = False Then : yr(60) = adoR!tb3_J4509 : End If
                        ' Slots 61 to 66 hold the first computed expression from tb4, tb5 and tb6,
                        ' then tb6.J0699, the tb7 sum and tb8.J2019. They feed the AI-named work
                        ' values and the tb7 term of checks 61 and 62.
                        If IsDBNull(adoR!tb4_J2012W) = False Then : yr(61) = adoR!tb4_J2012W : End If
                        If IsDBNull(adoR!tb5_J7012W) = False Then : yr(62) = adoR!tb5_J7012W : End If
                        If IsDBNull(adoR!tb6_J0313W) = False Then : yr(63) = adoR!tb6_J0313W : End If
                        If IsDBNull(adoR!tb6_J0699) = False Then : yr(64) = adoR!tb6_J0699 : End If
                        If IsDBNull(adoR!tb7_J0017W) = False Then : yr(65) = adoR!tb7_J0017W : End If
                        If IsDBNull(adoR!tb8_J2019) = False Then : yr(66) = adoR!tb8_J2019 : End If
                        '第四カラム  _$D$AG:$BJ
                        If IsDBNull(adoR!tb4_J2022W) = False Then : yr(67) = adoR!tb4_J2022W : End If
                        If IsDBNull(adoR!tb5_J7022W) = False Then : yr(68) = adoR!tb5_J7022W : End If
                        If IsDBNull(adoR!tb6_J0323W) = False Then : yr(69) = adoR!tb6_J0323W : End If
                        '第五カラム  _$D$AG:$BJ
                        If IsDBNull(adoR!tb4_J2062W) = False Then : yr(70) = adoR!tb4_J2062W : End If
                        If IsDBNull(adoR!tb5_J7062W) = False Then : yr(71) = adoR!tb5_J7062W : End If
                        If IsDBNull(adoR!tb6_J0363W) = False Then : yr(72) = adoR!tb6_J0363W : End If

                    End If

                    ' Each ratio divides the second field of a tb1 pair by the first and rounds to
                    ' two places with banker's rounding; a zero divisor gives 0 instead of a
                    ' division. Example: J0012=85 and J0011=100 give 0.85, while J0012=1 and
                    ' J0011=8 give 0.125, which rounds to 0.12 because the digit before the
                    ' midpoint is even. The nine ratios feed checks 67 to 71 and 77 to 80.
                    Dim wkJ0013 As Decimal : If adoR!tb1_J0011 <> 0 Then : wkJ0013 = Math.Round(adoR!tb1_J0012 / adoR!tb1_J0011, 2, MidpointRounding.ToEven) : Else : wkJ0013 = 0 : End If
                    Dim wkJ0023 As Decimal : If adoR!tb1_J0021 <> 0 Then : wkJ0023 = Math.Round(adoR!tb1_J0022 / adoR!tb1_J0021, 2, MidpointRounding.ToEven) : Else : wkJ0023 = 0 : End If
                    Dim wkJ0033 As Decimal : If adoR!tb1_J0031 <> 0 Then : wkJ0033 = Math.Round(adoR!tb1_J0032 / adoR!tb1_J0031, 2, MidpointRounding.ToEven) : Else : wkJ0033 = 0 : End If
                    Dim wkJ0043 As Decimal : If adoR!tb1_J0041 <> 0 Then : wkJ0043 = Math.Round(adoR!tb1_J0042 / adoR!tb1_J0041, 2, MidpointRounding.ToEven) : Else : wkJ0043 = 0 : End If
                    Dim wkJ0053 As Decimal : If adoR!tb1_J0051 <> 0 Then : wkJ0053 = Math.Round(adoR!tb1_J0052 / adoR!tb1_J0051, 2, MidpointRounding.ToEven) : Else : wkJ0053 = 0 : End If
                    Dim wkJ0133 As Decimal : If adoR!tb1_J0131 <> 0 Then : wkJ0133 = Math.Round(adoR!tb1_J0132 / adoR!tb1_J0131, 2, MidpointRounding.ToEven) : Else : wkJ0133 = 0 : End If
                    Dim wkJ0143 As Decimal : If adoR!tb1_J0141 <> 0 Then : wkJ0143 = Math.Round(adoR!tb1_J0142 / adoR!tb1_J0141, 2, MidpointRounding.ToEven) : Else : wkJ0143 = 0 : End If
                    Dim wkJ0163 As Decimal : If adoR!tb1_J0161 <> 0 Then : wkJ0163 = Math.Round(adoR!tb1_J0162 / adoR!tb1_J0161, 2, MidpointRounding.ToEven) : Else : wkJ0163 = 0 : End If
                    Dim wkJ0173 As Decimal : If adoR!tb1_J0171 <> 0 Then : wkJ0173 = Math.Round(adoR!tb1_J0172 / adoR!tb1_J0171, 2, MidpointRounding.ToEven) : Else : wkJ0173 = 0 : End If

                    ' Val turns each buffer string back into a number, and each wkD sum adds a tb2
                    ' field to the tb3 field of the same name. For example, tb2.J1501=120 and
                    ' tb3.J1501=30 give wkD1501=150. wkD0151 uses tb2 alone, since the query takes
                    ' no J0151 from tb3.
                    Dim wkD0151 As Decimal = Val(yr(0))
                    Dim wkD1501 As Decimal = Val(yr(1)) + Val(yr(31))
                    Dim wkD1502 As Decimal = Val(yr(2)) + Val(yr(32))
                    Dim wkD1503 As Decimal = Val(yr(3)) + Val(yr(33))
                    Dim wkD1504 As Decimal = Val(yr(4)) + Val(yr(34))
                    Dim wkD1505 As Decimal = Val(yr(5)) + Val(yr(35))
                    Dim wkD1506 As Decimal = Val(yr(6)) + Val(yr(36))
                    Dim wkD1508 As Decimal = Val(yr(7)) + Val(yr(37))
                    Dim wkD1509 As Decimal = Val(yr(8)) + Val(yr(38))
                    Dim wkD2501 As Decimal = Val(yr(9)) + Val(yr(39))
                    Dim wkD2502 As Decimal = Val(yr(10)) + Val(yr(40))
                    Dim wkD2503 As Decimal = Val(yr(11)) + Val(yr(41))
                    Dim wkD2504 As Decimal = Val(yr(12)) + Val(yr(42))
                    Dim wkD2505 As Decimal = Val(yr(13)) + Val(yr(43))
                    Dim wkD2506 As Decimal = Val(yr(14)) + Val(yr(44))
                    Dim wkD2508 As Decimal = Val(yr(15)) + Val(yr(45))
                    Dim wkD2509 As Decimal = Val(yr(16)) + Val(yr(46))
                    Dim wkD3501 As Decimal = Val(yr(17)) + Val(yr(47))
                    Dim wkD3502 As Decimal = Val(yr(18)) + Val(yr(48))
                    Dim wkD3503 As Decimal = Val(yr(19)) + Val(yr(49))
                    Dim wkD3504 As Decimal = Val(yr(20)) + Val(yr(50))
                    Dim wkD3505 As Decimal = Val(yr(21)) + Val(yr(51))
                    Dim wkD3508 As Decimal = Val(yr(22)) + Val(yr(52))
                    Dim wkD3509 As Decimal = Val(yr(23)) + Val(yr(53))
                    Dim wkD4501 As Decimal = Val(yr(24)) + Val(yr(54))
                    Dim wkD4502 As Decimal = Val(yr(25)) + Val(yr(55))
                    Dim wkD4503 As Decimal = Val(yr(26)) + Val(yr(56))
                    Dim wkD4504 As Decimal = Val(yr(27)) + Val(yr(57))
                    Dim wkD4505 As Decimal = Val(yr(28)) + Val(yr(58))
                    Dim wkD4508 As Decimal = Val(yr(29)) + Val(yr(59))
                    Dim wkD4509 As Decimal = Val(yr(30)) + Val(yr(60))
                    ' wkAI46b is the tb4 difference minus the tb5 difference. With tb4.J2012=900,
                    ' tb4.J2022=100, tb5.J7012=300 and tb5.J7022=50 it is 800-250=550. wkAM46b and
                    ' wkAR46b do the same with the second and third tb4/tb5 expressions.
                    Dim wkAI46b As Decimal = Val(yr(61)) - Val(yr(62))
                    ' wkAI47b, wkAM47b and wkAR47b come from tb6 and are subtracted only in the
                    ' checks for insurer codes 300 to 887. wkAI48b (tb8) and wkAI50b (tb6.J0699)
                    ' play the same roles in the total comparisons of checks 61 and 62.
                    Dim wkAI47b As Decimal = Val(yr(63))
                    Dim wkAI48b As Decimal = Val(yr(66))
                    Dim wkAI50b As Decimal = Val(yr(64))
                    Dim wkAM46b As Decimal = Val(yr(67)) - Val(yr(68))
                    Dim wkAM47b As Decimal = Val(yr(69))
                    Dim wkAR46b As Decimal = Val(yr(70)) - Val(yr(71))
                    Dim wkAR47b As Decimal = Val(yr(72))

                    ' The counter is raised before any write, so this row lands one column past
                    ' the last counted one. The table grows by exactly one column per reader row.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only resize the last dimension. That is why result rows
                    ' are the second index and the 401 item slots the first. Preserve keeps the
                    ' columns written for earlier rows and by earlier calls.
                    ReDim Preserve HJERRW(400, OUTCNT)
                    ' Slots 0 to 3 carry the record key: year, month, prefecture and insurer. A
                    ' NULL month is stored as an empty string, while the other key fields are
                    ' copied as read.
                    HJERRW(0, OUTCNT) = adoR!tb1_NENDO
                    If IsDBNull(adoR!tb1_TUKI) = False Then
                        HJERRW(1, OUTCNT) = adoR!tb1_TUKI
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    HJERRW(2, OUTCNT) = adoR!tb1_TCD
                    HJERRW(3, OUTCNT) = adoR!tb1_HCD
                    ' Slots 4 and 5 are fixed labels for this form. From slot 6 on, each check
                    ' uses four bands: its code at index c, the left value at c+80, the right
                    ' value at c+160 and the mark at c+240. Code EJ721nn therefore always sits at
                    ' index 5+nn.
                    HJERRW(4, OUTCNT) = "153"
                    HJERRW(5, OUTCNT) = "様式第７－２（その１）"
                    HJERRW(6, OUTCNT) = "EJ72101"
                    ' The first check compares tb1.J0001 with tb2.J0151 and is the only one shown
                    ' with eight decimals, so 1234.5 becomes "1,234.50000000". The other sum
                    ' checks use "#,0", which rounds the display to whole numbers.
                    HJERRW(86, OUTCNT) = Val(adoR!tb1_J0001 + 0).ToString("#,0.00000000")
                    HJERRW(166, OUTCNT) = Val(wkD0151).ToString("#,0.00000000")
                    ' Marks compare the unrounded values. Equality checks give ○ only on an exact
                    ' match and × otherwise, so values that display alike after "#,0" rounding,
                    ' such as 10.4 and 10.2, still get ×.
                    HJERRW(246, OUTCNT) = If(adoR!tb1_J0001 + 0 = wkD0151, "○", "×")
                    ' Checks 02 to 19 compare a tb1 field with the tb2+tb3 sum assigned to it. The
                    ' pairing comes from the order of these statements, not from matching names:
                    ' tb1.J0021 goes with wkD1501 and tb1.J0041 with wkD2501.
                    HJERRW(7, OUTCNT) = "EJ72102"
                    HJERRW(87, OUTCNT) = Val(adoR!tb1_J0021 + 0).ToString("#,0")
                    HJERRW(167, OUTCNT) = Val(wkD1501).ToString("#,0")
                    HJERRW(247, OUTCNT) = If(adoR!tb1_J0021 + 0 = wkD1501, "○", "×")
                    HJERRW(8, OUTCNT) = "EJ72103"
                    HJERRW(88, OUTCNT) = Val(adoR!tb1_J0022 + 0).ToString("#,0")
                    HJERRW(168, OUTCNT) = Val(wkD1502).ToString("#,0")
                    HJERRW(248, OUTCNT) = If(adoR!tb1_J0022 + 0 = wkD1502, "○", "×")
                    HJERRW(9, OUTCNT) = "EJ72104"
                    HJERRW(89, OUTCNT) = Val(adoR!tb1_J0023 + 0).ToString("#,0")
                    HJERRW(169, OUTCNT) = Val(wkD1503).ToString("#,0")
                    HJERRW(249, OUTCNT) = If(adoR!tb1_J0023 + 0 = wkD1503, "○", "×")
                    ' Setting all four bands to "" leaves check number 05 unused. Numbers 14 and
                    ' 72 to 76 are handled the same way, which keeps every later code at its fixed
                    ' index.
                    HJERRW(10, OUTCNT) = ""
                    HJERRW(90, OUTCNT) = ""
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = ""
                    HJERRW(11, OUTCNT) = "EJ72106"
                    HJERRW(91, OUTCNT) = Val(adoR!tb1_J0025 + 0).ToString("#,0")
                    HJERRW(171, OUTCNT) = Val(wkD1504).ToString("#,0")
                    HJERRW(251, OUTCNT) = If(adoR!tb1_J0025 + 0 = wkD1504, "○", "×")
                    HJERRW(12, OUTCNT) = "EJ72107"
                    HJERRW(92, OUTCNT) = Val(adoR!tb1_J0026 + 0).ToString("#,0")
                    HJERRW(172, OUTCNT) = Val(wkD1505).ToString("#,0")
                    HJERRW(252, OUTCNT) = If(adoR!tb1_J0026 + 0 = wkD1505, "○", "×")
                    HJERRW(13, OUTCNT) = "EJ72108"
                    HJERRW(93, OUTCNT) = Val(adoR!tb1_J0027 + 0).ToString("#,0")
                    HJERRW(173, OUTCNT) = Val(wkD1506).ToString("#,0")
                    HJERRW(253, OUTCNT) = If(adoR!tb1_J0027 + 0 = wkD1506, "○", "×")
                    HJERRW(14, OUTCNT) = "EJ72109"
                    HJERRW(94, OUTCNT) = Val(adoR!tb1_J0028 + 0).ToString("#,0")
                    HJERRW(174, OUTCNT) = Val(wkD1508).ToString("#,0")
                    HJERRW(254, OUTCNT) = If(adoR!tb1_J0028 + 0 = wkD1508, "○", "×")
                    HJERRW(15, OUTCNT) = "EJ72110"
                    HJERRW(95, OUTCNT) = Val(adoR!tb1_J0029 + 0).ToString("#,0")
                    HJERRW(175, OUTCNT) = Val(wkD1509).ToString("#,0")
                    HJERRW(255, OUTCNT) = If(adoR!tb1_J0029 + 0 = wkD1509, "○", "×")
                    HJERRW(16, OUTCNT) = "EJ72111"
                    ' From check 11 the tb1 side switches to the J004x group while the right side
                    ' moves on to the J25xx sums of tb2 and tb3.
                    HJERRW(96, OUTCNT) = Val(adoR!tb1_J0041 + 0).ToString("#,0")
                    HJERRW(176, OUTCNT) = Val(wkD2501).ToString("#,0")
                    HJERRW(256, OUTCNT) = If(adoR!tb1_J0041 + 0 = wkD2501, "○", "×")
                    HJERRW(17, OUTCNT) = "EJ72112"
                    HJERRW(97, OUTCNT) = Val(adoR!tb1_J0042 + 0).ToString("#,0")
                    HJERRW(177, OUTCNT) = Val(wkD2502).ToString("#,0")
                    HJERRW(257, OUTCNT) = If(adoR!tb1_J0042 + 0 = wkD2502, "○", "×")
                    HJERRW(18, OUTCNT) = "EJ72113"
                    HJERRW(98, OUTCNT) = Val(adoR!tb1_J0043 + 0).ToString("#,0")
                    HJERRW(178, OUTCNT) = Val(wkD2503).ToString("#,0")
                    HJERRW(258, OUTCNT) = If(adoR!tb1_J0043 + 0 = wkD2503, "○", "×")
                    HJERRW(19, OUTCNT) = ""
                    HJERRW(99, OUTCNT) = ""
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = ""
                    HJERRW(20, OUTCNT) = "EJ72115"
                    HJERRW(100, OUTCNT) = Val(adoR!tb1_J0045 + 0).ToString("#,0")
                    HJERRW(180, OUTCNT) = Val(wkD2504).ToString("#,0")
                    HJERRW(260, OUTCNT) = If(adoR!tb1_J0045 + 0 = wkD2504, "○", "×")
                    HJERRW(21, OUTCNT) = "EJ72116"
                    HJERRW(101, OUTCNT) = Val(adoR!tb1_J0046 + 0).ToString("#,0")
                    HJERRW(181, OUTCNT) = Val(wkD2505).ToString("#,0")
                    HJERRW(261, OUTCNT) = If(adoR!tb1_J0046 + 0 = wkD2505, "○", "×")
                    HJERRW(22, OUTCNT) = "EJ72117"
                    HJERRW(102, OUTCNT) = Val(adoR!tb1_J0047 + 0).ToString("#,0")
                    HJERRW(182, OUTCNT) = Val(wkD2506).ToString("#,0")
                    HJERRW(262, OUTCNT) = If(adoR!tb1_J0047 + 0 = wkD2506, "○", "×")
                    HJERRW(23, OUTCNT) = "EJ72118"
                    HJERRW(103, OUTCNT) = Val(adoR!tb1_J0048 + 0).ToString("#,0")
                    HJERRW(183, OUTCNT) = Val(wkD2508).ToString("#,0")
                    HJERRW(263, OUTCNT) = If(adoR!tb1_J0048 + 0 = wkD2508, "○", "×")
                    HJERRW(24, OUTCNT) = "EJ72119"
                    HJERRW(104, OUTCNT) = Val(adoR!tb1_J0049 + 0).ToString("#,0")
                    HJERRW(184, OUTCNT) = Val(wkD2509).ToString("#,0")
                    HJERRW(264, OUTCNT) = If(adoR!tb1_J0049 + 0 = wkD2509, "○", "×")
                    HJERRW(25, OUTCNT) = "EJ72120"
                    ' Checks 20 to 24 and 51 to 54 only test the sign. The right band always shows
                    ' 0, and the mark is ○ for zero or positive values and △ for negative ones.
                    HJERRW(105, OUTCNT) = Val(adoR!tb1_J0013 + 0).ToString("#,0")
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(265, OUTCNT) = If(adoR!tb1_J0013 + 0 >= 0, "○", "△")
                    HJERRW(26, OUTCNT) = "EJ72121"
                    HJERRW(106, OUTCNT) = Val(adoR!tb1_J0023 + 0).ToString("#,0")
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(266, OUTCNT) = If(adoR!tb1_J0023 + 0 >= 0, "○", "△")
                    HJERRW(27, OUTCNT) = "EJ72122"
                    HJERRW(107, OUTCNT) = Val(adoR!tb1_J0033 + 0).ToString("#,0")
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(267, OUTCNT) = If(adoR!tb1_J0033 + 0 >= 0, "○", "△")
                    HJERRW(28, OUTCNT) = "EJ72123"
                    HJERRW(108, OUTCNT) = Val(adoR!tb1_J0043 + 0).ToString("#,0")
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(268, OUTCNT) = If(adoR!tb1_J0043 + 0 >= 0, "○", "△")
                    HJERRW(29, OUTCNT) = "EJ72124"
                    HJERRW(109, OUTCNT) = Val(adoR!tb1_J0053 + 0).ToString("#,0")
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(269, OUTCNT) = If(adoR!tb1_J0053 + 0 >= 0, "○", "△")
                    HJERRW(30, OUTCNT) = "EJ72125"
                    ' Checks 25 to 29 and 55 to 58 require the first tb1 field to be at least the
                    ' second and mark a shortfall with △ rather than ×. For example, J0011=1000
                    ' and J0017=40 give ○.
                    HJERRW(110, OUTCNT) = Val(adoR!tb1_J0011 + 0).ToString("#,0")
                    HJERRW(190, OUTCNT) = Val(adoR!tb1_J0017 + 0).ToString("#,0")
                    HJERRW(270, OUTCNT) = If(adoR!tb1_J0011 + 0 >= adoR!tb1_J0017 + 0, "○", "△")
                    HJERRW(31, OUTCNT) = "EJ72126"
                    HJERRW(111, OUTCNT) = Val(adoR!tb1_J0021 + 0).ToString("#,0")
                    HJERRW(191, OUTCNT) = Val(adoR!tb1_J0027 + 0).ToString("#,0")
                    HJERRW(271, OUTCNT) = If(adoR!tb1_J0021 + 0 >= adoR!tb1_J0027 + 0, "○", "△")
                    HJERRW(32, OUTCNT) = "EJ72127"
                    HJERRW(112, OUTCNT) = Val(adoR!tb1_J0031 + 0).ToString("#,0")
                    HJERRW(192, OUTCNT) = Val(adoR!tb1_J0037 + 0).ToString("#,0")
                    HJERRW(272, OUTCNT) = If(adoR!tb1_J0031 + 0 >= adoR!tb1_J0037 + 0, "○", "△")
                    HJERRW(33, OUTCNT) = "EJ72128"
                    HJERRW(113, OUTCNT) = Val(adoR!tb1_J0041 + 0).ToString("#,0")
                    HJERRW(193, OUTCNT) = Val(adoR!tb1_J0047 + 0).ToString("#,0")
                    HJERRW(273, OUTCNT) = If(adoR!tb1_J0041 + 0 >= adoR!tb1_J0047 + 0, "○", "△")
                    HJERRW(34, OUTCNT) = "EJ72129"
                    HJERRW(114, OUTCNT) = Val(adoR!tb1_J0051 + 0).ToString("#,0")
                    HJERRW(194, OUTCNT) = Val(adoR!tb1_J0057 + 0).ToString("#,0")
                    HJERRW(274, OUTCNT) = If(adoR!tb1_J0051 + 0 >= adoR!tb1_J0057 + 0, "○", "△")
                    HJERRW(35, OUTCNT) = "EJ72130"
                    ' Checks 30 to 43 go back to exact sum comparisons, this time against the
                    ' J35xx and J45xx groups from tb2 plus tb3.
                    HJERRW(115, OUTCNT) = Val(adoR!tb1_J0081 + 0).ToString("#,0")
                    HJERRW(195, OUTCNT) = Val(wkD3501).ToString("#,0")
                    HJERRW(275, OUTCNT) = If(adoR!tb1_J0081 + 0 = wkD3501, "○", "×")
                    HJERRW(36, OUTCNT) = "EJ72131"
                    HJERRW(116, OUTCNT) = Val(adoR!tb1_J0082 + 0).ToString("#,0")
                    HJERRW(196, OUTCNT) = Val(wkD3502).ToString("#,0")
                    HJERRW(276, OUTCNT) = If(adoR!tb1_J0082 + 0 = wkD3502, "○", "×")
                    HJERRW(37, OUTCNT) = "EJ72132"
                    HJERRW(117, OUTCNT) = Val(adoR!tb1_J0083 + 0).ToString("#,0")
                    HJERRW(197, OUTCNT) = Val(wkD3503).ToString("#,0")
                    HJERRW(277, OUTCNT) = If(adoR!tb1_J0083 + 0 = wkD3503, "○", "×")
                    HJERRW(38, OUTCNT) = "EJ72133"
                    HJERRW(118, OUTCNT) = Val(adoR!tb1_J0085 + 0).ToString("#,0")
                    HJERRW(198, OUTCNT) = Val(wkD3504).ToString("#,0")
                    HJERRW(278, OUTCNT) = If(adoR!tb1_J0085 + 0 = wkD3504, "○", "×")
                    HJERRW(39, OUTCNT) = "EJ72134"
                    HJERRW(119, OUTCNT) = Val(adoR!tb1_J0086 + 0).ToString("#,0")
                    HJERRW(199, OUTCNT) = Val(wkD3505).ToString("#,0")
                    HJERRW(279, OUTCNT) = If(adoR!tb1_J0086 + 0 = wkD3505, "○", "×")
                    HJERRW(40, OUTCNT) = "EJ72135"
                    HJERRW(120, OUTCNT) = Val(adoR!tb1_J0088 + 0).ToString("#,0")
                    HJERRW(200, OUTCNT) = Val(wkD3508).ToString("#,0")
                    HJERRW(280, OUTCNT) = If(adoR!tb1_J0088 + 0 = wkD3508, "○", "×")
                    HJERRW(41, OUTCNT) = "EJ72136"
                    HJERRW(121, OUTCNT) = Val(adoR!tb1_J0089 + 0).ToString("#,0")
                    HJERRW(201, OUTCNT) = Val(wkD3509).ToString("#,0")
                    HJERRW(281, OUTCNT) = If(adoR!tb1_J0089 + 0 = wkD3509, "○", "×")
                    HJERRW(42, OUTCNT) = "EJ72137"
                    HJERRW(122, OUTCNT) = Val(adoR!tb1_J0101 + 0).ToString("#,0")
                    HJERRW(202, OUTCNT) = Val(wkD4501).ToString("#,0")
                    HJERRW(282, OUTCNT) = If(adoR!tb1_J0101 + 0 = wkD4501, "○", "×")
                    HJERRW(43, OUTCNT) = "EJ72138"
                    HJERRW(123, OUTCNT) = Val(adoR!tb1_J0102 + 0).ToString("#,0")
                    HJERRW(203, OUTCNT) = Val(wkD4502).ToString("#,0")
                    HJERRW(283, OUTCNT) = If(adoR!tb1_J0102 + 0 = wkD4502, "○", "×")
                    HJERRW(44, OUTCNT) = "EJ72139"
                    HJERRW(124, OUTCNT) = Val(adoR!tb1_J0103 + 0).ToString("#,0")
                    HJERRW(204, OUTCNT) = Val(wkD4503).ToString("#,0")
                    HJERRW(284, OUTCNT) = If(adoR!tb1_J0103 + 0 = wkD4503, "○", "×")
                    HJERRW(45, OUTCNT) = "EJ72140"
                    HJERRW(125, OUTCNT) = Val(adoR!tb1_J0105 + 0).ToString("#,0")
                    HJERRW(205, OUTCNT) = Val(wkD4504).ToString("#,0")
                    HJERRW(285, OUTCNT) = If(adoR!tb1_J0105 + 0 = wkD4504, "○", "×")
                    HJERRW(46, OUTCNT) = "EJ72141"
                    HJERRW(126, OUTCNT) = Val(adoR!tb1_J0106 + 0).ToString("#,0")
                    HJERRW(206, OUTCNT) = Val(wkD4505).ToString("#,0")
                    HJERRW(286, OUTCNT) = If(adoR!tb1_J0106 + 0 = wkD4505, "○", "×")
                    HJERRW(47, OUTCNT) = "EJ72142"
                    HJERRW(127, OUTCNT) = Val(adoR!tb1_J0108 + 0).ToString("#,0")
                    HJERRW(207, OUTCNT) = Val(wkD4508).ToString("#,0")
                    HJERRW(287, OUTCNT) = If(adoR!tb1_J0108 + 0 = wkD4508, "○", "×")
                    HJERRW(48, OUTCNT) = "EJ72143"
                    HJERRW(128, OUTCNT) = Val(adoR!tb1_J0109 + 0).ToString("#,0")
                    HJERRW(208, OUTCNT) = Val(wkD4509).ToString("#,0")
                    HJERRW(288, OUTCNT) = If(adoR!tb1_J0109 + 0 = wkD4509, "○", "×")
                    ' Checks 44 to 48 get a code only when both fields are nonzero, but their
                    ' values and mark are written either way. The mark needs the first value to be
                    ' strictly greater, so equal values such as 5 and 5 give △.
                    HJERRW(49, OUTCNT) = If(adoR!tb1_J0071 + 0 <> 0 And adoR!tb1_J0072 + 0 <> 0, "EJ72144", "")
                    HJERRW(129, OUTCNT) = Val(adoR!tb1_J0071 + 0).ToString("#,0")
                    HJERRW(209, OUTCNT) = Val(adoR!tb1_J0072 + 0).ToString("#,0")
                    HJERRW(289, OUTCNT) = If(adoR!tb1_J0071 + 0 > adoR!tb1_J0072 + 0, "○", "△")
                    HJERRW(50, OUTCNT) = If(adoR!tb1_J0081 + 0 <> 0 And adoR!tb1_J0082 + 0 <> 0, "EJ72145", "")
                    HJERRW(130, OUTCNT) = Val(adoR!tb1_J0081 + 0).ToString("#,0")
                    HJERRW(210, OUTCNT) = Val(adoR!tb1_J0082 + 0).ToString("#,0")
                    HJERRW(290, OUTCNT) = If(adoR!tb1_J0081 + 0 > adoR!tb1_J0082 + 0, "○", "△")
                    HJERRW(51, OUTCNT) = If(adoR!tb1_J0091 + 0 <> 0 And adoR!tb1_J0092 + 0 <> 0, "EJ72146", "")
                    HJERRW(131, OUTCNT) = Val(adoR!tb1_J0091 + 0).ToString("#,0")
                    HJERRW(211, OUTCNT) = Val(adoR!tb1_J0092 + 0).ToString("#,0")
                    HJERRW(291, OUTCNT) = If(adoR!tb1_J0091 + 0 > adoR!tb1_J0092 + 0, "○", "△")
                    HJERRW(52, OUTCNT) = If(adoR!tb1_J0101 + 0 <> 0 And adoR!tb1_J0102 + 0 <> 0, "EJ72147", "")
                    HJERRW(132, OUTCNT) = Val(adoR!tb1_J0101 + 0).ToString("#,0")
                    HJERRW(212, OUTCNT) = Val(adoR!tb1_J0102 + 0).ToString("#,0")
                    HJERRW(292, OUTCNT) = If(adoR!tb1_J0101 + 0 > adoR!tb1_J0102 + 0, "○", "△")
                    HJERRW(53, OUTCNT) = If(adoR!tb1_J0111 + 0 <> 0 And adoR!tb1_J0112 + 0 <> 0, "EJ72148", "")
                    HJERRW(133, OUTCNT) = Val(adoR!tb1_J0111 + 0).ToString("#,0")
                    HJERRW(213, OUTCNT) = Val(adoR!tb1_J0112 + 0).ToString("#,0")
                    HJERRW(293, OUTCNT) = If(adoR!tb1_J0111 + 0 > adoR!tb1_J0112 + 0, "○", "△")


                    HJERRW(54, OUTCNT) = "EJ72149"
                    HJERRW(134, OUTCNT) = Val(adoR!tb1_J0191 + 0).ToString("#,0")
                    ' Check 49 totals four tb1 fields and requires J0191 to equal that total
                    ' exactly; check 50 does the same for J0192 with the parallel four fields. For
                    ' example, J0061=3, J0121=4, J0151=2 and J0181=1 require J0191=10.
                    HJERRW(214, OUTCNT) = Val(adoR!tb1_J0061 + adoR!tb1_J0121 + adoR!tb1_J0151 + adoR!tb1_J0181 + 0).ToString("#,0")
                    HJERRW(294, OUTCNT) = If(adoR!tb1_J0191 + 0 = adoR!tb1_J0061 + adoR!tb1_J0121 + adoR!tb1_J0151 + adoR!tb1_J0181 + 0, "○", "×")
                    HJERRW(55, OUTCNT) = "EJ72150"
                    HJERRW(135, OUTCNT) = Val(adoR!tb1_J0192 + 0).ToString("#,0")
                    HJERRW(215, OUTCNT) = Val(adoR!tb1_J0062 + adoR!tb1_J0122 + adoR!tb1_J0152 + adoR!tb1_J0182 + 0).ToString("#,0")
                    HJERRW(295, OUTCNT) = If(adoR!tb1_J0192 + 0 = adoR!tb1_J0062 + adoR!tb1_J0122 + adoR!tb1_J0152 + adoR!tb1_J0182 + 0, "○", "×")
                    HJERRW(56, OUTCNT) = "EJ72151"
                    HJERRW(136, OUTCNT) = Val(adoR!tb1_J0133 + 0).ToString("#,0")
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(296, OUTCNT) = If(adoR!tb1_J0133 + 0 >= 0, "○", "△")
                    HJERRW(57, OUTCNT) = "EJ72152"
                    HJERRW(137, OUTCNT) = Val(adoR!tb1_J0143 + 0).ToString("#,0")
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(297, OUTCNT) = If(adoR!tb1_J0143 + 0 >= 0, "○", "△")
                    HJERRW(58, OUTCNT) = "EJ72153"
                    HJERRW(138, OUTCNT) = Val(adoR!tb1_J0163 + 0).ToString("#,0")
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(298, OUTCNT) = If(adoR!tb1_J0163 + 0 >= 0, "○", "△")
                    HJERRW(59, OUTCNT) = "EJ72154"
                    HJERRW(139, OUTCNT) = Val(adoR!tb1_J0173 + 0).ToString("#,0")
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")
                    HJERRW(299, OUTCNT) = If(adoR!tb1_J0173 + 0 >= 0, "○", "△")
                    HJERRW(60, OUTCNT) = "EJ72155"
                    HJERRW(140, OUTCNT) = Val(adoR!tb1_J0131 + 0).ToString("#,0")
                    HJERRW(220, OUTCNT) = Val(adoR!tb1_J0137 + 0).ToString("#,0")
                    HJERRW(300, OUTCNT) = If(adoR!tb1_J0131 + 0 >= adoR!tb1_J0137 + 0, "○", "△")
                    HJERRW(61, OUTCNT) = "EJ72156"
                    HJERRW(141, OUTCNT) = Val(adoR!tb1_J0141 + 0).ToString("#,0")
                    HJERRW(221, OUTCNT) = Val(adoR!tb1_J0147 + 0).ToString("#,0")
                    HJERRW(301, OUTCNT) = If(adoR!tb1_J0141 + 0 >= adoR!tb1_J0147 + 0, "○", "△")
                    HJERRW(62, OUTCNT) = "EJ72157"
                    HJERRW(142, OUTCNT) = Val(adoR!tb1_J0161 + 0).ToString("#,0")
                    HJERRW(222, OUTCNT) = Val(adoR!tb1_J0167 + 0).ToString("#,0")
                    HJERRW(302, OUTCNT) = If(adoR!tb1_J0161 + 0 >= adoR!tb1_J0167 + 0, "○", "△")
                    HJERRW(63, OUTCNT) = "EJ72158"
                    HJERRW(143, OUTCNT) = Val(adoR!tb1_J0171 + 0).ToString("#,0")
                    HJERRW(223, OUTCNT) = Val(adoR!tb1_J0177 + 0).ToString("#,0")
                    HJERRW(303, OUTCNT) = If(adoR!tb1_J0171 + 0 >= adoR!tb1_J0177 + 0, "○", "△")
                    ' Each pair of checks from 59 to 66 computes both variants, but only the
                    ' variant matching the insurer number gets a code: 1 to 299 gets the
                    ' odd-numbered check and 300 to 887 the even one. Because the WHERE clause
                    ' keeps HCD within 1 to 887, a whole-number HCD gets exactly one code from
                    ' each pair.
                    HJERRW(64, OUTCNT) = If(adoR!tb1_HCD >= 1 And adoR!tb1_HCD <= 299, "EJ72159", "")
                    ' The left value sums seven tb1 fields. The 1-to-299 variant compares that
                    ' total with wkAI46b as it stands, while the 300-to-887 variant first
                    ' subtracts wkAI47b, so 550 - 350 = 200 must equal the tb1 total.
                    HJERRW(144, OUTCNT) = Val(adoR!tb1_J0012 + adoR!tb1_J0022 + adoR!tb1_J0032 + adoR!tb1_J0042 + adoR!tb1_J0052 + adoR!tb1_J0162 + adoR!tb1_J0172 + 0).ToString("#,0")
                    HJERRW(224, OUTCNT) = Val(wkAI46b + 0).ToString("#,0")
                    HJERRW(304, OUTCNT) = If(adoR!tb1_J0012 + adoR!tb1_J0022 + adoR!tb1_J0032 + adoR!tb1_J0042 + adoR!tb1_J0052 + adoR!tb1_J0162 + adoR!tb1_J0172 + 0 = wkAI46b + 0, "○", "×")
                    HJERRW(65, OUTCNT) = If(adoR!tb1_HCD >= 300 And adoR!tb1_HCD <= 887, "EJ72160", "")
                    HJERRW(145, OUTCNT) = Val(adoR!tb1_J0012 + adoR!tb1_J0022 + adoR!tb1_J0032 + adoR!tb1_J0042 + adoR!tb1_J0052 + adoR!tb1_J0162 + adoR!tb1_J0172 + 0).ToString("#,0")
                    HJERRW(225, OUTCNT) = Val(wkAI46b - wkAI47b + 0).ToString("#,0")
                    HJERRW(305, OUTCNT) = If(adoR!tb1_J0012 + adoR!tb1_J0022 + adoR!tb1_J0032 + adoR!tb1_J0042 + adoR!tb1_J0052 + adoR!tb1_J0162 + adoR!tb1_J0172 + 0 = wkAI46b - wkAI47b + 0, "○", "×")
                    HJERRW(66, OUTCNT) = If(adoR!tb1_HCD >= 1 And adoR!tb1_HCD <= 299, "EJ72161", "")
                    ' Checks 61 and 62 add the tb7 sum from buffer slot 65 to nine tb1 fields.
                    ' They require that total to be at least tb8.J2019 (check 61) or tb8.J2019
                    ' minus tb6.J0699 (check 62), and a shortfall is marked ×.
                    HJERRW(146, OUTCNT) = Val(adoR!tb1_J0017 + adoR!tb1_J0027 + adoR!tb1_J0037 + adoR!tb1_J0047 + adoR!tb1_J0057 + adoR!tb1_J0137 + adoR!tb1_J0147 + adoR!tb1_J0167 + adoR!tb1_J0177 + yr(65) + 0).ToString("#,0")
                    HJERRW(226, OUTCNT) = Val(wkAI48b + 0).ToString("#,0")
                    HJERRW(306, OUTCNT) = If(adoR!tb1_J0017 + adoR!tb1_J0027 + adoR!tb1_J0037 + adoR!tb1_J0047 + adoR!tb1_J0057 + adoR!tb1_J0137 + adoR!tb1_J0147 + adoR!tb1_J0167 + adoR!tb1_J0177 + yr(65) + 0 >= wkAI48b + 0, "○", "×")
                    HJERRW(67, OUTCNT) = If(adoR!tb1_HCD >= 300 And adoR!tb1_HCD <= 887, "EJ72162", "")
                    HJERRW(147, OUTCNT) = Val(adoR!tb1_J0017 + adoR!tb1_J0027 + adoR!tb1_J0037 + adoR!tb1_J0047 + adoR!tb1_J0057 + adoR!tb1_J0137 + adoR!tb1_J0147 + adoR!tb1_J0167 + adoR!tb1_J0177 + yr(65) + 0).ToString("#,0")
                    HJERRW(227, OUTCNT) = Val(wkAI48b - wkAI50b + 0).ToString("#,0")
                    HJERRW(307, OUTCNT) = If(adoR!tb1_J0017 + adoR!tb1_J0027 + adoR!tb1_J0037 + adoR!tb1_J0047 + adoR!tb1_J0057 + adoR!tb1_J0137 + adoR!tb1_J0147 + adoR!tb1_J0167 + adoR!tb1_J0177 + yr(65) + 0 >= wkAI48b - wkAI50b + 0, "○", "×")
                    HJERRW(68, OUTCNT) = If(adoR!tb1_HCD >= 1 And adoR!tb1_HCD <= 299, "EJ72163", "")
                    ' Checks 63 and 64 use the same scheme with wkAM46b and wkAM47b against five
                    ' tb1 fields. Checks 65 and 66 use wkAR46b and wkAR47b against tb1.J0132 plus
                    ' tb1.J0142. All four are exact equalities.
                    HJERRW(148, OUTCNT) = Val(adoR!tb1_J0072 + adoR!tb1_J0082 + adoR!tb1_J0092 + adoR!tb1_J0102 + adoR!tb1_J0112 + 0).ToString("#,0")
                    HJERRW(228, OUTCNT) = Val(wkAM46b + 0).ToString("#,0")
                    HJERRW(308, OUTCNT) = If(adoR!tb1_J0072 + adoR!tb1_J0082 + adoR!tb1_J0092 + adoR!tb1_J0102 + adoR!tb1_J0112 + 0 = wkAM46b + 0, "○", "×")
                    HJERRW(69, OUTCNT) = If(adoR!tb1_HCD >= 300 And adoR!tb1_HCD <= 887, "EJ72164", "")
                    HJERRW(149, OUTCNT) = Val(adoR!tb1_J0072 + adoR!tb1_J0082 + adoR!tb1_J0092 + adoR!tb1_J0102 + adoR!tb1_J0112 + 0).ToString("#,0")
                    HJERRW(229, OUTCNT) = Val(wkAM46b - wkAM47b + 0).ToString("#,0")
                    HJERRW(309, OUTCNT) = If(adoR!tb1_J0072 + adoR!tb1_J0082 + adoR!tb1_J0092 + adoR!tb1_J0102 + adoR!tb1_J0112 + 0 = wkAM46b - wkAM47b + 0, "○", "×")
                    HJERRW(70, OUTCNT) = If(adoR!tb1_HCD >= 1 And adoR!tb1_HCD <= 299, "EJ72165", "")
                    HJERRW(150, OUTCNT) = Val(adoR!tb1_J0132 + adoR!tb1_J0142 + 0).ToString("#,0")
                    HJERRW(230, OUTCNT) = Val(wkAR46b + 0).ToString("#,0")
                    HJERRW(310, OUTCNT) = If(adoR!tb1_J0132 + adoR!tb1_J0142 + 0 = wkAR46b + 0, "○", "×")
                    HJERRW(71, OUTCNT) = If(adoR!tb1_HCD >= 300 And adoR!tb1_HCD <= 887, "EJ72166", "")
                    HJERRW(151, OUTCNT) = Val(adoR!tb1_J0132 + adoR!tb1_J0142 + 0).ToString("#,0")
                    HJERRW(231, OUTCNT) = Val(wkAR46b - wkAR47b + 0).ToString("#,0")
                    HJERRW(311, OUTCNT) = If(adoR!tb1_J0132 + adoR!tb1_J0142 + 0 = wkAR46b - wkAR47b + 0, "○", "×")
                    ' Ratio checks 67 to 71 get a code only when the ratio's divisor was nonzero.
                    ' Otherwise the ratio was forced to 0, so the mark is △ and no code is
                    ' written.
                    HJERRW(72, OUTCNT) = If(adoR!tb1_J0011 <> 0, "EJ72167", "")
                    HJERRW(152, OUTCNT) = Val(wkJ0013 + 0).ToString("#,0.00")
                    ' The right band is display text only. The actual test is at least 0.70 and
                    ' below 0.90 on the ratio after two-place rounding, so 0.899 rounds to 0.90
                    ' and gets △, and 0.85 gets ○.
                    HJERRW(232, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(312, OUTCNT) = If(wkJ0013 + 0 >= 0.7 And wkJ0013 + 0 < 0.9, "○", "△")
                    HJERRW(73, OUTCNT) = If(adoR!tb1_J0021 <> 0, "EJ72168", "")
                    HJERRW(153, OUTCNT) = Val(wkJ0023 + 0).ToString("#,0.00")
                    HJERRW(233, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(313, OUTCNT) = If(wkJ0023 + 0 >= 0.7 And wkJ0023 + 0 < 0.9, "○", "△")
                    HJERRW(74, OUTCNT) = If(adoR!tb1_J0031 <> 0, "EJ72169", "")
                    HJERRW(154, OUTCNT) = Val(wkJ0033 + 0).ToString("#,0.00")
                    HJERRW(234, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(314, OUTCNT) = If(wkJ0033 + 0 >= 0.7 And wkJ0033 + 0 < 0.9, "○", "△")
                    HJERRW(75, OUTCNT) = If(adoR!tb1_J0041 <> 0, "EJ72170", "")
                    HJERRW(155, OUTCNT) = Val(wkJ0043 + 0).ToString("#,0.00")
                    HJERRW(235, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(315, OUTCNT) = If(wkJ0043 + 0 >= 0.7 And wkJ0043 + 0 < 0.9, "○", "△")
                    HJERRW(76, OUTCNT) = If(adoR!tb1_J0051 <> 0, "EJ72171", "")
                    HJERRW(156, OUTCNT) = Val(wkJ0053 + 0).ToString("#,0.00")
                    HJERRW(236, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(316, OUTCNT) = If(wkJ0053 + 0 >= 0.7 And wkJ0053 + 0 < 0.9, "○", "△")

                    ' Check numbers 72 to 76 are written as empty in all four bands, so no code,
                    ' value or mark appears for them.
                    HJERRW(77, OUTCNT) = ""
                    HJERRW(157, OUTCNT) = ""
                    HJERRW(237, OUTCNT) = ""
                    HJERRW(317, OUTCNT) = ""

                    HJERRW(78, OUTCNT) = ""
                    HJERRW(158, OUTCNT) = ""
                    HJERRW(238, OUTCNT) = ""
                    HJERRW(318, OUTCNT) = ""

                    HJERRW(79, OUTCNT) = ""
                    HJERRW(159, OUTCNT) = ""
                    HJERRW(239, OUTCNT) = ""
                    HJERRW(319, OUTCNT) = ""

                    HJERRW(80, OUTCNT) = ""
                    HJERRW(160, OUTCNT) = ""
                    HJERRW(240, OUTCNT) = ""
                    HJERRW(320, OUTCNT) = ""

                    HJERRW(81, OUTCNT) = ""
                    HJERRW(161, OUTCNT) = ""
                    HJERRW(241, OUTCNT) = ""
                    HJERRW(321, OUTCNT) = ""

                    ' Checks 77 to 80 apply the same range and the same zero-divisor rule to the
                    ' ratios of the J013x, J014x, J016x and J017x field groups.
                    HJERRW(82, OUTCNT) = If(adoR!tb1_J0131 <> 0, "EJ72177", "")
                    HJERRW(162, OUTCNT) = Val(wkJ0133 + 0).ToString("#,0.00")
                    HJERRW(242, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(322, OUTCNT) = If(wkJ0133 + 0 >= 0.7 And wkJ0133 + 0 < 0.9, "○", "△")
                    HJERRW(83, OUTCNT) = If(adoR!tb1_J0141 <> 0, "EJ72178", "")
                    HJERRW(163, OUTCNT) = Val(wkJ0143 + 0).ToString("#,0.00")
                    HJERRW(243, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(323, OUTCNT) = If(wkJ0143 + 0 >= 0.7 And wkJ0143 + 0 < 0.9, "○", "△")
                    HJERRW(84, OUTCNT) = If(adoR!tb1_J0161 <> 0, "EJ72179", "")
                    HJERRW(164, OUTCNT) = Val(wkJ0163 + 0).ToString("#,0.00")
                    HJERRW(244, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(324, OUTCNT) = If(wkJ0163 + 0 >= 0.7 And wkJ0163 + 0 < 0.9, "○", "△")
                    HJERRW(85, OUTCNT) = If(adoR!tb1_J0171 <> 0, "EJ72180", "")
                    HJERRW(165, OUTCNT) = Val(wkJ0173 + 0).ToString("#,0.00")
                    HJERRW(245, OUTCNT) = "0.70 ～ 0.89"
                    HJERRW(325, OUTCNT) = If(wkJ0173 + 0 >= 0.7 And wkJ0173 + 0 < 0.9, "○", "△")

                Loop
            End If

            ' The reader is disposed and set to Nothing on success, so the Finally block does not
            ' dispose it a second time.
            adoR.Dispose()
            adoR = Nothing
            Return True
        Catch ex As Exception
            ' Any failure, including a SQL, conversion or late-binding error inside the loop, is
            ' rethrown with the method name prefixed to the message and the original kept as the
            ' inner exception. Rows appended before the failure stay in the table, and OUTCNT
            ' stays raised.
            Throw New Exception("J07021CHK " & ex.Message, ex)
        Finally
            ' This runs on both paths. On failure it releases the reader that the success path
            ' would otherwise have disposed.
            If adoR IsNot Nothing Then
                adoR.Dispose()
            End If
        End Try

    End Function

End Class
