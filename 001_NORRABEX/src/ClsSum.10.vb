' Fills in the JISKT02 summary rows for the current fiscal year and prefecture, either for one
' insurer or for every insurer flagged in 保険者マスタ. For each matching row it sums seven HENKT01
' columns over the row's STUKI to ETUKI months, divides each sum by the month count and rounds it.
' It then reads single-month HENKT01 values at NENDO plus 13, 2 and 1 months and combines them per
' column as the +13 value plus the +2 value minus the +1 value. All of the values are written back
' to the same JISKT02 row by PKSEQ, inside one transaction that commits only after every row is
' done.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsSum

#Region "公傷"

    '************************************************************************************************
    '処理名 JT02集8
    '機能   合計集計データ8集計（ＪＩＳＴ０２－８）
    '返り値 True:正常,False:異常
    '機能説明
    '引数   gikbn1：議案
    '備考   
    '************************************************************************************************
    Public Function JT02集8(ByVal gikbn1 As Integer) As Boolean

        Dim OdbcDR1 As OdbcDataReader = Nothing
        Dim OdbcDR2 As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim strSQL As String

        ' These hold the per-month averages of the seven summed HENKT01 columns. They go to J0005,
        ' J0015, J0121 to J0124 and J0295, next to the J0004, J0014, J0101 to J0105 and J0294
        ' columns that take the raw +13 month values of the same H columns.
        Dim w02x1 As Decimal
        Dim w02x2 As Decimal
        Dim w02x3 As Decimal
        Dim w02x4 As Decimal
        Dim w02x5 As Decimal
        Dim w02x6 As Decimal
        Dim w02x7 As Decimal

        ' This is the number of months in the row's STUKI to ETUKI span, counting both ends, and
        ' it is the divisor for every average.
        Dim wki As Integer
        Dim w11 As String
        ' w14, w15 and w16 are the months NENDO+13, NENDO+1 and NENDO+2, used to build the three
        ' lookup keys.
        Dim w14 As Date
        Dim w15 As Date
        Dim w16 As Date

        ' These are WHERE-clause fragments passed to cm.Refer2: wKey is for month +13, wKey2 for
        ' month +2 and wKey1 for month +1.
        Dim wKey As String
        Dim wKey1 As String
        Dim wKey2 As String

        ' For each HENKT01 column, x1, x2 and x3 hold its value at month +13, +2 and +1, and the
        ' unsuffixed variable holds x1 + x2 - x3. The names ending in 2 or 5 hold the combined
        ' totals written to J0065, J0075, J0085, J0095 and J0145.
        Dim JT0253, JT02563, JT02573, JT02583, JT02593, JT02603, JT02613 As Decimal
        Dim JT02643x1, JT02643x2, JT02643x3, JT02643 As Decimal
        Dim JT02653x1, JT02653x2, JT02653x3, JT02653 As Decimal
        Dim JT02663x1, JT02663x2, JT02663x3, JT02663 As Decimal
        Dim JT02673x1, JT02673x2, JT02673x3, JT02673 As Decimal
        Dim JT02672 As Decimal
        Dim JT02683x1, JT02683x2, JT02683x3, JT02683 As Decimal
        Dim JT02693x1, JT02693x2, JT02693x3, JT02693 As Decimal
        Dim JT02703x1, JT02703x2, JT02703x3, JT02703 As Decimal
        Dim JT02713x1, JT02713x2, JT02713x3, JT02713 As Decimal
        Dim JT02712 As Decimal
        Dim JT02723x1, JT02723x2, JT02723x3, JT02723 As Decimal
        Dim JT02724x1, JT02724x2, JT02724x3, JT02724 As Decimal
        Dim JT02733x1, JT02733x2, JT02733x3, JT02733 As Decimal
        Dim JT02734x1, JT02734x2, JT02734x3, JT02734 As Decimal
        Dim JT02732 As Decimal
        Dim JT02743x1, JT02743x2, JT02743x3, JT02743 As Decimal
        Dim JT02744x1, JT02744x2, JT02744x3, JT02744 As Decimal
        Dim JT02753x1, JT02753x2, JT02753x3, JT02753 As Decimal
        Dim JT02754x1, JT02754x2, JT02754x3, JT02754 As Decimal
        Dim JT02752 As Decimal
        Dim JT02763x1, JT02763x2, JT02763x3, JT02763 As Decimal
        Dim JT02764x1, JT02764x2, JT02764x3, JT02764 As Decimal
        Dim JT02773x1, JT02773x2, JT02773x3, JT02773 As Decimal
        Dim JT02774x1, JT02774x2, JT02774x3, JT02774 As Decimal
        Dim JT02775 As Decimal

        strSQL = ""
        strSQL = strSQL & "select * from JISKT02 as tb1"
        ' NENDO is compared as quoted text, while TCD is compared as an unquoted number.
        strSQL = strSQL & " where tb1.NENDO = '" & gﾈﾝﾄﾞ & "'"
        strSQL = strSQL & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ

        ' BETWEEN includes both ends, so insurer codes 300 and 887 are themselves selected.
        strSQL = strSQL & " and tb1.HCD between 300 and 887"

        ' gikbn1 is put into the SQL as a literal, so the database picks the branch itself. With
        ' gikbn1 = 0 the first clause matches only the global insurer number. With gikbn1 = 1 the
        ' second clause matches insurers whose SEL flag is 1. Any other value makes both clauses
        ' false, so no rows are selected and the method commits an empty transaction.
        strSQL = strSQL & " and ((" & gikbn1 & " = 0 and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ")"
        strSQL = strSQL & " or (" & gikbn1 & " = 1 and (select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1))"

        Try
            ' The transaction is opened before the outer reader, so every UPDATE issued in the
            ' loop belongs to it and is committed or rolled back as one unit.
            db.BeginTransaction()

            OdbcDR1 = db.ExecuteSql2(strSQL, -1)
            If OdbcDR1.HasRows Then
                While OdbcDR1.Read()
                    ' DateDiff with "m" counts calendar-month boundaries and ignores days, so the
                    ' +1 makes the span inclusive. For example, STUKI in April and ETUKI in the
                    ' following March give 11 + 1 = 12.
                    wki = DateDiff("m", OdbcDR1.Item("STUKI"), OdbcDR1.Item("ETUKI")) + 1

                    '-------------------------------------------------------------------------------
                    ' 変換表ＪＩＳＴ０１
                    '-------------------------------------------------------------------------------
                    w11 = ""
                    ' Each SUM folds every HENKT01 month in the range into a single figure per
                    ' column, and these sums are later divided by wki.
                    w11 = w11 & "select"
                    w11 = w11 & " sum(H0004) as tb1_H0004"          't/被保険者数（被保険者数）
                    w11 = w11 & ",sum(H0014) as tb1_H0014"          ' /対象となる被保険者数（対象となる被保険者数）
                    w11 = w11 & ",sum(H0101) as tb1_H0101"          ' 確定(点)
                    w11 = w11 & ",sum(H0105) as tb1_H0105"          ' 確定/一般(医科)(点)
                    w11 = w11 & ",sum(H0102) as tb1_H0102"          ' 確定/高額(医科)(点)
                    w11 = w11 & ",sum(H0103) as tb1_H0103"          ' 確定/インプラント(医科)(点)
                    w11 = w11 & ",sum(H0294) as tb1_H0294"          ' 確定/注射量(点)

                    w11 = w11 & " from HENKT01 as tb1"

                    ' The month filter uses the outer row's STUKI and ETUKI as they come from the
                    ' reader, quoted as text, and BETWEEN includes both end months.
                    w11 = w11 & " where tb1.TUKI between '" & OdbcDR1.Item("STUKI") & "'"
                    w11 = w11 & " and '" & OdbcDR1.Item("ETUKI") & "'"
                    w11 = w11 & " and tb1.TCD = " & OdbcDR1("TCD")
                    w11 = w11 & " and tb1.HCD = " & OdbcDR1("HCD")

                    ' TCD and HCD are both fixed by the WHERE clause, so grouping on them yields
                    ' at most one row.
                    w11 = w11 & " group by tb1.TCD , tb1.HCD;"

                    OdbcDR2 = db.ExecuteSql2(w11, -1)
                    ' If HENKT01 has no rows in the range, nothing is updated and the JISKT02 row
                    ' keeps its earlier values.
                    If OdbcDR2.HasRows = True Then

                        ' A single Read is enough, because the grouped query returns at most one
                        ' row.
                        OdbcDR2.Read()

                        '-------------------------------------------------------------------------------
                        ' 前月・前々月計算
                        '-------------------------------------------------------------------------------
                        w15 = DateAdd("M", 1, OdbcDR1.Item("NENDO"))        '月＋１
                        ' The NENDO value is converted to a date by DateAdd. If it converts to
                        ' month M, w15 is M+1, w16 is M+2 and w14 is M+13.
                        w16 = DateAdd("M", 2, OdbcDR1.Item("NENDO"))        '月＋２
                        w14 = DateAdd("M", 13, OdbcDR1.Item("NENDO"))       '月＋１３

                        '-------------------------------------------------------------------------------
                        ' 平均の計算(四捨五入)　診療種別別点数・日数／12(ｎ)
                        '-------------------------------------------------------------------------------
                        w02x1 = cm.Round(OdbcDR2.Item("tb1_H0004") / wki, 0, 0)   't/被保険者数（被保険者数）
                        w02x2 = cm.Round(OdbcDR2.Item("tb1_H0014") / wki, 0, 0)   ' /対象となる被保険者数（対象となる被保険者数）
                        w02x3 = cm.Round(OdbcDR2.Item("tb1_H0101") / wki, 0, 0)   ' 確定(点)
                        w02x4 = cm.Round(OdbcDR2.Item("tb1_H0105") / wki, 0, 0)   ' 確定/一般(医科)(点)
                        w02x5 = cm.Round(OdbcDR2.Item("tb1_H0102") / wki, 0, 0)   ' 確定/高額(医科)(点)
                        w02x6 = cm.Round(OdbcDR2.Item("tb1_H0103") / wki, 0, 0)   ' 確定/インプラント(医科)(点)
                        w02x7 = cm.Round(OdbcDR2.Item("tb1_H0294") / wki, 0, 0)   ' 確定/注射量(点)

                        '月＋１３を参照するキーをセット
                        wKey = ""
                        ' The Date is joined into the string by its default text conversion, so a
                        ' lookup only matches when HENKT01.TUKI compares equal to that text.
                        wKey = wKey & "TUKI ='" & w14 & "'"
                        wKey = wKey & " and TCD = " & OdbcDR1("TCD")
                        wKey = wKey & " and HCD =" & OdbcDR1("HCD")

                        '月＋２を参照するキーをセット
                        wKey2 = ""
                        wKey2 = wKey2 & "TUKI ='" & w16 & "'"
                        wKey2 = wKey2 & " and TCD = " & OdbcDR1("TCD")
                        wKey2 = wKey2 & " and HCD =" & OdbcDR1("HCD")

                        '月＋１を参照するキーをセット
                        wKey1 = ""
                        wKey1 = wKey1 & "TUKI ='" & w15 & "'"
                        wKey1 = wKey1 & " and TCD = " & OdbcDR1("TCD")
                        wKey1 = wKey1 & " and HCD =" & OdbcDR1("HCD")

                        '一番左の項目を退避
                        '(1)保険給付の状況
                        '  ア　医科入院外　　診療実日表                                  
                        JT0253 = cm.Refer2("HENKT01", "H0004", wKey, "")                 '　 対象者数(人)
                        ' These first seven lookups take the month +13 value alone, with no +2 or
                        ' +1 adjustment and no averaging.
                        JT02563 = cm.Refer2("HENKT01", "H0014", wKey, "")                '　 対象者数のうち, 受診者数(人)
                        JT02573 = cm.Refer2("HENKT01", "H0101", wKey, "")                '　 状況/確定(日)
                        JT02583 = cm.Refer2("HENKT01", "H0105", wKey, "")                '　 状況/一般(医科)(日)
                        JT02593 = cm.Refer2("HENKT01", "H0102", wKey, "")                '　 状況/高額(医科)(日)
                        JT02603 = cm.Refer2("HENKT01", "H0103", wKey, "")                '　 状況/インプラント(医科)(日)
                        JT02613 = cm.Refer2("HENKT01", "H0294", wKey, "")                '　 状況/注射量(日)
                        '  (2)保健医療費の状況(金額)
                        '　  ア　医科入院外　　診療実日表                                  
                        JT02643x1 = cm.Refer2("HENKT01", "H0061", wKey, "")              ' 計(被保険者)(金額円)
                        ' Every adjusted figure below follows the same pattern: the +13 value,
                        ' plus the +2 value, minus the +1 value. For example, x1 = 500, x2 = 40
                        ' and x3 = 30 give 510.
                        JT02643x2 = cm.Refer2("HENKT01", "H0061", wKey2, "")             '　 繰越より
                        JT02643x3 = cm.Refer2("HENKT01", "H0061", wKey1, "")             '　 診療（決定）による増加
                        JT02643 = JT02643x1 + JT02643x2 - JT02643x3                      '　 計(金額円)
                        '  (3)入院外1件あたり点数
                        JT02653x1 = cm.Refer2("HENKT01", "H0062", wKey, "")             '　 診療（決定）費用額(被保険者)
                        ' The same three keys are reused for each further H column, so every
                        ' adjusted figure in this row refers to the same three months.
                        JT02653x2 = cm.Refer2("HENKT01", "H0062", wKey2, "")            '　 診療（決定）による増加
                        JT02653x3 = cm.Refer2("HENKT01", "H0062", wKey1, "")            '　 診療（決定）による減少
                        JT02653 = JT02653x1 + JT02653x2 - JT02653x3                     '　 診療（決定）費用額(被保険者)
                        JT02663x1 = cm.Refer2("HENKT01", "H0063", wKey, "")             '　 診療（決定）費用額(被扶養者)
                        JT02663x2 = cm.Refer2("HENKT01", "H0063", wKey2, "")            '　 診療（決定）による増加
                        JT02663x3 = cm.Refer2("HENKT01", "H0063", wKey1, "")            '　 診療（決定）による減少
                        JT02663 = JT02663x1 + JT02663x2 - JT02663x3                     '　 診療（決定）費用額(被扶養者)
                        JT02673x1 = cm.Refer2("HENKT01", "H0064", wKey, "")             '　 査定減
                        JT02673x2 = cm.Refer2("HENKT01", "H0064", wKey2, "")            '　 査定減の再審査等による増加
                        JT02673x3 = cm.Refer2("HENKT01", "H0064", wKey1, "")            '　 査定減の再審査等による減少
                        JT02673 = JT02673x1 + JT02673x2 - JT02673x3                     '　 査定減
                        ' JT02672 is built from this row's values only, so each insurer row's 計
                        ' is independent of the others. The same holds for JT02712, JT02732,
                        ' JT02752 and JT02775.
                        JT02672 = JT02643 - JT02653 + JT02663 + JT02673                 '　 計
                        '  (4)入院外1日あたり点数
                        JT02683x1 = cm.Refer2("HENKT01", "H0071", wKey, "")             '　 診療（決定）費用額(被保険者)
                        JT02683x2 = cm.Refer2("HENKT01", "H0071", wKey2, "")            '　 診療（決定）による増加
                        JT02683x3 = cm.Refer2("HENKT01", "H0071", wKey1, "")            '　 診療（決定）による減少
                        JT02683 = JT02683x1 + JT02683x2 - JT02683x3                     '　 診療（決定）費用額(被保険者)
                        JT02693x1 = cm.Refer2("HENKT01", "H0072", wKey, "")             '　 診療（決定）費用額(被扶養者)
                        JT02693x2 = cm.Refer2("HENKT01", "H0072", wKey2, "")            '　 診療（決定）による増加
                        JT02693x3 = cm.Refer2("HENKT01", "H0072", wKey1, "")            '　 診療（決定）による減少
                        JT02693 = JT02693x1 + JT02693x2 - JT02693x3                     '　 診療（決定）費用額(被扶養者)
                        JT02703x1 = cm.Refer2("HENKT01", "H0073", wKey, "")             '　 査定減
                        JT02703x2 = cm.Refer2("HENKT01", "H0073", wKey2, "")            '　 査定減の再審査等による増加
                        JT02703x3 = cm.Refer2("HENKT01", "H0073", wKey1, "")            '　 査定減の再審査等による減少
                        JT02703 = JT02703x1 + JT02703x2 - JT02703x3                     '　 査定減
                        '  (5)被保険者1人あたり日数及び点数（比）
                        JT02713x1 = cm.Refer2("HENKT01", "H0074", wKey, "")             '　 診療（決定）費用額(被保険者)
                        JT02713x2 = cm.Refer2("HENKT01", "H0074", wKey2, "")            '　 診療（決定）による増加
                        JT02713x3 = cm.Refer2("HENKT01", "H0074", wKey1, "")            '　 診療（決定）による減少
                        JT02713 = JT02713x1 + JT02713x2 - JT02713x3                     '　 診療（決定）費用額(被保険者)
                        ' This total combines figures from two groups, H0071 to H0073 and H0074.
                        ' It uses the same minus-then-plus sign order as JT02672.
                        JT02712 = JT02683 - JT02693 + JT02703 + JT02713                 '　 計
                        '(6)入院外1件あたり日数
                        JT02723x1 = cm.Refer2("HENKT01", "H0081", wKey, "")             '　 診療（決定）費用額(被保険者)
                        JT02723x2 = cm.Refer2("HENKT01", "H0081", wKey2, "")            '　 診療（決定）による増加
                        JT02723x3 = cm.Refer2("HENKT01", "H0081", wKey1, "")            '　 診療（決定）による減少
                        JT02723 = JT02723x1 + JT02723x2 - JT02723x3                     '　 診療（決定）費用額(被保険者)
                        JT02724x1 = cm.Refer2("HENKT01", "H0082", wKey, "")             '　 診療（決定）費用額(被扶養者)
                        JT02724x2 = cm.Refer2("HENKT01", "H0082", wKey2, "")            '　 診療（決定）による増加
                        JT02724x3 = cm.Refer2("HENKT01", "H0082", wKey1, "")            '　 診療（決定）による減少
                        JT02724 = JT02724x1 + JT02724x2 - JT02724x3                     '　 診療（決定）費用額(被扶養者)
                        '(7)調剤決定件数
                        JT02733x1 = cm.Refer2("HENKT01", "H0083", wKey, "")             '　 診療（決定）件数(被保険者)
                        JT02733x2 = cm.Refer2("HENKT01", "H0083", wKey2, "")            '　 診療（決定）による増加
                        JT02733x3 = cm.Refer2("HENKT01", "H0083", wKey1, "")            '　 診療（決定）による減少
                        JT02733 = JT02733x1 + JT02733x2 - JT02733x3                     '　 診療（決定）費用額(被保険者)
                        JT02734x1 = cm.Refer2("HENKT01", "H0084", wKey, "")             '　 診療（決定）件数(被扶養者)
                        JT02734x2 = cm.Refer2("HENKT01", "H0084", wKey2, "")            '　 診療（決定）による増加
                        JT02734x3 = cm.Refer2("HENKT01", "H0084", wKey1, "")            '　 診療（決定）による減少
                        JT02734 = JT02734x1 + JT02734x2 - JT02734x3                     '　 診療（決定）費用額(被扶養者)
                        ' This total combines H0081, H0082, H0083 and H0084 with the same sign
                        ' order as the other totals, and it is written to J0085.
                        JT02732 = JT02723 - JT02724 + JT02733 + JT02734                 '　 計
                        '(8)1件あたり日数
                        JT02743x1 = cm.Refer2("HENKT01", "H0091", wKey, "")             '　 診療（決定）費用額(被保険者)
                        JT02743x2 = cm.Refer2("HENKT01", "H0091", wKey2, "")            '　 診療（決定）による増加
                        JT02743x3 = cm.Refer2("HENKT01", "H0091", wKey1, "")            '　 診療（決定）による減少
                        JT02743 = JT02743x1 + JT02743x2 - JT02743x3                     '　 診療（決定）費用額(被保険者)
                        JT02744x1 = cm.Refer2("HENKT01", "H0092", wKey, "")             '　 診療（決定）費用額(被扶養者)
                        JT02744x2 = cm.Refer2("HENKT01", "H0092", wKey2, "")            '　 診療（決定）による増加
                        JT02744x3 = cm.Refer2("HENKT01", "H0092", wKey1, "")            '　 診療（決定）による減少
                        JT02744 = JT02744x1 + JT02744x2 - JT02744x3                     '　 診療（決定）費用額(被扶養者)
                        '(9)1件あたり点数
                        JT02753x1 = cm.Refer2("HENKT01", "H0093", wKey, "")             '　 診療（決定）費用額(被保険者)
                        JT02753x2 = cm.Refer2("HENKT01", "H0093", wKey2, "")            '　 診療（決定）による増加
                        JT02753x3 = cm.Refer2("HENKT01", "H0093", wKey1, "")            '　 診療（決定）による減少
                        JT02753 = JT02753x1 + JT02753x2 - JT02753x3                     '　 診療（決定）費用額(被保険者)
                        JT02754x1 = cm.Refer2("HENKT01", "H0094", wKey, "")             '　 診療（決定）費用額(被扶養者)
                        JT02754x2 = cm.Refer2("HENKT01", "H0094", wKey2, "")            '　 診療（決定）による増加
                        JT02754x3 = cm.Refer2("HENKT01", "H0094", wKey1, "")            '　 診療（決定）による減少
                        JT02754 = JT02754x1 + JT02754x2 - JT02754x3                     '　 診療（決定）費用額(被扶養者)
                        ' The four inputs here come from H0091 to H0094, and the total goes to
                        ' J0095.
                        JT02752 = JT02743 - JT02744 + JT02753 + JT02754                 '　 計
                        '(10)調剤被保険者1人あたり日数及び点数
                        JT02763x1 = cm.Refer2("HENKT01", "H0141", wKey, "")             '　 診療（決定）費用額(被保険者)
                        JT02763x2 = cm.Refer2("HENKT01", "H0141", wKey2, "")            '　 診療（決定）による増加
                        JT02763x3 = cm.Refer2("HENKT01", "H0141", wKey1, "")            '　 診療（決定）による減少
                        JT02763 = JT02763x1 + JT02763x2 - JT02763x3                     '　 診療（決定）費用額(被保険者)
                        JT02764x1 = cm.Refer2("HENKT01", "H0142", wKey, "")             '　 診療（決定）費用額(被扶養者)
                        JT02764x2 = cm.Refer2("HENKT01", "H0142", wKey2, "")            '　 診療（決定）による増加
                        JT02764x3 = cm.Refer2("HENKT01", "H0142", wKey1, "")            '　 診療（決定）による減少
                        JT02764 = JT02764x1 + JT02764x2 - JT02764x3                     '　 診療（決定）費用額(被扶養者)
                        JT02773x1 = cm.Refer2("HENKT01", "H0143", wKey, "")             '　 診療（決定）費用額(被保険者)
                        JT02773x2 = cm.Refer2("HENKT01", "H0143", wKey2, "")            '　 診療（決定）による増加
                        JT02773x3 = cm.Refer2("HENKT01", "H0143", wKey1, "")            '　 診療（決定）による減少
                        JT02773 = JT02773x1 + JT02773x2 - JT02773x3                     '　 診療（決定）費用額(被保険者)
                        JT02774x1 = cm.Refer2("HENKT01", "H0144", wKey, "")             '　 診療（決定）費用額(被扶養者)
                        JT02774x2 = cm.Refer2("HENKT01", "H0144", wKey2, "")            '　 診療（決定）による増加
                        JT02774x3 = cm.Refer2("HENKT01", "H0144", wKey1, "")            '　 診療（決定）による減少
                        JT02774 = JT02774x1 + JT02774x2 - JT02774x3                     '　 診療（決定）費用額(被扶養者)
                        ' This total draws on H0141 to H0144 and is written to J0145.
                        JT02775 = JT02763 - JT02764 + JT02773 + JT02774                 '　 計

                        '--------------------------------------------------------
                        ' 更新処理
                        '--------------------------------------------------------
                        w11 = "update JISKT02 set "
                        ' Every value is joined into the SQL as its default string form, and the
                        ' UPDATE sets the averages, the raw +13 values and the adjusted figures in
                        ' one statement.
                        w11 = w11 & " J0005 = " & w02x1                  't/被保険者数（被保険者数）
                        w11 = w11 & ",J0015 = " & w02x2                  ' /対象となる被保険者数（対象となる被保険者数）
                        w11 = w11 & ",J0121 = " & w02x3                  ' 確定(点)
                        w11 = w11 & ",J0122 = " & w02x4                  ' 確定/一般(医科)(点)
                        w11 = w11 & ",J0123 = " & w02x5                  ' 確定/高額(医科)(点)
                        w11 = w11 & ",J0124 = " & w02x6                  ' 確定/インプラント(医科)(点)
                        w11 = w11 & ",J0295 = " & w02x7                  ' 確定/注射量(点)

                        ' These columns take the month +13 values straight from the lookups, each
                        ' beside the averaged column of the same H source.
                        w11 = w11 & ",J0004 = " & JT0253               'JIST02-8 （０５３）　対象者数（人）
                        w11 = w11 & ",J0014 = " & JT02563              'JIST02-8 （０５６）　対象者数のうち, 受診者数(人)
                        w11 = w11 & ",J0101 = " & JT02573              'JIST02-8 （０５７）　状況/確定(日)
                        w11 = w11 & ",J0105 = " & JT02583              'JIST02-8 （０５８）　状況/一般(医科)(日)
                        w11 = w11 & ",J0102 = " & JT02593              'JIST02-8 （０５９）　状況/高額(医科)(日)
                        w11 = w11 & ",J0103 = " & JT02603              'JIST02-8 （０６０）　状況/インプラント(医科)(日)
                        w11 = w11 & ",J0294 = " & JT02613              'JIST02-8 （０６１）　状況/注射量(医科)(日)

                        ' From here on, each J column takes the adjusted +13/+2/+1 figure for the
                        ' matching H column. The J0065, J0075, J0085, J0095 and J0145 columns take
                        ' the combined totals.
                        w11 = w11 & ",J0061 = " & JT02643              'JIST02-8 （０６４）　　計(被保険者)(金額円)
                        w11 = w11 & ",J0062 = " & JT02653              'JIST02-8 （０６５）　　　診療（決定）費用額(被保険者)
                        w11 = w11 & ",J0063 = " & JT02663              'JIST02-8 （０６６）　　　診療（決定）費用額(被扶養者)
                        w11 = w11 & ",J0064 = " & JT02673              'JIST02-8 （０６７）　　　査定減
                        w11 = w11 & ",J0065 = " & JT02672              'JIST02-8 （０６８）　　　計
                        w11 = w11 & ",J0071 = " & JT02683              'JIST02-8 （０６９）　診療（決定）費用額(被保険者)
                        w11 = w11 & ",J0072 = " & JT02693              'JIST02-8 （０７０）　診療（決定）費用額(被保険者)
                        w11 = w11 & ",J0073 = " & JT02703              'JIST02-8 （０７１）　査定減
                        w11 = w11 & ",J0074 = " & JT02713              'JIST02-8 （０７２）　診療（決定）費用額(被保険者)
                        w11 = w11 & ",J0075 = " & JT02712              'JIST02-8 （０７３）　計
                        w11 = w11 & ",J0081 = " & JT02723              'JIST02-8 （０７４）　診療（決定）費用額(被保険者)
                        w11 = w11 & ",J0082 = " & JT02724              'JIST02-8 （０７５）　診療（決定）費用額(被扶養者)
                        w11 = w11 & ",J0083 = " & JT02733              'JIST02-8 （０７６）　診療（決定）件数(被保険者)
                        w11 = w11 & ",J0084 = " & JT02734              'JIST02-8 （０７７）　診療（決定）件数(被扶養者)
                        w11 = w11 & ",J0085 = " & JT02732              'JIST02-8 （０７８）　計
                        w11 = w11 & ",J0091 = " & JT02743              'JIST02-8 （０７９）　診療（決定）費用額(被保険者)
                        w11 = w11 & ",J0092 = " & JT02744              'JIST02-8 （０８０）　診療（決定）費用額(被扶養者)
                        w11 = w11 & ",J0093 = " & JT02753              'JIST02-8 （０８１）　診療（決定）費用額(被保険者)
                        w11 = w11 & ",J0094 = " & JT02754              'JIST02-8 （０８２）　診療（決定）費用額(被扶養者)
                        w11 = w11 & ",J0095 = " & JT02752              'JIST02-8 （０８３）　計
                        w11 = w11 & ",J0141 = " & JT02763              'JIST02-8 （０８９）　診療（決定）費用額(被保険者)
                        w11 = w11 & ",J0142 = " & JT02764              'JIST02-8 （０９０）　診療（決定）費用額(被扶養者)
                        w11 = w11 & ",J0143 = " & JT02773              'JIST02-8 （０９１）　診療（決定）費用額(被保険者)
                        w11 = w11 & ",J0144 = " & JT02774              'JIST02-8 （０９２）　診療（決定）費用額(被扶養者)
                        w11 = w11 & ",J0145 = " & JT02775              'JIST02-8 （０９３）　計

                        ' PKSEQ comes from the outer reader's current row, so each UPDATE changes
                        ' only the row that was just aggregated.
                        w11 = w11 & " where PKSEQ = " & OdbcDR1("PKSEQ")
                        w11 = w11 & ";"

                        ' The update runs while OdbcDR1 is still reading JISKT02, within the
                        ' transaction opened at the start.
                        db.ExecuteSql(w11, -1)

                    End If

                    ' The inner reader is released after each outer row, whether or not it
                    ' returned data, so a fresh reader is opened for the next row.
                    OdbcDR2.Dispose()

                End While
            End If

            ' The commit happens only after every selected row has been processed, so a failure on
            ' any row leaves none of this call's updates committed by this method.
            db.CommitTransaction()
            rtn = True

        Catch ex As Exception
            ' A rollback is attempted only when ConFlg is set.
            If ConFlg Then
                db.RollbackTransaction()
            End If
            ' The method name is added to the front of the message, and the original exception is
            ' kept as InnerException. Because every failure is rethrown, callers get either True
            ' or an exception, never False.
            Throw New Exception("JT02集8 " & ex.Message, ex)
        Finally
            ' The outer reader is released here on both success and failure. The inner reader is
            ' released inside the loop and again here in case a row failed while it was open.
            If OdbcDR2 IsNot Nothing Then
                OdbcDR2.Dispose()
            End If
            If OdbcDR1 IsNot Nothing Then
                OdbcDR1.Dispose()
            End If
        End Try

        ' This can only be reached after the commit, when rtn has been set to True.
        Return rtn

    End Function

#End Region

End Class
