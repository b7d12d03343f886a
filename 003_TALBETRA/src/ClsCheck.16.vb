' Builds one SQL query that joins two per-insurer tables for the year and prefecture held in class
' fields, optionally pulls reference amounts from a third, and turns each returned row into one
' column of the shared two-dimensional array HJERRW. Each check item uses four slots spaced 80
' apart: a message code from slot 6 upward, the observed value from 86, a comparison value from
' 166 and a judgment mark from 246, after header slots 0 to 5. OUTCNT is shared state counting
' columns written so far, so repeated calls append rather than overwrite. Any database or
' conversion failure is rethrown with the method name prefixed.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class ClsCheck

    ''' <summary>
    ''' Returns True whenever every row has been processed; failures come out as exceptions, not as
    ''' False. g選択 picks the scope: 0 checks only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 checks every
    ''' insurer flagged with SEL = 1 in 保険者マスタ.
    ''' </summary>
    Public Function J06002CHK(ByVal g選択 As Integer) As Boolean 'NO177 

        Dim objRet As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained.
        Dim dbReader As Odbc.OdbcDataReader = Nothing 'NO230

        'SQL文の組立
        Dim strSQL As String = ""

        ' Every selected column is aliased with a tb1_, tb2_ or tb3_ prefix, and the loop below
        ' reads values only through these aliases, so a renamed alias must be changed in both
        ' places.
        strSQL = "SELECT "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TUKI As tb1_TUKI"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"

        ' Groups of four tb1 columns follow the pattern J2040nn, J2042nn, J2047nn, J2048nn; the
        ' first of each group is the item value and the other three feed the 理由書 mark.
        strSQL += ", tb1.J204001 As tb1_J204001"
        strSQL += ", tb1.J204201 As tb1_J204201"
        strSQL += ", tb1.J204701 As tb1_J204701"
        strSQL += ", tb1.J204801 As tb1_J204801"
        strSQL += ", tb1.J204002 As tb1_J204002"
        strSQL += ", tb1.J204202 As tb1_J204202"
        strSQL += ", tb1.J204702 As tb1_J204702"
        strSQL += ", tb1.J204802 As tb1_J204802"
        strSQL += ", tb1.J204003 As tb1_J204003"
        strSQL += ", tb1.J204203 As tb1_J204203"
        strSQL += ", tb1.J204703 As tb1_J204703"
        strSQL += ", tb1.J204803 As tb1_J204803"
        strSQL += ", tb1.J204004 As tb1_J204004"
        strSQL += ", tb1.J204204 As tb1_J204204"
        strSQL += ", tb1.J204704 As tb1_J204704"
        strSQL += ", tb1.J204804 As tb1_J204804"
        strSQL += ", tb1.J204005 As tb1_J204005"
        strSQL += ", tb1.J204205 As tb1_J204205"
        strSQL += ", tb1.J204705 As tb1_J204705"
        strSQL += ", tb1.J204805 As tb1_J204805"
        strSQL += ", tb1.J204006 As tb1_J204006"
        strSQL += ", tb1.J204206 As tb1_J204206"
        strSQL += ", tb1.J204706 As tb1_J204706"
        strSQL += ", tb1.J204806 As tb1_J204806"
        strSQL += ", tb1.J204007 As tb1_J204007"
        strSQL += ", tb1.J204207 As tb1_J204207"
        strSQL += ", tb1.J204707 As tb1_J204707"
        strSQL += ", tb1.J204807 As tb1_J204807"
        strSQL += ", tb1.J2205 As tb1_J2205"

        ' J0011, J0015 and J0022 are the divisors for the three ratios computed per row;
        ' J2202/J2212, J2207/J2217 and J2208/J2218 are compared pairwise.
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0015 As tb1_J0015"
        strSQL += ", tb1.J2202 As tb1_J2202"
        strSQL += ", tb1.J2212 As tb1_J2212"
        strSQL += ", tb1.J2207 As tb1_J2207"
        strSQL += ", tb1.J2217 As tb1_J2217"
        strSQL += ", tb1.J204008 As tb1_J204008"
        strSQL += ", tb1.J204208 As tb1_J204208"
        strSQL += ", tb1.J204708 As tb1_J204708"
        strSQL += ", tb1.J204808 As tb1_J204808"
        strSQL += ", tb1.J204009 As tb1_J204009"
        strSQL += ", tb1.J204209 As tb1_J204209"
        strSQL += ", tb1.J204709 As tb1_J204709"
        strSQL += ", tb1.J204809 As tb1_J204809"
        strSQL += ", tb1.J0022 As tb1_J0022"
        strSQL += ", tb1.J2208 As tb1_J2208"
        strSQL += ", tb1.J2218 As tb1_J2218"


        ' tb2 mirrors the tb1 layout with J3040nn groups, giving the second set of items written
        ' to slots 13 to 19 and 31 to 32.
        strSQL += ", tb2.J304001 As tb2_J304001"
        strSQL += ", tb2.J304201 As tb2_J304201"
        strSQL += ", tb2.J304701 As tb2_J304701"
        strSQL += ", tb2.J304801 As tb2_J304801"
        strSQL += ", tb2.J304002 As tb2_J304002"
        strSQL += ", tb2.J304202 As tb2_J304202"
        strSQL += ", tb2.J304702 As tb2_J304702"
        strSQL += ", tb2.J304802 As tb2_J304802"
        strSQL += ", tb2.J304003 As tb2_J304003"
        strSQL += ", tb2.J304203 As tb2_J304203"
        strSQL += ", tb2.J304703 As tb2_J304703"
        strSQL += ", tb2.J304803 As tb2_J304803"
        strSQL += ", tb2.J304004 As tb2_J304004"
        strSQL += ", tb2.J304204 As tb2_J304204"
        strSQL += ", tb2.J304704 As tb2_J304704"
        strSQL += ", tb2.J304804 As tb2_J304804"
        strSQL += ", tb2.J304005 As tb2_J304005"
        strSQL += ", tb2.J304205 As tb2_J304205"
        strSQL += ", tb2.J304705 As tb2_J304705"
        strSQL += ", tb2.J304805 As tb2_J304805"
        strSQL += ", tb2.J304006 As tb2_J304006"
        strSQL += ", tb2.J304206 As tb2_J304206"
        strSQL += ", tb2.J304706 As tb2_J304706"
        strSQL += ", tb2.J304806 As tb2_J304806"
        strSQL += ", tb2.J304007 As tb2_J304007"
        strSQL += ", tb2.J304207 As tb2_J304207"
        strSQL += ", tb2.J304707 As tb2_J304707"
        strSQL += ", tb2.J304807 As tb2_J304807"
        strSQL += ", tb2.J3205 As tb2_J3205"
        ' J5212 and J5217 here, with J5219 below, are the numerators of the 国保, 後期 and 介護 ratios.
        strSQL += ", tb2.J5212 As tb2_J5212"
        strSQL += ", tb2.J5217 As tb2_J5217"

        strSQL += ", tb2.J5211 As tb2_J5211"
        strSQL += ", tb2.J5191 As tb2_J5191"
        strSQL += ", tb2.J2191 As tb2_J2191"
        strSQL += ", tb2.J3191 As tb2_J3191"

        strSQL += ", tb2.J3202 As tb2_J3202"
        strSQL += ", tb2.J3212 As tb2_J3212"
        strSQL += ", tb2.J3207 As tb2_J3207"
        strSQL += ", tb2.J3217 As tb2_J3217"
        strSQL += ", tb2.J304008 As tb2_J304008"
        strSQL += ", tb2.J304208 As tb2_J304208"
        strSQL += ", tb2.J304708 As tb2_J304708"
        strSQL += ", tb2.J304808 As tb2_J304808"
        strSQL += ", tb2.J304009 As tb2_J304009"
        strSQL += ", tb2.J304209 As tb2_J304209"
        strSQL += ", tb2.J304709 As tb2_J304709"
        strSQL += ", tb2.J304809 As tb2_J304809"
        strSQL += ", tb2.J5219 As tb2_J5219"
        strSQL += ", tb2.J3208 As tb2_J3208"
        strSQL += ", tb2.J3218 As tb2_J3218"
        ' Only these two tb3 columns are read; they supply the comparison amounts for the ６欄
        ' checks.
        strSQL += ", tb3.J0051 As tb3_J0051"
        strSQL += ", tb3.J0061 As tb3_J0061"

        ' JISY07001 drives the query; its year, prefecture and insurer keys link the other two
        ' tables.
        strSQL += " FROM JISY07001 As tb1 "
        ' The LEFT JOIN keeps a row even when JISY06 has no DIV=01 entry for the same year,
        ' prefecture and insurer; its columns then arrive as DBNull and the defaults of "0"
        ' remain.
        strSQL += " LEFT JOIN JISY06 As tb3"
        strSQL += " ON(tb3.NENDO=tb1.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.DIV=01)"

        ' The INNER JOIN drops any JISY07001 row lacking a JISY07002 row with the same year,
        ' prefecture, insurer and DIV, so such insurers produce no output column.
        strSQL += " INNER JOIN JISY07002 As tb2 On tb1.NENDO =  tb2.NENDO AND tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD AND tb1.DIV =  tb2.DIV"

        ' The year is quoted with single quotes doubled, while the prefecture and insurer numbers
        ' are appended unquoted via ToString. With g選択 = 0 the row's HCD must equal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ;
        ' with g選択 = 1 the subquery on 保険者マスタ must return 1. Any other g選択 value matches nothing.
        ' Insurer numbers are further limited to 1 through 299 and DIV to 01.
        strSQL += " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 AND tb1.DIV=01 "

        ' Set before the Try; since the method either throws or reaches the assignment of True,
        ' False is never actually returned.
        objRet = False
        Try

            'SQL文の実行
            dbReader = dbj.ExecuteSql2(strSQL)
            ' An empty result leaves OUTCNT and HJERRW untouched.
            With dbReader
                If .HasRows Then
                    Do Until dbReader.Read = False

                        Dim JNENDO As Date '数値認識用の年度(AddMonth演算用) NO230
                        ' NENDO is converted to Date for each row; if the stored value cannot be
                        ' converted, the exception is caught below and rethrown with the method
                        ' name.
                        JNENDO = CType(dbReader("tb1_NENDO"), Date) ' NO230

                        ' Holds the tb3 amounts as text; each slot starts as "0" so that a missing
                        ' JISY06 row or a null column yields zero after Val.
                        Dim str0176(2) As String

                        '2021/02/05 NO318 
                        '標準負担額表示

                        For i As Integer = 0 To 2
                            str0176(i) = "0"
                        Next

                        If .HasRows Then
                            ' DBNull is tested per column, so one null amount does not discard the
                            ' other.
                            If Not IsDBNull(dbReader("tb3_J0051")) Then
                                str0176(0) = dbReader("tb3_J0051")

                            End If
                            If Not IsDBNull(dbReader("tb3_J0061")) Then
                                str0176(1) = dbReader("tb3_J0061")
                            End If

                        End If

                        ' Each ratio guards its divisor: a zero J0011 gives 国保 = 0 rather than a
                        ' division error. For example J5212 = 150 and J0011 = 10000 give 0.015.
                        Dim 国保 As Decimal
                        Dim 後期 As Decimal
                        Dim 介護 As Decimal

                        ' 0割為す
                        国保 = If(dbReader("tb1_J0011") = 0, 0, dbReader("tb2_J5212") / dbReader("tb1_J0011"))
                        後期 = If(dbReader("tb1_J0015") = 0, 0, dbReader("tb2_J5217") / dbReader("tb1_J0015"))

                        ' Val turns the text into a number, giving 0 for "0" or for text that does
                        ' not begin with digits.
                        Dim 国保_標準負担 As Decimal
                        国保_標準負担 = Val(str0176(0))

                        Dim 後期_標準負担 As Decimal
                        後期_標準負担 = Val(str0176(1))

                        '2021/02/01 介護標準負担額のソース修正 NO317 
                        ' 0割為す
                        介護 = If(dbReader("tb1_J0022") = 0, 0, dbReader("tb2_J5219") / dbReader("tb1_J0022"))

                        ' OUTCNT is advanced before use, so this row's column index is one more
                        ' than the count before it. ReDim Preserve may only resize the last
                        ' dimension, which is why the first bound stays fixed at 400 while the
                        ' column count grows one row at a time.
                        OUTCNT = OUTCNT + 1
                        ReDim Preserve HJERRW(400, OUTCNT)

                        ' Slots 0 to 5 form the header: year, month (empty text when TUKI is
                        ' null), prefecture number, insurer number, and two fixed strings that are
                        ' the same for every column this method writes.
                        HJERRW(0, OUTCNT) = dbReader("tb1_NENDO") '年度
                        If Not IsDBNull(dbReader("tb1_TUKI")) Then
                            HJERRW(1, OUTCNT) = dbReader("tb1_TUKI") '月
                        Else
                            HJERRW(1, OUTCNT) = "" '月
                        End If
                        HJERRW(2, OUTCNT) = dbReader("tb1_TCD") '都道府県番号 NO308
                        HJERRW(3, OUTCNT) = dbReader("tb1_HCD") '保険者番号
                        HJERRW(4, OUTCNT) = "703" 'ファイル名(引数())ｺｰﾄﾞのみ
                        HJERRW(5, OUTCNT) = "様式第６（その２）" 'ファイル名(引数())

                        ' A message code is set only when the item value is non-empty; an empty
                        ' value leaves the code slot as "".
                        HJERRW(6, OUTCNT) = If(dbReader("tb1_J204001") = "", "", "EJ06216") 'NO0206
                        '項目値 1~5
                        HJERRW(86, OUTCNT) = dbReader("tb1_J204001") '項目値
                        ' The 可否 slot stays empty for these value items; only the 理由書 mark at
                        ' offset 246 carries a judgment.
                        HJERRW(166, OUTCNT) = "" '可否
                        ' The mark is ○ when any of the three companion columns is non-zero and △
                        ' when all three are zero. Or does not short-circuit, so all three columns
                        ' are read.
                        HJERRW(246, OUTCNT) = If(dbReader("tb1_J204201") <> 0 Or dbReader("tb1_J204701") <> 0 Or dbReader("tb1_J204801") <> 0, "○", "△") '理由書
                        '
                        HJERRW(7, OUTCNT) = If(dbReader("tb1_J204002") = "", "", "EJ06217") 'NO0206
                        '項目値 6~10
                        HJERRW(87, OUTCNT) = dbReader("tb1_J204002") '項目値
                        HJERRW(167, OUTCNT) = "" '可否
                        HJERRW(247, OUTCNT) = If(dbReader("tb1_J204202") <> 0 Or dbReader("tb1_J204702") <> 0 Or dbReader("tb1_J204802") <> 0, "○", "△") '理由書
                        '
                        HJERRW(8, OUTCNT) = If(dbReader("tb1_J204003") = "", "", "EJ06218") 'NO0206
                        '項目値 11~15
                        HJERRW(88, OUTCNT) = dbReader("tb1_J204003") '項目値
                        HJERRW(168, OUTCNT) = "" '可否
                        HJERRW(248, OUTCNT) = If(dbReader("tb1_J204203") <> 0 Or dbReader("tb1_J204703") <> 0 Or dbReader("tb1_J204803") <> 0, "○", "△") '理由書
                        '
                        HJERRW(9, OUTCNT) = If(dbReader("tb1_J204004") = "", "", "EJ06219") 'NO0206
                        '項目値 16~20
                        HJERRW(89, OUTCNT) = dbReader("tb1_J204004") '項目値
                        HJERRW(169, OUTCNT) = "" '可否
                        HJERRW(249, OUTCNT) = If(dbReader("tb1_J204204") <> 0 Or dbReader("tb1_J204704") <> 0 Or dbReader("tb1_J204804") <> 0, "○", "△") '理由書
                        '
                        HJERRW(10, OUTCNT) = If(dbReader("tb1_J204005") = "", "", "EJ06220") 'NO0206
                        '項目値 21~25
                        HJERRW(90, OUTCNT) = dbReader("tb1_J204005") '項目値
                        HJERRW(170, OUTCNT) = "" '可否
                        HJERRW(250, OUTCNT) = If(dbReader("tb1_J204205") <> 0 Or dbReader("tb1_J204705") <> 0 Or dbReader("tb1_J204805") <> 0, "○", "△") '理由書
                        '
                        HJERRW(11, OUTCNT) = If(dbReader("tb1_J204006") = "", "", "EJ06221") 'NO0206
                        '項目値 26~30
                        HJERRW(91, OUTCNT) = dbReader("tb1_J204006") '項目値
                        HJERRW(171, OUTCNT) = "" '可否
                        HJERRW(251, OUTCNT) = If(dbReader("tb1_J204206") <> 0 Or dbReader("tb1_J204706") <> 0 Or dbReader("tb1_J204806") <> 0, "○", "△") '理由書
                        '
                        HJERRW(12, OUTCNT) = If(dbReader("tb1_J204007") = "", "", "EJ06222") 'NO0206
                        '項目値 31~35
                        HJERRW(92, OUTCNT) = dbReader("tb1_J204007") '項目値
                        HJERRW(172, OUTCNT) = "" '可否
                        HJERRW(252, OUTCNT) = If(dbReader("tb1_J204207") <> 0 Or dbReader("tb1_J204707") <> 0 Or dbReader("tb1_J204807") <> 0, "○", "△") '理由書
                        '
                        HJERRW(13, OUTCNT) = If(dbReader("tb2_J304001") = "", "", "EJ06223") 'NO0206
                        '項目値 1~5
                        HJERRW(93, OUTCNT) = dbReader("tb2_J304001") '項目値
                        HJERRW(173, OUTCNT) = "" '可否
                        ' From here the same pattern repeats for tb2 columns, filling slots 13 to
                        ' 19 with codes EJ06223 to EJ06229.
                        HJERRW(253, OUTCNT) = If(dbReader("tb2_J304201") <> 0 Or dbReader("tb2_J304701") <> 0 Or dbReader("tb2_J304801") <> 0, "○", "△") '理由書
                        '
                        HJERRW(14, OUTCNT) = If(dbReader("tb2_J304002") = "", "", "EJ06224") 'NO0206
                        '項目値 6~10
                        HJERRW(94, OUTCNT) = dbReader("tb2_J304002") '項目値
                        HJERRW(174, OUTCNT) = "" '可否
                        HJERRW(254, OUTCNT) = If(dbReader("tb2_J304202") <> 0 Or dbReader("tb2_J304702") <> 0 Or dbReader("tb2_J304802") <> 0, "○", "△") '理由書
                        '
                        HJERRW(15, OUTCNT) = If(dbReader("tb2_J304003") = "", "", "EJ06225") 'NO0206
                        '項目値 11~15
                        HJERRW(95, OUTCNT) = dbReader("tb2_J304003") '項目値
                        HJERRW(175, OUTCNT) = "" '可否
                        HJERRW(255, OUTCNT) = If(dbReader("tb2_J304203") <> 0 Or dbReader("tb2_J304703") <> 0 Or dbReader("tb2_J304803") <> 0, "○", "△") '理由書
                        '
                        HJERRW(16, OUTCNT) = If(dbReader("tb2_J304004") = "", "", "EJ06226") 'NO0206
                        '項目値 16~20
                        HJERRW(96, OUTCNT) = dbReader("tb2_J304004") '項目値
                        HJERRW(176, OUTCNT) = "" '可否
                        HJERRW(256, OUTCNT) = If(dbReader("tb2_J304204") <> 0 Or dbReader("tb2_J304704") <> 0 Or dbReader("tb2_J304804") <> 0, "○", "△") '理由書
                        '
                        HJERRW(17, OUTCNT) = If(dbReader("tb2_J304005") = "", "", "EJ06227") 'NO0206
                        '項目値 21~25
                        HJERRW(97, OUTCNT) = dbReader("tb2_J304005") '項目値
                        HJERRW(177, OUTCNT) = "" '可否
                        HJERRW(257, OUTCNT) = If(dbReader("tb2_J304205") <> 0 Or dbReader("tb2_J304705") <> 0 Or dbReader("tb2_J304805") <> 0, "○", "△") '理由書
                        '
                        HJERRW(18, OUTCNT) = If(dbReader("tb2_J304006") = "", "", "EJ06228") 'NO0206
                        '項目値 26~30
                        HJERRW(98, OUTCNT) = dbReader("tb2_J304006") '項目値
                        HJERRW(178, OUTCNT) = "" '可否
                        HJERRW(258, OUTCNT) = If(dbReader("tb2_J304206") <> 0 Or dbReader("tb2_J304706") <> 0 Or dbReader("tb2_J304806") <> 0, "○", "△") '理由書
                        '
                        HJERRW(19, OUTCNT) = If(dbReader("tb2_J304007") = "", "", "EJ06229") 'NO0206
                        '項目値 31~35
                        HJERRW(99, OUTCNT) = dbReader("tb2_J304007") '項目値
                        HJERRW(179, OUTCNT) = "" '可否
                        HJERRW(259, OUTCNT) = If(dbReader("tb2_J304207") <> 0 Or dbReader("tb2_J304707") <> 0 Or dbReader("tb2_J304807") <> 0, "○", "△") '理由書

                        '５欄
                        HJERRW(20, OUTCNT) = If((dbReader("tb1_J2205") + 0 + dbReader("tb2_J3205") + 0 > 0), "EJ06237", "")
                        ' The 国保 code set just above requires J2205 + J3205 to be positive. The
                        ' ratio is shown with eight decimals, e.g. 0.015 becomes "0.01500000",
                        ' against the fixed comparison "0.01000000"; the mark is ○ only when the
                        ' ratio is strictly above 0.01, so exactly 0.01 gives ×.
                        HJERRW(100, OUTCNT) = Val(国保).ToString("#,0.00000000")
                        HJERRW(180, OUTCNT) = Val(0.01).ToString("#,0.00000000")
                        HJERRW(260, OUTCNT) = If(国保 > 0.01, "○", "×")

                        ' Unlike the 国保 line, this code also needs a non-zero J0015, so a zero
                        ' divisor leaves the code empty even though 後期 is then 0 and the mark is
                        ' ×.
                        HJERRW(21, OUTCNT) = If(((dbReader("tb1_J2205") + dbReader("tb2_J3205")) + 0 > 0) And dbReader("tb1_J0015") <> 0, "EJ06238", "")
                        HJERRW(101, OUTCNT) = Val(後期).ToString("#,0.00000000")
                        HJERRW(181, OUTCNT) = Val(0.01).ToString("#,0.00000000")
                        HJERRW(261, OUTCNT) = If(後期 > 0.01, "○", "×")

                        '６欄
                        HJERRW(22, OUTCNT) = "EJ06239"
                        ' The ６欄 codes are always set. J5211 is compared with the tb3 J0051
                        ' amount: equal gives ○, any difference △; e.g. 52000 against "52000" from
                        ' tb3 is ○, and a missing tb3 row compares with 0.
                        HJERRW(102, OUTCNT) = Val(dbReader("tb2_J5211") + 0).ToString("#,0")
                        HJERRW(182, OUTCNT) = Val(国保_標準負担).ToString("#,0")
                        HJERRW(262, OUTCNT) = If(dbReader("tb2_J5211") + 0 = 国保_標準負担, "○", "△")

                        HJERRW(23, OUTCNT) = "EJ06240"
                        HJERRW(103, OUTCNT) = Val(dbReader("tb2_J5191") + 0).ToString("#,0")
                        HJERRW(183, OUTCNT) = Val(後期_標準負担).ToString("#,0")
                        HJERRW(263, OUTCNT) = If(dbReader("tb2_J5191") + 0 = 後期_標準負担, "○", "△")

                        '７欄
                        HJERRW(24, OUTCNT) = "EJ06241"
                        ' The ７欄 total check requires J5191 to equal J2191 plus J3191 exactly; any
                        ' difference gives × rather than △.
                        HJERRW(104, OUTCNT) = Val(dbReader("tb2_J5191") + 0).ToString("#,0")
                        HJERRW(184, OUTCNT) = Val(dbReader("tb2_J2191") + dbReader("tb2_J3191") + 0).ToString("#,0")
                        HJERRW(264, OUTCNT) = If(dbReader("tb2_J5191") + 0 = dbReader("tb2_J2191") + dbReader("tb2_J3191") + 0, "○", "×")

                        '８欄
                        HJERRW(25, OUTCNT) = "EJ06244"
                        HJERRW(105, OUTCNT) = Val(dbReader("tb1_J2202") + 0).ToString("#,0")
                        HJERRW(185, OUTCNT) = Val(dbReader("tb1_J2212") + 0).ToString("#,0")
                        ' Rows ８ to １１ and １３ use the same rule: the first amount must not exceed
                        ' the second. For example J2202 = 800 and J2212 = 1000 gives ○, while 1200
                        ' against 1000 gives △.
                        HJERRW(265, OUTCNT) = If(dbReader("tb1_J2202") + 0 <= dbReader("tb1_J2212") + 0, "○", "△")

                        '９欄
                        HJERRW(26, OUTCNT) = "EJ06245"
                        HJERRW(106, OUTCNT) = Val(dbReader("tb1_J2207") + 0).ToString("#,0")
                        HJERRW(186, OUTCNT) = Val(dbReader("tb1_J2217") + 0).ToString("#,0")
                        HJERRW(266, OUTCNT) = If(dbReader("tb1_J2207") + 0 <= dbReader("tb1_J2217") + 0, "○", "△")

                        '１０欄
                        HJERRW(27, OUTCNT) = "EJ06246"
                        HJERRW(107, OUTCNT) = Val(dbReader("tb2_J3202") + 0).ToString("#,0")
                        HJERRW(187, OUTCNT) = Val(dbReader("tb2_J3212") + 0).ToString("#,0")
                        HJERRW(267, OUTCNT) = If(dbReader("tb2_J3202") + 0 <= dbReader("tb2_J3212") + 0, "○", "△")

                        '１１欄
                        HJERRW(28, OUTCNT) = "EJ06247"
                        HJERRW(108, OUTCNT) = Val(dbReader("tb2_J3207") + 0).ToString("#,0")
                        HJERRW(188, OUTCNT) = Val(dbReader("tb2_J3217") + 0).ToString("#,0")
                        HJERRW(268, OUTCNT) = If(dbReader("tb2_J3207") + 0 <= dbReader("tb2_J3217") + 0, "○", "△")
                        '
                        HJERRW(29, OUTCNT) = If(dbReader("tb1_J204008") = "", "", "EJ06250") 'NO0206
                        '項目値 36~40
                        HJERRW(109, OUTCNT) = dbReader("tb1_J204008") '項目値
                        HJERRW(189, OUTCNT) = "" '可否
                        ' Slots 29 to 32 carry four more value items, two from tb1 and two from
                        ' tb2, with the same empty-value and 理由書 rules as slots 6 to 19.
                        HJERRW(269, OUTCNT) = If(dbReader("tb1_J204208") <> 0 Or dbReader("tb1_J204708") <> 0 Or dbReader("tb1_J204808") <> 0, "○", "△") '理由書
                        '
                        HJERRW(30, OUTCNT) = If(dbReader("tb1_J204009") = "", "", "EJ06251") 'NO0206
                        '項目値 41~45
                        HJERRW(110, OUTCNT) = dbReader("tb1_J204009") '項目値
                        HJERRW(190, OUTCNT) = "" '可否
                        HJERRW(270, OUTCNT) = If(dbReader("tb1_J204209") <> 0 Or dbReader("tb1_J204709") <> 0 Or dbReader("tb1_J204809") <> 0, "○", "△") '理由書
                        '
                        HJERRW(31, OUTCNT) = If(dbReader("tb2_J304008") = "", "", "EJ06252") 'NO0206
                        '項目値 46~50
                        HJERRW(111, OUTCNT) = dbReader("tb2_J304008") '項目値
                        HJERRW(191, OUTCNT) = "" '可否
                        HJERRW(271, OUTCNT) = If(dbReader("tb2_J304208") <> 0 Or dbReader("tb2_J304708") <> 0 Or dbReader("tb2_J304808") <> 0, "○", "△") '理由書
                        '
                        HJERRW(32, OUTCNT) = If(dbReader("tb2_J304009") = "", "", "EJ06253") 'NO0206
                        '項目値 51~55
                        HJERRW(112, OUTCNT) = dbReader("tb2_J304009") '項目値
                        HJERRW(192, OUTCNT) = "" '可否
                        HJERRW(272, OUTCNT) = If(dbReader("tb2_J304209") <> 0 Or dbReader("tb2_J304709") <> 0 Or dbReader("tb2_J304809") <> 0, "○", "△") '理由書

                        '１２欄
                        HJERRW(33, OUTCNT) = If(((dbReader("tb1_J2205") + dbReader("tb2_J3205") + 0) > 0) And dbReader("tb1_J0022") <> 0, "EJ06256", "")
                        ' Same threshold rule as 国保, using J5219 over J0022; the code at slot 33
                        ' needs both a positive J2205 + J3205 and a non-zero J0022.
                        HJERRW(113, OUTCNT) = Val(介護).ToString("#,0.00000000")
                        HJERRW(193, OUTCNT) = Val(0.01).ToString("#,0.00000000")
                        HJERRW(273, OUTCNT) = If(介護 > 0.01, "○", "×")

                        '１３欄
                        HJERRW(34, OUTCNT) = "EJ06258"
                        HJERRW(114, OUTCNT) = Val(dbReader("tb1_J2208") + 0).ToString("#,0")
                        HJERRW(194, OUTCNT) = Val(dbReader("tb1_J2218") + 0).ToString("#,0")
                        HJERRW(274, OUTCNT) = If(dbReader("tb1_J2208") + 0 <= dbReader("tb1_J2218") + 0, "○", "△")

                        ' The second １３欄 check applies the same not-greater-than rule to the tb2
                        ' pair J3208 and J3218.
                        HJERRW(35, OUTCNT) = "EJ06259"
                        HJERRW(115, OUTCNT) = Val(dbReader("tb2_J3208") + 0).ToString("#,0")
                        HJERRW(195, OUTCNT) = Val(dbReader("tb2_J3218") + 0).ToString("#,0")
                        HJERRW(275, OUTCNT) = If(dbReader("tb2_J3208") + 0 <= dbReader("tb2_J3218") + 0, "○", "△")

                    Loop

                End If
            End With
            'クローズ
            dbReader.Dispose()
            ' Cleared after disposal so the Finally block does not dispose it a second time.
            dbReader = Nothing
            '--------------------
        Catch ex As Exception
            ' The original exception is kept as InnerException; the message gains the method name
            ' so callers can tell which check failed.
            Throw New Exception("J06002CHK " & ex.Message, ex)
        Finally
            ' Covers the failure path, where the explicit disposal inside the Try was skipped.
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If

        End Try

        ' Reached only when no exception escaped the Try block.
        objRet = True
        Return objRet

    End Function




End Class
