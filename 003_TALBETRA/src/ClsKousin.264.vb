' Recomputes derived totals on the DIV 3 rows of JISY07011 for the current NENDO and TCD, one row
' at a time. J060111更51 builds a SELECT whose filter depends on gikbn1 and reads each matching
' row. For each row it fetches facility amounts from JISY08K7 through Refer2, keyed by the row's
' NENDO, TCD and HCD plus a KBN code, and adds up nine-item groups of the row's own columns. It
' then writes the results back with an UPDATE keyed by PKSEQ. Some totals also add a value read
' from the DIV 4 row of the same NENDO, TCD and HCD, so the results depend on what that row holds
' when this runs.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every selected row has been updated, including when nothing matches.
    ''' gikbn1 chooses the scope: 0 limits the work to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 covers
    ''' every HCD flagged with SEL = 1 in 保険者マスタ. Any other value selects no rows. Any failure is
    ''' raised as an exception rather than returned as False.
    ''' </summary>
    Public Function J060111更51(ByVal gikbn1 As Integer) As Boolean
        ' Set to True only after the loop finishes. Every error path throws, so a caller sees
        ' either True or an exception.
        Dim returnCode As Boolean = False

        ' Declared outside the Try so that the Finally block can dispose the reader whatever
        ' happens inside.
        Dim DR1 As OdbcDataReader = Nothing

        'SQL文の設定ここから
        Dim strSQL1 As String = "select "
        ' PKSEQ is carried through only to build the WHERE clause of the UPDATE, so each row is
        ' written back to exactly the record it was read from.
        strSQL1 += " tb1.PKSEQ as tb1_PKSEQ"
        ' NENDO, TCD and HCD key every Refer2 lookup in the loop. DIV and CHKKEY are echoed back
        ' unchanged in the UPDATE.
        strSQL1 += ",tb1.NENDO as tb1_NENDO" 'Ｙ年度
        strSQL1 += ",tb1.TUKI as tb1_TUKI" 'Ｙ月
        strSQL1 += ",tb1.TCD as tb1_TCD" '0:共通項目 1:投資ファンド個別項目
        strSQL1 += ",tb1.HCD as tb1_HCD" '組合(投資Ｆ)ｺｰﾄﾞ
        strSQL1 += ",tb1.DIV as tb1_DIV" 'データ区分
        strSQL1 += ",tb1.CHKKEY as tb1_CHKKEY" '0:チェック有り、１：該当データ無し


        '次長記入欄('10/01/20)
        strSQL1 += ",tb1.J1021 as tb1_J1021" '2025年予算案（当年）＜１＞_国民健康保険組合の掛金
        strSQL1 += ",tb1.J1031 as tb1_J1031" '2025年予算案（当年）＜２＞_後期高齢者支援金
        '様式3-5l   (('20211001追加　パラメーターJ0011～J0031を削除し、J1201～J1631を追加）
        strSQL1 += ",tb1.J100101 as tb1_J100101" '2024年度決算見込(前年度）＜１＞_一般保険料収入 (前年度）
        strSQL1 += ",tb1.J100102 as tb1_J100102" '2024年度決算見込(前年度）＜２＞_その他保険料 (前年度）
        strSQL1 += ",tb1.J100103 as tb1_J100103" '2024年度決算見込(前年度）＜３＞_その他経常収入 (前年度）
        strSQL1 += ",tb1.J100104 as tb1_J100104" '2024年度決算見込(前年度）＜４＞_一般保険料収入 (前年度）
        strSQL1 += ",tb1.J100105 as tb1_J100105" '2024年度決算見込(前年度）＜５＞_その他保険料 (前年度）
        strSQL1 += ",tb1.J100106 as tb1_J100106" '2024年度決算見込(前年度）＜６＞_その他経常費用 (前年度）
        strSQL1 += ",tb1.J100107 as tb1_J100107" '2024年度決算見込(前年度）＜７＞_保険給付費 (前年度）
        strSQL1 += ",tb1.J100108 as tb1_J100108" '2024年度決算見込(前年度）＜８＞_その他経常費用 (前年度）
        strSQL1 += ",tb1.J100109 as tb1_J100109" '2024年度決算見込(前年度）＜９＞_その他保険金等 (前年度）
        strSQL1 += ",tb1.J100201 as tb1_J100201" '2024年度決算見込（当年）（上半期分＜１＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J100202 as tb1_J100202" '2024年度決算見込（当年）（上半期分＜２＞_その他保険料 (当年）
        strSQL1 += ",tb1.J100203 as tb1_J100203" '2024年度決算見込（当年）（上半期分＜３＞_その他経常収入 (当年）
        strSQL1 += ",tb1.J100204 as tb1_J100204" '2024年度決算見込（当年）（上半期分＜４＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J100205 as tb1_J100205" '2024年度決算見込（当年）（上半期分＜５＞_その他保険料 (当年）
        strSQL1 += ",tb1.J100206 as tb1_J100206" '2024年度決算見込（当年）（上半期分＜６＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J100207 as tb1_J100207" '2024年度決算見込（当年）（上半期分＜７＞_保険給付費 (当年）
        strSQL1 += ",tb1.J100208 as tb1_J100208" '2024年度決算見込（当年）（上半期分＜８＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J100209 as tb1_J100209" '2024年度決算見込（当年）（上半期分＜９＞_その他保険金等 (当年）
        strSQL1 += ",tb1.J100301 as tb1_J100301" '2024年度決算見込（当年）（下半期分＜１＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J100302 as tb1_J100302" '2024年度決算見込（当年）（下半期分＜２＞_その他保険料 (当年）
        strSQL1 += ",tb1.J100303 as tb1_J100303" '2024年度決算見込（当年）（下半期分＜３＞_その他経常収入 (当年）
        strSQL1 += ",tb1.J100304 as tb1_J100304" '2024年度決算見込（当年）（下半期分＜４＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J100305 as tb1_J100305" '2024年度決算見込（当年）（下半期分＜５＞_その他保険料 (当年）
        strSQL1 += ",tb1.J100306 as tb1_J100306" '2024年度決算見込（当年）（下半期分＜６＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J100307 as tb1_J100307" '2024年度決算見込（当年）（下半期分＜７＞_保険給付費 (当年）
        strSQL1 += ",tb1.J100308 as tb1_J100308" '2024年度決算見込（当年）（下半期分＜８＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J100309 as tb1_J100309" '2024年度決算見込（当年）（下半期分＜９＞_その他保険金等 (当年）
        strSQL1 += ",tb1.J100401 as tb1_J100401" '2024年度決算見込（前年度）（今回修正）＜１＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J100402 as tb1_J100402" '2024年度決算見込（前年度）（今回修正）＜２＞_その他保険料 (当年）
        strSQL1 += ",tb1.J100403 as tb1_J100403" '2024年度決算見込（前年度）（今回修正）＜３＞_その他経常収入 (当年）
        strSQL1 += ",tb1.J100404 as tb1_J100404" '2024年度決算見込（前年度）（今回修正）＜４＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J100405 as tb1_J100405" '2024年度決算見込（前年度）（今回修正）＜５＞_その他保険料 (当年）
        strSQL1 += ",tb1.J100406 as tb1_J100406" '2024年度決算見込（前年度）（今回修正）＜６＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J100407 as tb1_J100407" '2024年度決算見込（前年度）（今回修正）＜７＞_保険給付費 (当年）
        strSQL1 += ",tb1.J100408 as tb1_J100408" '2024年度決算見込（前年度）（今回修正）＜８＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J100409 as tb1_J100409" '2024年度決算見込（前年度）（今回修正）＜９＞_その他保険金等 (当年）
        strSQL1 += ",tb1.J104001 as tb1_J104001" '2025年度予算案 （当年度）＜１＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J104002 as tb1_J104002" '2025年度予算案 （当年度）＜２＞_その他保険料 (当年）
        strSQL1 += ",tb1.J104003 as tb1_J104003" '2025年度予算案 （当年度）＜３＞_その他経常収入 (当年）
        strSQL1 += ",tb1.J104004 as tb1_J104004" '2025年度予算案 （当年度）＜４＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J104005 as tb1_J104005" '2025年度予算案 （当年度）＜５＞_その他保険料 (当年）
        strSQL1 += ",tb1.J104006 as tb1_J104006" '2025年度予算案 （当年度）＜６＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J104007 as tb1_J104007" '2025年度予算案 （当年度）＜７＞_保険給付費 (当年）
        strSQL1 += ",tb1.J104008 as tb1_J104008" '2025年度予算案 （当年度）＜８＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J104009 as tb1_J104009" '2025年度予算案 （当年度）＜９＞_その他保険金等 (当年）
        ' These nine columns are added into J1041_d, which becomes J1201 and is one term of J1211.
        strSQL1 += ",tb1.J104101 as tb1_J104101" '2025年度予算案 （当年度）上半期＜１＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J104102 as tb1_J104102" '2025年度予算案 （当年度）上半期＜２＞_その他保険料 (当年）
        strSQL1 += ",tb1.J104103 as tb1_J104103" '2025年度予算案 （当年度）上半期＜３＞_その他経常収入 (当年）
        strSQL1 += ",tb1.J104104 as tb1_J104104" '2025年度予算案 （当年度）上半期＜４＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J104105 as tb1_J104105" '2025年度予算案 （当年度）上半期＜５＞_その他保険料 (当年）
        strSQL1 += ",tb1.J104106 as tb1_J104106" '2025年度予算案 （当年度）上半期＜６＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J104107 as tb1_J104107" '2025年度予算案 （当年度）上半期＜７＞_保険給付費 (当年）
        strSQL1 += ",tb1.J104108 as tb1_J104108" '2025年度予算案 （当年度）上半期＜８＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J104109 as tb1_J104109" '2025年度予算案 （当年度）上半期＜９＞_その他保険金等 (当年）
        strSQL1 += ",tb1.J104401 as tb1_J104401" '2025年度予算案 （当年度）（今回修正）＜１＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J104402 as tb1_J104402" '2025年度予算案 （当年度）（今回修正）＜２＞_その他保険料 (当年）
        strSQL1 += ",tb1.J104403 as tb1_J104403" '2025年度予算案 （当年度）（今回修正）＜３＞_その他経常収入 (当年）
        strSQL1 += ",tb1.J104404 as tb1_J104404" '2025年度予算案 （当年度）（今回修正）＜４＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J104405 as tb1_J104405" '2025年度予算案 （当年度）（今回修正）＜５＞_その他保険料 (当年）
        strSQL1 += ",tb1.J104406 as tb1_J104406" '2025年度予算案 （当年度）（今回修正）＜６＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J104407 as tb1_J104407" '2025年度予算案 （当年度）（今回修正）＜７＞_保険給付費 (当年）
        strSQL1 += ",tb1.J104408 as tb1_J104408" '2025年度予算案 （当年度）（今回修正）＜８＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J104409 as tb1_J104409" '2025年度予算案 （当年度）（今回修正）＜９＞_その他保険金等 (当年）
        ' These nine columns are added into J1045_d, which becomes J1205 and is one term of J1215.
        strSQL1 += ",tb1.J104501 as tb1_J104501" '2025年度予算案 （当年度）下半期＜１＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J104502 as tb1_J104502" '2025年度予算案 （当年度）下半期＜２＞_その他保険料 (当年）
        strSQL1 += ",tb1.J104503 as tb1_J104503" '2025年度予算案 （当年度）下半期＜３＞_その他経常収入 (当年）
        strSQL1 += ",tb1.J104504 as tb1_J104504" '2025年度予算案 （当年度）下半期＜４＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J104505 as tb1_J104505" '2025年度予算案 （当年度）下半期＜５＞_その他保険料 (当年）
        strSQL1 += ",tb1.J104506 as tb1_J104506" '2025年度予算案 （当年度）下半期＜６＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J104507 as tb1_J104507" '2025年度予算案 （当年度）下半期＜７＞_保険給付費 (当年）
        strSQL1 += ",tb1.J104508 as tb1_J104508" '2025年度予算案 （当年度）下半期＜８＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J104509 as tb1_J104509" '2025年度予算案 （当年度）下半期＜９＞_その他保険金等 (当年）
        ' The J1201 to J1331 block is computed output. It is overwritten for every row the loop
        ' processes.
        strSQL1 += ",tb1.J1201 as tb1_J1201"
        strSQL1 += ",tb1.J1205 as tb1_J1205"
        strSQL1 += ",tb1.J1211 as tb1_J1211"
        strSQL1 += ",tb1.J1215 as tb1_J1215"
        strSQL1 += ",tb1.J1321 as tb1_J1321"
        strSQL1 += ",tb1.J1331 as tb1_J1331"
        ' Inputs for the KBN 7112 section: these nine are added into J1341_d, which feeds J1501
        ' and J1511.
        strSQL1 += ",tb1.J134101 as tb1_J134101" '2024年度決算見込（上半期分(年前度1))＜１＞_一般保険料収入
        strSQL1 += ",tb1.J134102 as tb1_J134102" '2024年度決算見込（上半期分(年前度1))＜２＞_その他保険料
        strSQL1 += ",tb1.J134103 as tb1_J134103" '2024年度決算見込（上半期分(年前度1))＜３＞_その他経常収入
        strSQL1 += ",tb1.J134104 as tb1_J134104" '2024年度決算見込（上半期分(年前度1))＜４＞_一般保険料収入
        strSQL1 += ",tb1.J134105 as tb1_J134105" '2024年度決算見込（上半期分(年前度1))＜５＞_その他保険料
        strSQL1 += ",tb1.J134106 as tb1_J134106" '2024年度決算見込（上半期分(年前度1))＜６＞_その他経常費用
        strSQL1 += ",tb1.J134107 as tb1_J134107" '2024年度決算見込（上半期分(年前度1))＜７＞_保険給付費
        strSQL1 += ",tb1.J134108 as tb1_J134108" '2024年度決算見込（上半期分(年前度1))＜８＞_その他経常費用
        strSQL1 += ",tb1.J134109 as tb1_J134109" '2024年度決算見込（上半期分(年前度1))＜９＞_その他保険金等
        ' These nine are added into J1345_d, which feeds J1505 and J1515.
        strSQL1 += ",tb1.J134501 as tb1_J134501" '2024年度決算見込（上半期分(年前度2)）＜１＞_一般保険料収入
        strSQL1 += ",tb1.J134502 as tb1_J134502" '2024年度決算見込（上半期分(年前度2)）＜２＞_その他保険料
        strSQL1 += ",tb1.J134503 as tb1_J134503" '2024年度決算見込（上半期分(年前度2)）＜３＞_その他経常収入
        strSQL1 += ",tb1.J134504 as tb1_J134504" '2024年度決算見込（上半期分(年前度2)）＜４＞_一般保険料収入
        strSQL1 += ",tb1.J134505 as tb1_J134505" '2024年度決算見込（上半期分(年前度2)）＜５＞_その他保険料
        strSQL1 += ",tb1.J134506 as tb1_J134506" '2024年度決算見込（上半期分(年前度2)）＜６＞_その他経常費用
        strSQL1 += ",tb1.J134507 as tb1_J134507" '2024年度決算見込（上半期分(年前度2)）＜７＞_保険給付費
        strSQL1 += ",tb1.J134508 as tb1_J134508" '2024年度決算見込（上半期分(年前度2)）＜８＞_その他経常費用
        strSQL1 += ",tb1.J134509 as tb1_J134509" '2024年度決算見込（上半期分(年前度2)）＜９＞_その他保険金等
        strSQL1 += ",tb1.J1501 as tb1_J1501"
        strSQL1 += ",tb1.J1505 as tb1_J1505"
        strSQL1 += ",tb1.J1511 as tb1_J1511"
        strSQL1 += ",tb1.J1515 as tb1_J1515"
        strSQL1 += ",tb1.J1621 as tb1_J1621"
        strSQL1 += ",tb1.J1631 as tb1_J1631"
        ' Inputs for the KBN 7113 section: these nine are added into k_1, which feeds J1801 and
        ' J1811.
        strSQL1 += ",tb1.J164101 as tb1_J164101" '2024年度決算見込（下半期分)＜１＞_一般保険料収入
        strSQL1 += ",tb1.J164102 as tb1_J164102" '2024年度決算見込（下半期分)＜２＞_その他保険料
        strSQL1 += ",tb1.J164103 as tb1_J164103" '2024年度決算見込（下半期分)＜３＞_その他経常収入
        strSQL1 += ",tb1.J164104 as tb1_J164104" '2024年度決算見込（下半期分)＜４＞_一般保険料収入
        strSQL1 += ",tb1.J164105 as tb1_J164105" '2024年度決算見込（下半期分)＜５＞_その他保険料
        strSQL1 += ",tb1.J164106 as tb1_J164106" '2024年度決算見込（下半期分)＜６＞_その他経常費用
        strSQL1 += ",tb1.J164107 as tb1_J164107" '2024年度決算見込（下半期分)＜７＞_保険給付費
        strSQL1 += ",tb1.J164108 as tb1_J164108" '2024年度決算見込（下半期分)＜８＞_その他経常費用
        strSQL1 += ",tb1.J164109 as tb1_J164109" '2024年度決算見込（下半期分)＜９＞_その他保険金等
        ' These nine are added into k_2, which feeds J1805 and J1815.
        strSQL1 += ",tb1.J164501 as tb1_J164501"
        strSQL1 += ",tb1.J164502 as tb1_J164502"
        strSQL1 += ",tb1.J164503 as tb1_J164503"
        strSQL1 += ",tb1.J164504 as tb1_J164504"
        strSQL1 += ",tb1.J164505 as tb1_J164505"
        strSQL1 += ",tb1.J164506 as tb1_J164506"
        strSQL1 += ",tb1.J164507 as tb1_J164507"
        strSQL1 += ",tb1.J164508 as tb1_J164508"
        strSQL1 += ",tb1.J164509 as tb1_J164509"
        ' J1801 to J1815 are output columns of the KBN 7113 section.
        strSQL1 += ",tb1.J1801 as tb1_J1801"
        strSQL1 += ",tb1.J1805 as tb1_J1805"
        strSQL1 += ",tb1.J1811 as tb1_J1811"
        strSQL1 += ",tb1.J1815 as tb1_J1815"
        strSQL1 += ",tb1.J2021 as tb1_J2021"
        strSQL1 += ",tb1.J2031 as tb1_J2031"
        strSQL1 += ",tb1.J200101 as tb1_J200101" '2025年度予算案 （当年度）上半期＜１＞_一般保険料収入
        strSQL1 += ",tb1.J200102 as tb1_J200102" '2025年度予算案 （当年度）上半期＜２＞_その他保険料
        strSQL1 += ",tb1.J200103 as tb1_J200103" '2025年度予算案 （当年度）上半期＜３＞_その他経常収入
        strSQL1 += ",tb1.J200104 as tb1_J200104" '2025年度予算案 （当年度）上半期＜４＞_一般保険料収入
        strSQL1 += ",tb1.J200105 as tb1_J200105" '2025年度予算案 （当年度）上半期＜５＞_その他保険料
        strSQL1 += ",tb1.J200106 as tb1_J200106" '2025年度予算案 （当年度）上半期＜６＞_その他経常費用
        strSQL1 += ",tb1.J200107 as tb1_J200107" '2025年度予算案 （当年度）上半期＜７＞_保険給付費
        strSQL1 += ",tb1.J200108 as tb1_J200108" '2025年度予算案 （当年度）上半期＜８＞_その他経常費用
        strSQL1 += ",tb1.J200109 as tb1_J200109" '2025年度予算案 （当年度）上半期＜９＞_その他保険金等
        strSQL1 += ",tb1.J200201 as tb1_J200201" '2025年度予算案 （当年度）下半期＜１＞_一般保険料収入
        strSQL1 += ",tb1.J200202 as tb1_J200202" '2025年度予算案 （当年度）下半期＜２＞_その他保険料
        strSQL1 += ",tb1.J200203 as tb1_J200203" '2025年度予算案 （当年度）下半期＜３＞_その他経常収入
        strSQL1 += ",tb1.J200204 as tb1_J200204" '2025年度予算案 （当年度）下半期＜４＞_一般保険料収入
        strSQL1 += ",tb1.J200205 as tb1_J200205" '2025年度予算案 （当年度）下半期＜５＞_その他保険料
        strSQL1 += ",tb1.J200206 as tb1_J200206" '2025年度予算案 （当年度）下半期＜６＞_その他経常費用
        strSQL1 += ",tb1.J200207 as tb1_J200207" '2025年度予算案 （当年度）下半期＜７＞_保険給付費
        strSQL1 += ",tb1.J200208 as tb1_J200208" '2025年度予算案 （当年度）下半期＜８＞_その他経常費用
        strSQL1 += ",tb1.J200209 as tb1_J200209" '2025年度予算案 （当年度）下半期＜９＞_その他保険金等
        strSQL1 += ",tb1.J200301 as tb1_J200301" '2025年度予算案 （当年度）（今回修正）＜１＞_一般保険料収入
        strSQL1 += ",tb1.J200302 as tb1_J200302" '2025年度予算案 （当年度）（今回修正）＜２＞_その他保険料
        strSQL1 += ",tb1.J200303 as tb1_J200303" '2025年度予算案 （当年度）（今回修正）＜３＞_その他経常収入
        strSQL1 += ",tb1.J200304 as tb1_J200304" '2025年度予算案 （当年度）（今回修正）＜４＞_一般保険料収入
        strSQL1 += ",tb1.J200305 as tb1_J200305" '2025年度予算案 （当年度）（今回修正）＜５＞_その他保険料
        strSQL1 += ",tb1.J200306 as tb1_J200306" '2025年度予算案 （当年度）（今回修正）＜６＞_その他経常費用
        strSQL1 += ",tb1.J200307 as tb1_J200307" '2025年度予算案 （当年度）（今回修正）＜７＞_保険給付費
        strSQL1 += ",tb1.J200308 as tb1_J200308" '2025年度予算案 （当年度）（今回修正）＜８＞_その他経常費用
        strSQL1 += ",tb1.J200309 as tb1_J200309" '2025年度予算案 （当年度）（今回修正）＜９＞_その他保険金等
        strSQL1 += ",tb1.J200401 as tb1_J200401"
        strSQL1 += ",tb1.J200402 as tb1_J200402"
        strSQL1 += ",tb1.J200403 as tb1_J200403"
        strSQL1 += ",tb1.J200404 as tb1_J200404"
        strSQL1 += ",tb1.J200405 as tb1_J200405"
        strSQL1 += ",tb1.J200406 as tb1_J200406"
        strSQL1 += ",tb1.J200407 as tb1_J200407"
        strSQL1 += ",tb1.J200408 as tb1_J200408"
        strSQL1 += ",tb1.J200409 as tb1_J200409"
        strSQL1 += ",tb1.J204001 as tb1_J204001"
        strSQL1 += ",tb1.J204002 as tb1_J204002"
        strSQL1 += ",tb1.J204003 as tb1_J204003"
        strSQL1 += ",tb1.J204004 as tb1_J204004"
        strSQL1 += ",tb1.J204005 as tb1_J204005"
        strSQL1 += ",tb1.J204006 as tb1_J204006"
        strSQL1 += ",tb1.J204007 as tb1_J204007"
        strSQL1 += ",tb1.J204008 as tb1_J204008"
        strSQL1 += ",tb1.J204009 as tb1_J204009"
        ' Inputs for the KBN 7211 section: these nine are added into J2041_d, which feeds J2201
        ' and J2211.
        strSQL1 += ",tb1.J204101 as tb1_J204101" '2025年予算案（当年度）上期(Jsum3)＜１＞一般保険料収入 (当年）
        strSQL1 += ",tb1.J204102 as tb1_J204102" '2025年予算案（当年度）上期(Jsum3)＜２＞_その他保険料収入 (当年）
        strSQL1 += ",tb1.J204103 as tb1_J204103" '2025年予算案（当年度）上期(Jsum3)＜３＞_その他経常収入 (当年）
        strSQL1 += ",tb1.J204104 as tb1_J204104" '2025年予算案（当年度）上期(Jsum3)＜４＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J204105 as tb1_J204105" '2025年予算案（当年度）上期(Jsum3)＜５＞_その他保険料収入 (当年）
        strSQL1 += ",tb1.J204106 as tb1_J204106" '2025年予算案（当年度）上期(Jsum3)＜６＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J204107 as tb1_J204107" '2025年予算案（当年度）上期(Jsum3)＜７＞_保険給付費 (当年）
        strSQL1 += ",tb1.J204108 as tb1_J204108" '2025年予算案（当年度）上期(Jsum3)＜８＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J204109 as tb1_J204109" '2025年予算案（当年度）上期(Jsum3)＜９＞_その他保険金等 (当年）
        strSQL1 += ",tb1.J204401 as tb1_J204401" '2025年予算案（当年度）(Jsum4)＜１＞一般保険料収入 (当年）
        strSQL1 += ",tb1.J204402 as tb1_J204402" '2025年予算案（当年度）(Jsum4)＜２＞_その他保険料収入 (当年）
        strSQL1 += ",tb1.J204403 as tb1_J204403" '2025年予算案（当年度）(Jsum4)＜３＞_その他経常収入 (当年）
        strSQL1 += ",tb1.J204404 as tb1_J204404" '2025年予算案（当年度）(Jsum4)＜４＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J204405 as tb1_J204405" '2025年予算案（当年度）(Jsum4)＜５＞_その他保険料収入 (当年）
        strSQL1 += ",tb1.J204406 as tb1_J204406" '2025年予算案（当年度）(Jsum4)＜６＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J204407 as tb1_J204407" '2025年予算案（当年度）(Jsum4)＜７＞_保険給付費 (当年）
        strSQL1 += ",tb1.J204408 as tb1_J204408" '2025年予算案（当年度）(Jsum4)＜８＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J204409 as tb1_J204409" '2025年予算案（当年度）(Jsum4)＜９＞_その他保険金等 (当年）
        ' These nine are added into J2045_d, which feeds J2205 and J2215.
        strSQL1 += ",tb1.J204501 as tb1_J204501" '2025年予算案（当年度）下期(Jsum5)＜１＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J204502 as tb1_J204502" '2025年予算案（当年度）下期(Jsum5)＜２＞_その他保険料収入 (当年）
        strSQL1 += ",tb1.J204503 as tb1_J204503" '2025年予算案（当年度）下期(Jsum5)＜３＞_その他経常収入 (当年）
        strSQL1 += ",tb1.J204504 as tb1_J204504" '2025年予算案（当年度）下期(Jsum5)＜４＞_一般保険料収入 (当年）
        strSQL1 += ",tb1.J204505 as tb1_J204505" '2025年予算案（当年度）下期(Jsum5)＜５＞_その他保険料収入 (当年）
        strSQL1 += ",tb1.J204506 as tb1_J204506" '2025年予算案（当年度）下期(Jsum5)＜６＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J204507 as tb1_J204507" '2025年予算案（当年度）下期(Jsum5)＜７＞_保険給付費 (当年）
        strSQL1 += ",tb1.J204508 as tb1_J204508" '2025年予算案（当年度）下期(Jsum5)＜８＞_その他経常費用 (当年）
        strSQL1 += ",tb1.J204509 as tb1_J204509" '2025年予算案（当年度）下期(Jsum5)＜９＞_その他保険金等 (当年）
        strSQL1 += ",tb1.J2201 as tb1_J2201"
        strSQL1 += ",tb1.J2205 as tb1_J2205"
        strSQL1 += ",tb1.J2211 as tb1_J2211"
        strSQL1 += ",tb1.J2215 as tb1_J2215"
        strSQL1 += ",tb1.J2321 as tb1_J2321"
        strSQL1 += ",tb1.J2331 as tb1_J2331"
        ' Inputs for the KBN 7212 section: these nine are added into J2341_d, which feeds J2501
        ' and J2511.
        strSQL1 += ",tb1.J234101 as tb1_J234101" '2025年度予算案（当年度）上半期（年度内経過分）＜１＞_一般保険料収入 (Jsum6)
        strSQL1 += ",tb1.J234102 as tb1_J234102" '2025年度予算案（当年度）上半期（年度内経過分）＜２＞_その他保険料 (Jsum6)
        strSQL1 += ",tb1.J234103 as tb1_J234103" '2025年度予算案（当年度）上半期（年度内経過分）＜３＞_その他経常収入 (Jsum6)
        strSQL1 += ",tb1.J234104 as tb1_J234104" '2025年度予算案（当年度）上半期（年度内経過分）＜４＞_一般保険料収入 (Jsum6)
        strSQL1 += ",tb1.J234105 as tb1_J234105" '2025年度予算案（当年度）上半期（年度内経過分）＜５＞_その他保険料 (Jsum6)
        strSQL1 += ",tb1.J234106 as tb1_J234106" '2025年度予算案（当年度）上半期（年度内経過分）＜６＞_その他経常費用 (Jsum6)
        strSQL1 += ",tb1.J234107 as tb1_J234107" '2025年度予算案（当年度）上半期（年度内経過分）＜７＞_保険給付費 (Jsum6)
        strSQL1 += ",tb1.J234108 as tb1_J234108" '2025年度予算案（当年度）上半期（年度内経過分）＜８＞_その他経常費用 (Jsum6)
        strSQL1 += ",tb1.J234109 as tb1_J234109" '2025年度予算案（当年度）上半期（年度内経過分）＜９＞_その他保険金等 (Jsum6)
        ' These nine are added into J2345_d, which feeds J2505 and J2515.
        strSQL1 += ",tb1.J234501 as tb1_J234501" '2025年度予算案（当年度）下半期（年度内経過分）＜１＞_一般保険料収入 (Jsum7)
        strSQL1 += ",tb1.J234502 as tb1_J234502" '2025年度予算案（当年度）下半期（年度内経過分）＜２＞_その他保険料 (Jsum7)
        strSQL1 += ",tb1.J234503 as tb1_J234503" '2025年度予算案（当年度）下半期（年度内経過分）＜３＞_その他経常収入 (Jsum7)
        strSQL1 += ",tb1.J234504 as tb1_J234504" '2025年度予算案（当年度）下半期（年度内経過分）＜４＞_一般保険料収入 (Jsum7)
        strSQL1 += ",tb1.J234505 as tb1_J234505" '2025年度予算案（当年度）下半期（年度内経過分）＜５＞_その他保険料 (Jsum7)
        strSQL1 += ",tb1.J234506 as tb1_J234506" '2025年度予算案（当年度）下半期（年度内経過分）＜６＞_その他経常費用 (Jsum7)
        strSQL1 += ",tb1.J234507 as tb1_J234507" '2025年度予算案（当年度）下半期（年度内経過分）＜７＞_保険給付費 (Jsum7)
        strSQL1 += ",tb1.J234508 as tb1_J234508" '2025年度予算案（当年度）下半期（年度内経過分）＜８＞_その他経常費用 (Jsum7)
        strSQL1 += ",tb1.J234509 as tb1_J234509" '2025年度予算案（当年度）下半期（年度内経過分）＜９＞_その他保険金等 (Jsum7)
        strSQL1 += ",tb1.J2501 as tb1_J2501"
        strSQL1 += ",tb1.J2505 as tb1_J2505"
        strSQL1 += ",tb1.J2511 as tb1_J2511"
        strSQL1 += ",tb1.J2515 as tb1_J2515"
        strSQL1 += ",tb1.J2621 as tb1_J2621"
        strSQL1 += ",tb1.J2631 as tb1_J2631"
        ' Inputs for the KBN 7213 section: these nine are added into J2641_d, which feeds J2801
        ' and J2811.
        strSQL1 += ",tb1.J264101 as tb1_J264101" '後期高齢者支援金(Jsum8)＜１＞_一般保険料収入
        strSQL1 += ",tb1.J264102 as tb1_J264102" '後期高齢者支援金(Jsum8)＜２＞_その他保険料
        strSQL1 += ",tb1.J264103 as tb1_J264103" '後期高齢者支援金(Jsum8)＜３＞_その他経常収入
        strSQL1 += ",tb1.J264104 as tb1_J264104" '後期高齢者支援金(Jsum8)＜４＞_一般保険料収入
        strSQL1 += ",tb1.J264105 as tb1_J264105" '後期高齢者支援金(Jsum8)＜５＞_その他保険料
        strSQL1 += ",tb1.J264106 as tb1_J264106" '後期高齢者支援金(Jsum8)＜６＞_その他経常費用
        strSQL1 += ",tb1.J264107 as tb1_J264107" '後期高齢者支援金(Jsum8)＜７＞_保険給付費
        strSQL1 += ",tb1.J264108 as tb1_J264108" '後期高齢者支援金(Jsum8)＜８＞_その他経常費用
        strSQL1 += ",tb1.J264109 as tb1_J264109" '後期高齢者支援金(Jsum8)＜９＞_その他保険金等
        ' These nine are added into J2645_d, which feeds J2805 and J2815.
        strSQL1 += ",tb1.J264501 as tb1_J264501" '後期高齢者支援金(Jsum9)＜１＞一般保険料収入
        strSQL1 += ",tb1.J264502 as tb1_J264502" '後期高齢者支援金(Jsum9)＜２＞_その他保険料
        strSQL1 += ",tb1.J264503 as tb1_J264503" '後期高齢者支援金(Jsum9)＜３＞_その他経常収入
        strSQL1 += ",tb1.J264504 as tb1_J264504" '後期高齢者支援金(Jsum9)＜４＞_一般保険料収入
        strSQL1 += ",tb1.J264505 as tb1_J264505" '後期高齢者支援金(Jsum9)＜５＞_その他保険料
        strSQL1 += ",tb1.J264506 as tb1_J264506" '後期高齢者支援金(Jsum9)＜６＞_その他経常費用
        strSQL1 += ",tb1.J264507 as tb1_J264507" '後期高齢者支援金(Jsum9)＜７＞_保険給付費
        strSQL1 += ",tb1.J264508 as tb1_J264508" '後期高齢者支援金(Jsum9)＜８＞_その他経常費用
        strSQL1 += ",tb1.J264509 as tb1_J264509" '後期高齢者支援金(Jsum9)＜９＞_その他保険金等
        strSQL1 += ",tb1.J2801 as tb1_J2801"
        strSQL1 += ",tb1.J2805 as tb1_J2805"
        strSQL1 += ",tb1.J2811 as tb1_J2811"
        strSQL1 += ",tb1.J2815 as tb1_J2815"

        ' The same table is both read here and updated inside the loop, one row per PKSEQ.
        strSQL1 += " from JISY07011 as tb1"
        ' NENDO is compared as a quoted string built from gﾈﾝﾄﾞ. TCD on the next line is compared
        ' as an unquoted number from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
        strSQL1 += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        strSQL1 += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " '注意

        ' First branch: the row's HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1 must be 0. For example,
        ' gikbn1 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 350 keeps only HCD 350.
        strSQL1 += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        strSQL1 += " and   " & gikbn1.ToString & " = 0)"

        ' Second branch: when gikbn1 is 1, a row is kept if the 保険者マスタ record with the same TCD
        ' and HCD has SEL = 1. If no master record exists, the subquery yields NULL, the
        ' comparison is not true, and the row is excluded.
        strSQL1 += " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD "
        strSQL1 += " and  HCD = tb1.HCD)  = 1 "
        strSQL1 += " and   " & gikbn1.ToString & "= 1))"

        ' The range is inclusive at both ends, so HCD 300 and 887 qualify and 299 and 888 do not.
        ' This applies to both branches.
        strSQL1 += " and  tb1.HCD between 300 and 887 "
        ' The numeric literal 03 compares as 3, so only DIV 3 rows are updated. DIV 4 rows are
        ' only read later, through Refer2.
        strSQL1 += " and  tb1.DIV = 03 "

        'SQL文の設定ここまで
        Try
            ' Errors from running the query fall to the Catch and are rethrown with the method
            ' name prefixed.
            DR1 = db.ExecuteSql2(strSQL1)

            ' When no rows match, the loop is skipped and the method still returns True without
            ' writing anything.
            If DR1.HasRows = True Then

                Dim strSQL2 As String

                ' Each row is handled on its own: lookups, sums, then one UPDATE. This method
                ' opens no transaction, so rows updated before a failure have already been sent to
                ' the database.
                While (DR1.Read())

                    Dim a_dt As Date = CDate(DR1("tb1_NENDO"))

                    '---様式3-5l------------------------------------
                    '３カ月をもとめる場合 代入テーブル作成
                    'Ｋ情報から該当データを探し　tempﾃｰﾌﾞﾙ作成
                    Dim 施設決算見込額_J0011_J0015_accruals As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And KBN = '7111'", "")
                    ' This line and the one above evaluate two expressions against the JISY08K7
                    ' row with KBN 7111. One is three summed differences, for example J0011 500
                    ' minus J0015 200, plus J0071 50 minus J0075 10, plus J0171 0 minus J0175 0,
                    ' giving 340. The other is five summed differences. Both results become J1021
                    ' and J1031 and the facility part of J1211 and J1215.
                    Dim 副陽子線施設決算見込額_J0031_J0035_accruals As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And KBN = '7111'", "")

                    ' Each reader value is converted implicitly to Decimal. A NULL in any of these
                    ' columns cannot convert, so it throws, and the Catch rewraps the error.
                    Dim J104101 As Decimal = DR1("tb1_J104101") ' 2025年度予算案 （当年度）上半期＜１＞_一般保険料収入 (当年）
                    Dim J104102 As Decimal = DR1("tb1_J104102") ' 2025年度予算案 （当年度）上半期＜２＞_その他保険料 (当年）
                    Dim J104103 As Decimal = DR1("tb1_J104103") ' 2025年度予算案 （当年度）上半期＜３＞_その他経常収入 (当年）
                    Dim J104104 As Decimal = DR1("tb1_J104104") ' 2025年度予算案 （当年度）上半期＜４＞_一般保険料収入 (当年）
                    Dim J104105 As Decimal = DR1("tb1_J104105") ' 2025年度予算案 （当年度）上半期＜５＞_その他保険料 (当年）
                    Dim J104106 As Decimal = DR1("tb1_J104106") ' 2025年度予算案 （当年度）上半期＜６＞_その他経常費用 (当年）
                    Dim J104107 As Decimal = DR1("tb1_J104107") ' 2025年度予算案 （当年度）上半期＜７＞_保険給付費 (当年）
                    Dim J104108 As Decimal = DR1("tb1_J104108") ' 2025年度予算案 （当年度）上半期＜８＞_その他経常費用 (当年）
                    Dim J104109 As Decimal = DR1("tb1_J104109") ' 2025年度予算案 （当年度）上半期＜９＞_その他保険金等 (当年）

                    Dim J104501 As Decimal = DR1("tb1_J104501") ' 2025年度予算案 （当年度）下半期＜１＞_一般保険料収入 (当年）
                    Dim J104502 As Decimal = DR1("tb1_J104502") ' 2025年度予算案 （当年度）下半期＜２＞_その他保険料 (当年）
                    Dim J104503 As Decimal = DR1("tb1_J104503") ' 2025年度予算案 （当年度）下半期＜３＞_その他経常収入 (当年）
                    Dim J104504 As Decimal = DR1("tb1_J104504") ' 2025年度予算案 （当年度）下半期＜４＞_一般保険料収入 (当年）
                    Dim J104505 As Decimal = DR1("tb1_J104505") ' 2025年度予算案 （当年度）下半期＜５＞_その他保険料 (当年）
                    Dim J104506 As Decimal = DR1("tb1_J104506") ' 2025年度予算案 （当年度）下半期＜６＞_その他経常費用 (当年）
                    Dim J104507 As Decimal = DR1("tb1_J104507") ' 2025年度予算案 （当年度）下半期＜７＞_保険給付費 (当年）
                    Dim J104508 As Decimal = DR1("tb1_J104508") ' 2025年度予算案 （当年度）下半期＜８＞_その他経常費用 (当年）
                    Dim J104509 As Decimal = DR1("tb1_J104509") ' 2025年度予算案 （当年度）下半期＜９＞_その他保険金等 (当年）
                    ' These are plain nine-term sums. For example, J104101 = 10, J104107 = 20 and
                    ' the rest 0 give J1041_d = 30.
                    Dim J1041_d As Decimal = J104101 + J104102 + J104103 + J104104 + J104105 + J104106 + J104107 + J104108 + J104109
                    Dim J1045_d As Decimal = J104501 + J104502 + J104503 + J104504 + J104505 + J104506 + J104507 + J104508 + J104509

                    ' The same two expressions as above, taken from the KBN 7112 row. They feed
                    ' J1321, J1331, J1511 and J1515.
                    Dim 施設決算見込額_J0011_J0015_上半期分_p1 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And KBN = '7112'", "")
                    Dim 副陽子線施設決算見込額_J0031_J0035_上半期分_p1 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And KBN = '7112'", "")

                    Dim J134101 As Decimal = DR1("tb1_J134101")
                    Dim J134102 As Decimal = DR1("tb1_J134102")
                    Dim J134103 As Decimal = DR1("tb1_J134103")
                    Dim J134104 As Decimal = DR1("tb1_J134104")
                    Dim J134105 As Decimal = DR1("tb1_J134105")
                    Dim J134106 As Decimal = DR1("tb1_J134106")
                    Dim J134107 As Decimal = DR1("tb1_J134107")
                    Dim J134108 As Decimal = DR1("tb1_J134108")
                    Dim J134109 As Decimal = DR1("tb1_J134109")
                    Dim J134501 As Decimal = DR1("tb1_J134501")
                    Dim J134502 As Decimal = DR1("tb1_J134502")
                    Dim J134503 As Decimal = DR1("tb1_J134503")
                    Dim J134504 As Decimal = DR1("tb1_J134504")
                    Dim J134505 As Decimal = DR1("tb1_J134505")
                    Dim J134506 As Decimal = DR1("tb1_J134506")
                    Dim J134507 As Decimal = DR1("tb1_J134507")
                    Dim J134508 As Decimal = DR1("tb1_J134508")
                    Dim J134509 As Decimal = DR1("tb1_J134509")
                    ' Both sums follow the same nine-term pattern. J1341_d pairs with the KBN 7112
                    ' amounts in J1511, and J1345_d in J1515.
                    Dim J1341_d As Decimal = J134101 + J134102 + J134103 + J134104 + J134105 + J134106 + J134107 + J134108 + J134109
                    Dim J1345_d As Decimal = J134501 + J134502 + J134503 + J134504 + J134505 + J134506 + J134507 + J134508 + J134509

                    ' The same two expressions, taken from the KBN 7113 row. They feed J1621,
                    ' J1631, J1811 and J1815.
                    Dim 施設決算見込額_J0011_J0015_下半期分 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And KBN = '7113'", "")
                    Dim 副陽子線施設決算見込額_J0031_J0035_下半期分 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And KBN = '7113'", "")

                    Dim J164101 As Decimal = DR1("tb1_J164101")
                    Dim J164102 As Decimal = DR1("tb1_J164102")
                    Dim J164103 As Decimal = DR1("tb1_J164103")
                    Dim J164104 As Decimal = DR1("tb1_J164104")
                    Dim J164105 As Decimal = DR1("tb1_J164105")
                    Dim J164106 As Decimal = DR1("tb1_J164106")
                    Dim J164107 As Decimal = DR1("tb1_J164107")
                    Dim J164108 As Decimal = DR1("tb1_J164108")
                    Dim J164109 As Decimal = DR1("tb1_J164109")
                    Dim J164501 As Decimal = DR1("tb1_J164501")
                    Dim J164502 As Decimal = DR1("tb1_J164502")
                    Dim J164503 As Decimal = DR1("tb1_J164503")
                    Dim J164504 As Decimal = DR1("tb1_J164504")
                    Dim J164505 As Decimal = DR1("tb1_J164505")
                    Dim J164506 As Decimal = DR1("tb1_J164506")
                    Dim J164507 As Decimal = DR1("tb1_J164507")
                    Dim J164508 As Decimal = DR1("tb1_J164508")
                    Dim J164509 As Decimal = DR1("tb1_J164509")

                    ' k_1 and k_2 play the same role as the _d sums in the other sections. They
                    ' are written to J1801 and J1805 and added into J1811 and J1815.
                    Dim k_1 As Decimal = J164101 + J164102 + J164103 + J164104 + J164105 + J164106 + J164107 + J164108 + J164109
                    Dim k_2 As Decimal = J164501 + J164502 + J164503 + J164504 + J164505 + J164506 + J164507 + J164508 + J164509

                    ' The KBN 7211 amounts feed J2021, J2031, J2211 and J2215.
                    Dim 施設額_J0011_J0015_KBN7211 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And KBN = '7211'", "")
                    Dim 副陽子線施設額_J0031_J0035_KBN7211 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And KBN = '7211'", "")

                    Dim J204101 As Decimal = DR1("tb1_J204101")
                    Dim J204102 As Decimal = DR1("tb1_J204102")
                    Dim J204103 As Decimal = DR1("tb1_J204103")
                    Dim J204104 As Decimal = DR1("tb1_J204104")
                    Dim J204105 As Decimal = DR1("tb1_J204105")
                    Dim J204106 As Decimal = DR1("tb1_J204106")
                    Dim J204107 As Decimal = DR1("tb1_J204107")
                    Dim J204108 As Decimal = DR1("tb1_J204108")
                    Dim J204109 As Decimal = DR1("tb1_J204109")
                    Dim J204501 As Decimal = DR1("tb1_J204501")
                    Dim J204502 As Decimal = DR1("tb1_J204502")
                    Dim J204503 As Decimal = DR1("tb1_J204503")
                    Dim J204504 As Decimal = DR1("tb1_J204504")
                    Dim J204505 As Decimal = DR1("tb1_J204505")
                    Dim J204506 As Decimal = DR1("tb1_J204506")
                    Dim J204507 As Decimal = DR1("tb1_J204507")
                    Dim J204508 As Decimal = DR1("tb1_J204508")
                    Dim J204509 As Decimal = DR1("tb1_J204509")
                    ' J2041_d and J2045_d become J2201 and J2205. They are also terms of J2211 and
                    ' J2215, together with the DIV 4 values read in the UPDATE.
                    Dim J2041_d As Decimal = J204101 + J204102 + J204103 + J204104 + J204105 + J204106 + J204107 + J204108 + J204109
                    Dim J2045_d As Decimal = J204501 + J204502 + J204503 + J204504 + J204505 + J204506 + J204507 + J204508 + J204509

                    ' The KBN 7212 amounts feed J2321, J2331, J2511 and J2515.
                    Dim 施設額_J0011_J0015_KBN7212 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And KBN = '7212'", "")
                    Dim 副陽子線施設額_J0031_J0035_KBN7212 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And KBN = '7212'", "")

                    Dim J234101 As Decimal = DR1("tb1_J234101")
                    Dim J234102 As Decimal = DR1("tb1_J234102")
                    Dim J234103 As Decimal = DR1("tb1_J234103")
                    Dim J234104 As Decimal = DR1("tb1_J234104")
                    Dim J234105 As Decimal = DR1("tb1_J234105")
                    Dim J234106 As Decimal = DR1("tb1_J234106")
                    Dim J234107 As Decimal = DR1("tb1_J234107")
                    Dim J234108 As Decimal = DR1("tb1_J234108")
                    Dim J234109 As Decimal = DR1("tb1_J234109")
                    Dim J234501 As Decimal = DR1("tb1_J234501")
                    Dim J234502 As Decimal = DR1("tb1_J234502")
                    Dim J234503 As Decimal = DR1("tb1_J234503")
                    Dim J234504 As Decimal = DR1("tb1_J234504")
                    Dim J234505 As Decimal = DR1("tb1_J234505")
                    Dim J234506 As Decimal = DR1("tb1_J234506")
                    Dim J234507 As Decimal = DR1("tb1_J234507")
                    Dim J234508 As Decimal = DR1("tb1_J234508")
                    Dim J234509 As Decimal = DR1("tb1_J234509")
                    ' These two sums become J2501 and J2505 and are terms of J2511 and J2515.
                    Dim J2341_d As Decimal = J234101 + J234102 + J234103 + J234104 + J234105 + J234106 + J234107 + J234108 + J234109
                    Dim J2345_d As Decimal = J234501 + J234502 + J234503 + J234504 + J234505 + J234506 + J234507 + J234508 + J234509

                    ' The KBN 7213 amounts feed J2621, J2631, J2811 and J2815.
                    Dim 施設額_J0011_J0015_KBN7213 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And KBN = '7213'", "")
                    Dim 副陽子線施設額_J0031_J0035_KBN7213 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And KBN = '7213'", "")

                    Dim J264101 As Decimal = DR1("tb1_J264101")
                    Dim J264102 As Decimal = DR1("tb1_J264102")
                    Dim J264103 As Decimal = DR1("tb1_J264103")
                    Dim J264104 As Decimal = DR1("tb1_J264104")
                    Dim J264105 As Decimal = DR1("tb1_J264105")
                    Dim J264106 As Decimal = DR1("tb1_J264106")
                    Dim J264107 As Decimal = DR1("tb1_J264107")
                    Dim J264108 As Decimal = DR1("tb1_J264108")
                    Dim J264109 As Decimal = DR1("tb1_J264109")
                    Dim J264501 As Decimal = DR1("tb1_J264501")
                    Dim J264502 As Decimal = DR1("tb1_J264502")
                    Dim J264503 As Decimal = DR1("tb1_J264503")
                    Dim J264504 As Decimal = DR1("tb1_J264504")
                    Dim J264505 As Decimal = DR1("tb1_J264505")
                    Dim J264506 As Decimal = DR1("tb1_J264506")
                    Dim J264507 As Decimal = DR1("tb1_J264507")
                    Dim J264508 As Decimal = DR1("tb1_J264508")
                    Dim J264509 As Decimal = DR1("tb1_J264509")
                    ' These two sums become J2801 and J2805 and are terms of J2811 and J2815.
                    Dim J2641_d As Decimal = J264101 + J264102 + J264103 + J264104 + J264105 + J264106 + J264107 + J264108 + J264109
                    Dim J2645_d As Decimal = J264501 + J264502 + J264503 + J264504 + J264505 + J264506 + J264507 + J264508 + J264509

                    'Ｋテーブルから該当データをさがす
                    '更新テーブル作成

                    strSQL2 = "UPDATE JISY07011 SET "

                    'ここはキー項目だからUPDATEは発生しない
                    strSQL2 += " NENDO =  '" & DR1("tb1_NENDO") & "'"
                    ' The key columns are assigned their own current values, so the row's identity
                    ' does not change. TCD, HCD and DIV are written unquoted; NENDO and CHKKEY are
                    ' quoted.
                    strSQL2 += ",TCD =  " & DR1("tb1_TCD")
                    strSQL2 += ",HCD =  " & DR1("tb1_HCD")
                    strSQL2 += ",DIV =  " & DR1("tb1_DIV")
                    strSQL2 += ",CHKKEY =  '" & DR1("tb1_CHKKEY") & "'" ''0:チェック有り 1:チェック無し

                    '次長記入欄('10/01/20)
                    strSQL2 += ",J1021 =  " & 施設決算見込額_J0011_J0015_accruals & ""
                    ' J1021 and J1031 receive the two KBN 7111 amounts exactly as computed,
                    ' without any of the row's own sums.
                    strSQL2 += ",J1031 =  " & 副陽子線施設決算見込額_J0031_J0035_accruals & ""

                    '様式3-5l   (('20211001追加　パラメーターを削除し、）
                    strSQL2 += ",J1201 =  " & J1041_d & ""
                    strSQL2 += ",J1205 =  " & J1045_d & ""
                    ' J1211 is the first KBN 7111 amount plus the second plus J1041_d. With 100,
                    ' 20 and 30 that gives 150. J1215 on the next line uses the same two amounts
                    ' but J1045_d.
                    strSQL2 += ",J1211 =  " & 施設決算見込額_J0011_J0015_accruals + 副陽子線施設決算見込額_J0031_J0035_accruals + J1041_d & ""
                    strSQL2 += ",J1215 =  " & 施設決算見込額_J0011_J0015_accruals + 副陽子線施設決算見込額_J0031_J0035_accruals + J1045_d & ""

                    ' The KBN 7112 amounts are stored unchanged, mirroring J1021 and J1031 for the
                    ' 7111 section.
                    strSQL2 += ",J1321 =  " & 施設決算見込額_J0011_J0015_上半期分_p1 & ""
                    strSQL2 += ",J1331 =  " & 副陽子線施設決算見込額_J0031_J0035_上半期分_p1 & ""

                    strSQL2 += ",J1501 =  " & J1341_d & ""
                    strSQL2 += ",J1505 =  " & J1345_d & ""
                    ' The same pattern as J1211 and J1215, using the KBN 7112 amounts with J1341_d
                    ' and J1345_d.
                    strSQL2 += ",J1511 =  " & 施設決算見込額_J0011_J0015_上半期分_p1 + 副陽子線施設決算見込額_J0031_J0035_上半期分_p1 + J1341_d & ""
                    strSQL2 += ",J1515 =  " & 施設決算見込額_J0011_J0015_上半期分_p1 + 副陽子線施設決算見込額_J0031_J0035_上半期分_p1 + J1345_d & ""

                    ' The KBN 7113 amounts are stored unchanged.
                    strSQL2 += ",J1621 =  " & 施設決算見込額_J0011_J0015_下半期分 & ""
                    strSQL2 += ",J1631 =  " & 副陽子線施設決算見込額_J0031_J0035_下半期分 & ""

                    strSQL2 += ",J1801 =  " & k_1 & ""
                    strSQL2 += ",J1805 =  " & k_2 & ""
                    ' The same pattern again, using the KBN 7113 amounts with k_1 and k_2.
                    strSQL2 += ",J1811 =  " & 施設決算見込額_J0011_J0015_下半期分 + 副陽子線施設決算見込額_J0031_J0035_下半期分 + k_1 & ""
                    strSQL2 += ",J1815 =  " & 施設決算見込額_J0011_J0015_下半期分 + 副陽子線施設決算見込額_J0031_J0035_下半期分 + k_2 & ""

                    ' The KBN 7211 amounts are stored unchanged.
                    strSQL2 += ",J2021 =  " & 施設額_J0011_J0015_KBN7211 & ""
                    strSQL2 += ",J2031 =  " & 副陽子線施設額_J0031_J0035_KBN7211 & ""

                    ' J2201 written here is the DIV 3 row's own sum. The J2201 added into J2211
                    ' below comes from the DIV 4 row instead.
                    strSQL2 += ",J2201 =  " & J2041_d & ""
                    strSQL2 += ",J2205 =  " & J2045_d & ""
                    ' Besides the two KBN 7211 amounts and J2041_d, J2211 adds J2201 from the DIV
                    ' 4 row with the same NENDO, TCD and HCD, read as stored at this moment. This
                    ' method writes only DIV 3 rows, so that value never comes from this run.
                    ' Example: 100 + 20 + 30 + 40 = 190.
                    strSQL2 += ",J2211 =  " & 施設額_J0011_J0015_KBN7211 + 副陽子線施設額_J0031_J0035_KBN7211 + J2041_d + Refer2("JISY07011", "J2201", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And DIV = 04", "") & ""
                    strSQL2 += ",J2215 =  " & 施設額_J0011_J0015_KBN7211 + 副陽子線施設額_J0031_J0035_KBN7211 + J2045_d + Refer2("JISY07011", "J2205", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And DIV = 04", "") & ""

                    ' The KBN 7212 amounts are stored unchanged.
                    strSQL2 += ",J2321 =  " & 施設額_J0011_J0015_KBN7212 & ""
                    strSQL2 += ",J2331 =  " & 副陽子線施設額_J0031_J0035_KBN7212 & ""
                    strSQL2 += ",J2501 =  " & J2341_d & ""
                    strSQL2 += ",J2505 =  " & J2345_d & ""
                    ' J2511 and J2515 follow the J2211 pattern, adding the DIV 4 row's J2501 or
                    ' J2505 to the KBN 7212 amounts and the matching sum.
                    strSQL2 += ",J2511 =  " & 施設額_J0011_J0015_KBN7212 + 副陽子線施設額_J0031_J0035_KBN7212 + J2341_d + Refer2("JISY07011", "J2501", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And DIV = 04", "") & ""
                    strSQL2 += ",J2515 =  " & 施設額_J0011_J0015_KBN7212 + 副陽子線施設額_J0031_J0035_KBN7212 + J2345_d + Refer2("JISY07011", "J2505", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And DIV = 04", "") & ""

                    ' The KBN 7213 amounts are stored unchanged.
                    strSQL2 += ",J2621 =  " & 施設額_J0011_J0015_KBN7213 & ""
                    strSQL2 += ",J2631 =  " & 副陽子線施設額_J0031_J0035_KBN7213 & ""
                    strSQL2 += ",J2801 =  " & J2641_d & ""
                    strSQL2 += ",J2805 =  " & J2645_d & ""
                    ' J2811 and J2815 follow the same pattern, adding the DIV 4 row's J2801 or
                    ' J2805 to the KBN 7213 amounts and the matching sum.
                    strSQL2 += ",J2811 =  " & 施設額_J0011_J0015_KBN7213 + 副陽子線施設額_J0031_J0035_KBN7213 + J2641_d + Refer2("JISY07011", "J2801", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And DIV = 04", "") & ""
                    strSQL2 += ",J2815 =  " & 施設額_J0011_J0015_KBN7213 + 副陽子線施設額_J0031_J0035_KBN7213 + J2645_d + Refer2("JISY07011", "J2805", "NENDO = '" & DR1("tb1_NENDO") & "' And TCD = " & DR1("tb1_TCD") & " And HCD = " & DR1("tb1_HCD") & " And DIV = 04", "") & ""

                    ' Keying on PKSEQ means each statement changes at most the one row that was
                    ' just read.
                    strSQL2 += " where PKSEQ = " & DR1("tb1_PKSEQ") & ";"

                    ' The UPDATE is sent while DR1 is still open and positioned on this row. The
                    ' next Read continues from the original result set.
                    db.ExecuteSql(strSQL2)
                End While

            End If

            ' This is reached only when the query and every UPDATE completed without throwing,
            ' including the no-rows case.
            returnCode = True

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception for diagnosis.
            Throw New Exception("J060111更51 " & ex.Message, ex)
        Finally
            ' This runs on success and on failure alike, so the reader is released before the
            ' result or the exception leaves the method.
            If DR1 IsNot Nothing Then
                DR1.Dispose()
            End If
        End Try

        ' Reached only on the success path, so the value returned is always True.
        Return returnCode
    End Function


End Class
