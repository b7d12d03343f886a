' Recomputes figures in HENKT02 rows from the monthly rows of HENKT01, all inside one database
' transaction. HT02集6 picks HENKT02 rows for the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' narrowed either to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or to the HCD values whose 保険者マスタ row has SEL
' = 1. For each picked row it averages seven HENKT01 columns over the row's STUKI to ETUKI span,
' copies point values from the month nine months after NENDO, and builds many items as two month
' values added and a third subtracted. It writes every result back to the same HENKT02 row by
' PKSEQ and commits only after the whole loop finishes, rolling back on error when ConFlg is set.
Option Explicit On
Imports System
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI.HtmlControls

Partial Public Class ClsSum
    '-----------------------------------------------------------------------
    'HT02 NENDO,TCD,HCDをキーに集計
    Function HT02集6(gikbn1 As Integer) As Boolean

        ' sSql1 first holds the select that drives the loop, then is reused inside the loop for
        ' each update statement.
        Dim sSql1 As String
        Dim sSql2 As String
        ' Both readers are declared outside the Try and start as Nothing so the Finally block can
        ' dispose whichever ones were opened, even when an error occurs before either query runs.
        Dim oraReader1 As OdbcDataReader = Nothing
        Dim oraReader2 As OdbcDataReader = Nothing
        ' Set to True only after the commit succeeds; because the Catch always rethrows, the
        ' function either returns True or throws.
        Dim RtnCod As Boolean = False
        sSql1 = ""
        sSql1 += "select * from HENKT02 as tb1"
        ' NENDO is compared as quoted text and TCD as a bare number, both taken from the shared
        ' fields and concatenated straight into the SQL.
        sSql1 += " where tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' between is inclusive, so HCD 300 and HCD 887 are both selected.
        sSql1 += " and tb1.HCD between 300 and 887"
        sSql1 += " and (("
        ' gikbn1 is written into the SQL as a literal, so the database picks the branch: with 0
        ' only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies, with 1 only rows flagged in 保険者マスタ
        ' qualify, and with any other value neither branch is true, no rows come back, and the
        ' function still commits and returns True.
        sSql1 += "" & gikbn1 & " = 0 "
        sSql1 += "and tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        sSql1 += ") or ("
        sSql1 += "" & gikbn1 & " = 1 "
        ' The subquery looks up the master row for the same TCD and HCD; when no master row exists
        ' it yields NULL, which does not equal 1, so that HENKT02 row is skipped.
        sSql1 += "and (select SEL from 保険者マスタ"
        sSql1 += " where TCD = tb1.TCD and HCD = tb1.HCD) = 1"
        sSql1 += "))"


        Try
            ' The transaction opens before the driving select, so every update made in the loop is
            ' committed or rolled back together.
            db.BeginTransaction()
            oraReader1 = db.ExecuteSql2(sSql1, -1)
            ' With no matching rows the loop is skipped and an empty transaction is committed.
            If oraReader1.HasRows Then
                While oraReader1.Read
                    '開始期間,終了期間から月数を取得
                    Dim iTUKISU As Integer = DateDiff("m", oraReader1("STUKI"), oraReader1("ETUKI")) + 1
                    ' iTUKISU counts both end months of the span: a start and end eleven months
                    ' apart give DateDiff 11, plus 1 makes 12, and this is the divisor for every
                    ' average below.
                    sSql2 = ""
                    sSql2 += "select"
                    sSql2 += " sum(H0004) as tb1_H0004"
                    sSql2 += ",sum(H0014) as tb1_H0014"
                    sSql2 += ",sum(H0101) as tb1_H0101"
                    sSql2 += ",sum(H0105) as tb1_H0105"
                    sSql2 += ",sum(H0102) as tb1_H0102"
                    sSql2 += ",sum(H0103) as tb1_H0103"
                    sSql2 += ",sum(H0294) as tb1_H0294"
                    '合計
                    sSql2 += " from HENKT01 as tb1"
                    ' The HENKT01 months summed are STUKI through ETUKI inclusive for the same TCD
                    ' and HCD, so each average is the sum divided by the months in the span, not
                    ' by the rows found; a month with no HENKT01 row lowers the average.
                    sSql2 += " where tb1.TUKI between '" & oraReader1("STUKI") & "' and '" & oraReader1("ETUKI") & "'"
                    sSql2 += " and tb1.TCD = " & oraReader1("TCD") & " and tb1.HCD = " & oraReader1("HCD")

                    ' TCD and HCD are both fixed by the where clause, so grouping by them yields
                    ' at most one row of sums.
                    sSql2 += " group by tb1.TCD , tb1.HCD;"
                    oraReader2 = db.ExecuteSql2(sSql2, -1)

                    ' When HENKT01 has no rows in the span, this HENKT02 row is left unchanged and
                    ' the loop moves on.
                    If oraReader2.HasRows Then
                        oraReader2.Read()
                        '対象期間の先月
                        Dim ZTUKI As DateTime = DateAdd("M", 1, oraReader1("NENDO"))
                        Dim ZZTUKI As DateTime = DateAdd("M", 2, oraReader1("NENDO"))
                        '対象期間の最終月
                        Dim SUMTUKI As DateTime = DateAdd("M", 9, oraReader1("NENDO"))
                        '平均
                        Dim RH0005 As Decimal = cm.Round(oraReader2("tb1_H0004") / iTUKISU, 0, 0) '被保険者数 = 会計別被保険者（公表）  
                        ' Each average is the span sum divided by iTUKISU and passed to cm.Round
                        ' with arguments 0, 0; for example a sum of 1200 over 12 months gives 100,
                        ' which is written to H0005.
                        Dim RH0015 As Decimal = cm.Round(oraReader2("tb1_H0014") / iTUKISU, 0, 0)    '被扶養者数 = 会計別被扶養者（公表）
                        Dim RH0121 As Decimal = cm.Round(oraReader2("tb1_H0101") / iTUKISU, 0, 0)    '65歳未満男性被保険者数
                        Dim RH0122 As Decimal = cm.Round(oraReader2("tb1_H0105") / iTUKISU, 0, 0)    '65歳未満女性被保険者数
                        Dim RH0123 As Decimal = cm.Round(oraReader2("tb1_H0102") / iTUKISU, 0, 0)    '65歳以上男性被保険者数　
                        Dim RH0124 As Decimal = cm.Round(oraReader2("tb1_H0103") / iTUKISU, 0, 0)    '65歳以上女性被保険者数
                        Dim RH0295 As Decimal = cm.Round(oraReader2("tb1_H0294") / iTUKISU, 0, 0)    '退職被保険者数
                        '期正
                        Dim H0004 As Decimal = Refer2("HENKT01", "H0004", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        ' The same seven columns that were averaged are also read as single values
                        ' from HENKT01 for month SUMTUKI, so the HENKT02 row receives both the
                        ' span average and the point value for each.
                        Dim H0014 As Decimal = Refer2("HENKT01", "H0014", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0101 As Decimal = Refer2("HENKT01", "H0101", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0105 As Decimal = Refer2("HENKT01", "H0105", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0102 As Decimal = Refer2("HENKT01", "H0102", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0103 As Decimal = Refer2("HENKT01", "H0103", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0294 As Decimal = Refer2("HENKT01", "H0294", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        '１経常利益(2月)
                        Dim H0061_Z1GETU As Decimal = Refer2("HENKT01", "H0061", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        ' Every item from here on takes three lookups of one HENKT01 column for
                        ' the same TCD and HCD: the SUMTUKI month, the ZZTUKI month and the ZTUKI
                        ' month, with each date turned into text by string concatenation before it
                        ' is placed in the where clause.
                        Dim H0061_ZZGETU As Decimal = Refer2("HENKT01", "H0061", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0061_ZZZGETU As Decimal = Refer2("HENKT01", "H0061", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        ' The derived value is SUMTUKI plus ZZTUKI minus ZTUKI; for example 50, 30
                        ' and 10 give 50 + 30 - 10 = 70.
                        Dim H0061_KS As Decimal = H0061_Z1GETU + H0061_ZZGETU - H0061_ZZZGETU
                        '２繰越不足額(2月)
                        Dim H0062_Z1GETU As Decimal = Refer2("HENKT01", "H0062", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0062_ZZGETU As Decimal = Refer2("HENKT01", "H0062", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0062_ZZZGETU As Decimal = Refer2("HENKT01", "H0062", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0062_KS As Decimal = H0062_Z1GETU + H0062_ZZGETU - H0062_ZZZGETU
                        '３財政調整基金積立額(2月)
                        Dim H0063_Z1GETU As Decimal = Refer2("HENKT01", "H0063", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0063_ZZGETU As Decimal = Refer2("HENKT01", "H0063", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0063_ZZZGETU As Decimal = Refer2("HENKT01", "H0063", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0063_KS As Decimal = H0063_Z1GETU + H0063_ZZGETU - H0063_ZZZGETU
                        '４繰入金合計額(2月)
                        Dim H0064_Z1GETU As Decimal = Refer2("HENKT01", "H0064", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0064_ZZGETU As Decimal = Refer2("HENKT01", "H0064", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0064_ZZZGETU As Decimal = Refer2("HENKT01", "H0064", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0064_KS As Decimal = H0064_Z1GETU + H0064_ZZGETU - H0064_ZZZGETU
                        Dim H0065 As Decimal = 0
                        ' H0065 is built only from the H0061, H0062 and H0063 results as first
                        ' minus second plus third; for example 70, 20 and 5 give 55, and H0064_KS
                        ' is stored on its own rather than entering this total.
                        H0065 += H0061_KS - H0062_KS + H0063_KS
                        '５保険給付費－医療給付費(2月)
                        Dim H0071_Z1GETU As Decimal = Refer2("HENKT01", "H0071", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0071_ZZGETU As Decimal = Refer2("HENKT01", "H0071", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0071_ZZZGETU As Decimal = Refer2("HENKT01", "H0071", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        ' Same three-month pattern as above, applied to H0071 and each following
                        ' column up to H0074.
                        Dim H0071_KS As Decimal = H0071_Z1GETU + H0071_ZZGETU - H0071_ZZZGETU
                        '６保険給付費－医療給付費(2月)
                        Dim H0072_Z1GETU As Decimal = Refer2("HENKT01", "H0072", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0072_ZZGETU As Decimal = Refer2("HENKT01", "H0072", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0072_ZZZGETU As Decimal = Refer2("HENKT01", "H0072", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0072_KS As Decimal = H0072_Z1GETU + H0072_ZZGETU - H0072_ZZZGETU
                        '７高額療養費－高額療養費(2月)
                        Dim H0073_Z1GETU As Decimal = Refer2("HENKT01", "H0073", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0073_ZZGETU As Decimal = Refer2("HENKT01", "H0073", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0073_ZZZGETU As Decimal = Refer2("HENKT01", "H0073", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0073_KS As Decimal = H0073_Z1GETU + H0073_ZZGETU - H0073_ZZZGETU
                        '８高額療養費－高額介護合算療養費(2月)
                        Dim H0074_Z1GETU As Decimal = Refer2("HENKT01", "H0074", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0074_ZZGETU As Decimal = Refer2("HENKT01", "H0074", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0074_ZZZGETU As Decimal = Refer2("HENKT01", "H0074", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0074_KS As Decimal = H0074_Z1GETU + H0074_ZZGETU - H0074_ZZZGETU
                        Dim H0075 As Decimal = 0
                        ' H0075 combines only H0071_KS minus H0072_KS plus H0073_KS; H0074_KS is
                        ' written separately and does not enter this total.
                        H0075 += H0071_KS - H0072_KS + H0073_KS
                        '１0出産育児一時金(2月)
                        Dim H0081_Z1GETU As Decimal = Refer2("HENKT01", "H0081", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0081_ZZGETU As Decimal = Refer2("HENKT01", "H0081", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0081_ZZZGETU As Decimal = Refer2("HENKT01", "H0081", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        ' Same three-month pattern, applied in turn to H0081 through H0084.
                        Dim H0081_KS As Decimal = H0081_Z1GETU + H0081_ZZGETU - H0081_ZZZGETU
                        '１１審査支払手数料(2月)
                        Dim H0082_Z1GETU As Decimal = Refer2("HENKT01", "H0082", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0082_ZZGETU As Decimal = Refer2("HENKT01", "H0082", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0082_ZZZGETU As Decimal = Refer2("HENKT01", "H0082", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0082_KS As Decimal = H0082_Z1GETU + H0082_ZZGETU - H0082_ZZZGETU
                        '１２財政安定化基金拠出金(2月)
                        Dim H0083_Z1GETU As Decimal = Refer2("HENKT01", "H0083", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0083_ZZGETU As Decimal = Refer2("HENKT01", "H0083", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0083_ZZZGETU As Decimal = Refer2("HENKT01", "H0083", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0083_KS As Decimal = H0083_Z1GETU + H0083_ZZGETU - H0083_ZZZGETU
                        '１３保健事業費(2月)
                        Dim H0084_Z1GETU As Decimal = Refer2("HENKT01", "H0084", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0084_ZZGETU As Decimal = Refer2("HENKT01", "H0084", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0084_ZZZGETU As Decimal = Refer2("HENKT01", "H0084", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0084_KS As Decimal = H0084_Z1GETU + H0084_ZZGETU - H0084_ZZZGETU
                        '１４給付費等の合計額(2月)
                        Dim H0085 As Decimal = 0
                        ' H0085 is H0081_KS minus H0082_KS plus H0083_KS; H0084_KS is stored
                        ' separately and not included.
                        H0085 += H0081_KS - H0082_KS + H0083_KS
                        '１５総務費(2月)
                        Dim H0091_Z1GETU As Decimal = Refer2("HENKT01", "H0091", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0091_ZZGETU As Decimal = Refer2("HENKT01", "H0091", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0091_ZZZGETU As Decimal = Refer2("HENKT01", "H0091", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        ' Same three-month pattern, applied in turn to H0091 through H0094.
                        Dim H0091_KS As Decimal = H0091_Z1GETU + H0091_ZZGETU - H0091_ZZZGETU
                        '１６前期高齢者納付金・後期高齢者支援金等(2月)
                        Dim H0092_Z1GETU As Decimal = Refer2("HENKT01", "H0092", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0092_ZZGETU As Decimal = Refer2("HENKT01", "H0092", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0092_ZZZGETU As Decimal = Refer2("HENKT01", "H0092", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0092_KS As Decimal = H0092_Z1GETU + H0092_ZZGETU - H0092_ZZZGETU
                        '１７介護納付金(2月)
                        Dim H0093_Z1GETU As Decimal = Refer2("HENKT01", "H0093", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0093_ZZGETU As Decimal = Refer2("HENKT01", "H0093", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0093_ZZZGETU As Decimal = Refer2("HENKT01", "H0093", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0093_KS As Decimal = H0093_Z1GETU + H0093_ZZGETU - H0093_ZZZGETU
                        '１８その他業務経費(2月)
                        Dim H0094_Z1GETU As Decimal = Refer2("HENKT01", "H0094", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0094_ZZGETU As Decimal = Refer2("HENKT01", "H0094", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0094_ZZZGETU As Decimal = Refer2("HENKT01", "H0094", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0094_KS As Decimal = H0094_Z1GETU + H0094_ZZGETU - H0094_ZZZGETU
                        Dim H0095 As Decimal = 0
                        ' H0095 is H0091_KS minus H0092_KS plus H0093_KS; H0094_KS is written on
                        ' its own.
                        H0095 += H0091_KS - H0092_KS + H0093_KS
                        '１４１借入金(2月)
                        Dim H0141_Z1GETU As Decimal = Refer2("HENKT01", "H0141", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0141_ZZGETU As Decimal = Refer2("HENKT01", "H0141", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0141_ZZZGETU As Decimal = Refer2("HENKT01", "H0141", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        ' Same three-month pattern, applied in turn to H0141 through H0144.
                        Dim H0141_KS As Decimal = H0141_Z1GETU + H0141_ZZGETU - H0141_ZZZGETU
                        '１４２保険料(税)によるもの(2月)
                        Dim H0142_Z1GETU As Decimal = Refer2("HENKT01", "H0142", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0142_ZZGETU As Decimal = Refer2("HENKT01", "H0142", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0142_ZZZGETU As Decimal = Refer2("HENKT01", "H0142", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0142_KS As Decimal = H0142_Z1GETU + H0142_ZZGETU - H0142_ZZZGETU
                        '１４３国庫支出金補助金によるもの(2月)
                        Dim H0143_Z1GETU As Decimal = Refer2("HENKT01", "H0143", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0143_ZZGETU As Decimal = Refer2("HENKT01", "H0143", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0143_ZZZGETU As Decimal = Refer2("HENKT01", "H0143", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0143_KS As Decimal = H0143_Z1GETU + H0143_ZZGETU - H0143_ZZZGETU
                        '１４４その他収入(2月)
                        Dim H0144_Z1GETU As Decimal = Refer2("HENKT01", "H0144", "TUKI ='" & SUMTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0144_ZZGETU As Decimal = Refer2("HENKT01", "H0144", "TUKI ='" & ZZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0144_ZZZGETU As Decimal = Refer2("HENKT01", "H0144", "TUKI ='" & ZTUKI & "' and TCD = " & oraReader1("TCD") & " and HCD =" & oraReader1("HCD"), "")
                        Dim H0144_KS As Decimal = H0144_Z1GETU + H0144_ZZGETU - H0144_ZZZGETU
                        Dim H0145 As Decimal = 0
                        ' H0145 is H0141_KS minus H0142_KS plus H0143_KS; H0144_KS is written on
                        ' its own.
                        H0145 += H0141_KS - H0142_KS + H0143_KS
                        ' The driving select has already run and its rows are read from
                        ' oraReader1, so overwriting sSql1 here does not affect the loop.
                        sSql1 = "update HENKT02 set "
                        ' The rounded span averages go to their own columns: H0004 to H0005, H0014
                        ' to H0015, H0101 to H0121, H0105 to H0122, H0102 to H0123, H0103 to H0124
                        ' and H0294 to H0295.
                        sSql1 += " H0005 = " & RH0005
                        sSql1 += ",H0015 = " & RH0015
                        sSql1 += ",H0121 = " & RH0121
                        sSql1 += ",H0122 = " & RH0122
                        sSql1 += ",H0123 = " & RH0123
                        sSql1 += ",H0124 = " & RH0124
                        sSql1 += ",H0295 = " & RH0295

                        ' The SUMTUKI point values are written to the same-named columns of
                        ' HENKT02, followed by each three-month result and the five subtotals.
                        sSql1 += ",H0004 = " & H0004
                        sSql1 += ",H0014 = " & H0014
                        sSql1 += ",H0101 = " & H0101
                        sSql1 += ",H0105 = " & H0105
                        sSql1 += ",H0102 = " & H0102
                        sSql1 += ",H0103 = " & H0103
                        sSql1 += ",H0294 = " & H0294
                        sSql1 += ",H0061 = " & H0061_KS
                        sSql1 += ",H0062 = " & H0062_KS
                        sSql1 += ",H0063 = " & H0063_KS
                        sSql1 += ",H0064 = " & H0064_KS
                        sSql1 += ",H0065 = " & H0065
                        sSql1 += ",H0071 = " & H0071_KS
                        sSql1 += ",H0072 = " & H0072_KS
                        sSql1 += ",H0073 = " & H0073_KS
                        sSql1 += ",H0074 = " & H0074_KS
                        sSql1 += ",H0075 = " & H0075
                        sSql1 += ",H0081 = " & H0081_KS
                        sSql1 += ",H0082 = " & H0082_KS
                        sSql1 += ",H0083 = " & H0083_KS
                        sSql1 += ",H0084 = " & H0084_KS
                        sSql1 += ",H0085 = " & H0085
                        sSql1 += ",H0091 = " & H0091_KS
                        sSql1 += ",H0092 = " & H0092_KS
                        sSql1 += ",H0093 = " & H0093_KS
                        sSql1 += ",H0094 = " & H0094_KS
                        sSql1 += ",H0095 = " & H0095
                        sSql1 += ",H0141 = " & H0141_KS
                        sSql1 += ",H0142 = " & H0142_KS
                        sSql1 += ",H0143 = " & H0143_KS
                        sSql1 += ",H0144 = " & H0144_KS
                        sSql1 += ",H0145 = " & H0145
                        ' PKSEQ from the current reader row limits the update to exactly the
                        ' HENKT02 row being processed.
                        sSql1 += " where PKSEQ = " & oraReader1("PKSEQ")
                        sSql1 += ";"
                        ' ExecuteSql is used because the update returns no rows; it runs inside
                        ' the transaction opened before the loop.
                        db.ExecuteSql(sSql1, -1)
                    End If
                    ' The sums reader is disposed on each pass, before the next iteration opens a
                    ' new one for the next HENKT02 row.
                    oraReader2.Dispose()
                End While
            End If
            ' The commit comes only after every row has been updated, so an error on any row
            ' prevents all of them from being committed.
            db.CommitTransaction()
            RtnCod = True
        Catch ex As Exception
            ' Rollback runs only when ConFlg is true.
            If ConFlg Then
                db.RollbackTransaction()
            End If
            ' The error is rethrown with the function name as a prefix and the original exception
            ' kept as its inner exception, so callers can see where it came from.
            Throw New Exception("HT02集6 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whatever the outcome; oraReader2 may already have been
            ' disposed inside the loop.
            If oraReader1 IsNot Nothing Then oraReader1.Dispose()
            If oraReader2 IsNot Nothing Then oraReader2.Dispose()
        End Try
        ' Reached only without an exception, so the value returned here is True.
        Return RtnCod
    End Function

End Class
