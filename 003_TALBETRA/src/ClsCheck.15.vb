' Reads one form's rows (form type 702, "様式第６（その１）（続紙）") from JISY07001 through ODBC for one year
' and prefecture, and appends one result column per row to the shared two-dimensional array
' HJERRW, counted by the shared OUTCNT. g選択 picks the scope: 0 means only the insurer in
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 means every insurer of the prefecture whose 保険者マスタ row has SEL=1. For each
' of 30 items (15 J204 columns, then 15 J104 columns) it stores an error code when the item's text
' is non-empty, the text itself, a blank, and a ○/△ mark taken from three numeric companion
' columns. OUTCNT and HJERRW are not reset here, so results pile up after whatever earlier calls
' left in them.
Partial Public Class ClsCheck

    Public Function J06001ZCHK(ByVal g選択 As Integer) As Boolean

        ' The reader is declared outside Try so that Finally can dispose it when the query or a
        ' row fails partway.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim w_SQL As String = ""
        Dim w_NENDO As Date

        w_SQL = ""
        ' Each item number 001 to 015 is selected as four columns, with 0, 2, 7 or 8 as the digit
        ' after J104/J204; the 0 column is compared with "" as text and the 2, 7 and 8 columns are
        ' the numbers tested for the mark.
        w_SQL &= "SELECT "
        w_SQL &= " tb1.NENDO As tb1_NENDO"
        w_SQL &= ", tb1.TUKI As tb1_TUKI"
        w_SQL &= ", tb1.TCD As tb1_TCD"
        w_SQL &= ", tb1.HCD As tb1_HCD"

        ' J104 items are selected first but are written after the J204 items (rows 21 to 35
        ' instead of 6 to 20); select order does not matter because every value is read by its
        ' alias.
        w_SQL &= ", tb1.J104001 As tb1_J104001"
        w_SQL &= ", tb1.J104201 As tb1_J104201"
        w_SQL &= ", tb1.J104701 As tb1_J104701"
        w_SQL &= ", tb1.J104801 As tb1_J104801"
        w_SQL &= ", tb1.J104002 As tb1_J104002"
        w_SQL &= ", tb1.J104202 As tb1_J104202"
        w_SQL &= ", tb1.J104702 As tb1_J104702"
        w_SQL &= ", tb1.J104802 As tb1_J104802"
        w_SQL &= ", tb1.J104003 As tb1_J104003"
        w_SQL &= ", tb1.J104203 As tb1_J104203"
        w_SQL &= ", tb1.J104703 As tb1_J104703"
        w_SQL &= ", tb1.J104803 As tb1_J104803"
        w_SQL &= ", tb1.J104004 As tb1_J104004"
        w_SQL &= ", tb1.J104204 As tb1_J104204"
        w_SQL &= ", tb1.J104704 As tb1_J104704"
        w_SQL &= ", tb1.J104804 As tb1_J104804"
        w_SQL &= ", tb1.J104005 As tb1_J104005"
        w_SQL &= ", tb1.J104205 As tb1_J104205"
        w_SQL &= ", tb1.J104705 As tb1_J104705"
        w_SQL &= ", tb1.J104805 As tb1_J104805"
        w_SQL &= ", tb1.J104006 As tb1_J104006"
        w_SQL &= ", tb1.J104206 As tb1_J104206"
        w_SQL &= ", tb1.J104706 As tb1_J104706"
        w_SQL &= ", tb1.J104806 As tb1_J104806"
        w_SQL &= ", tb1.J104007 As tb1_J104007"
        w_SQL &= ", tb1.J104207 As tb1_J104207"
        w_SQL &= ", tb1.J104707 As tb1_J104707"
        w_SQL &= ", tb1.J104807 As tb1_J104807"
        w_SQL &= ", tb1.J104008 As tb1_J104008"
        w_SQL &= ", tb1.J104208 As tb1_J104208"
        w_SQL &= ", tb1.J104708 As tb1_J104708"
        w_SQL &= ", tb1.J104808 As tb1_J104808"
        w_SQL &= ", tb1.J104009 As tb1_J104009"
        w_SQL &= ", tb1.J104209 As tb1_J104209"
        w_SQL &= ", tb1.J104709 As tb1_J104709"
        w_SQL &= ", tb1.J104809 As tb1_J104809"
        w_SQL &= ", tb1.J104010 As tb1_J104010"
        w_SQL &= ", tb1.J104210 As tb1_J104210"
        w_SQL &= ", tb1.J104710 As tb1_J104710"
        w_SQL &= ", tb1.J104810 As tb1_J104810"
        w_SQL &= ", tb1.J104011 As tb1_J104011"
        w_SQL &= ", tb1.J104211 As tb1_J104211"
        w_SQL &= ", tb1.J104711 As tb1_J104711"
        w_SQL &= ", tb1.J104811 As tb1_J104811"
        w_SQL &= ", tb1.J104012 As tb1_J104012"
        w_SQL &= ", tb1.J104212 As tb1_J104212"
        w_SQL &= ", tb1.J104712 As tb1_J104712"
        w_SQL &= ", tb1.J104812 As tb1_J104812"
        w_SQL &= ", tb1.J104013 As tb1_J104013"
        w_SQL &= ", tb1.J104213 As tb1_J104213"
        w_SQL &= ", tb1.J104713 As tb1_J104713"
        w_SQL &= ", tb1.J104813 As tb1_J104813"
        w_SQL &= ", tb1.J104014 As tb1_J104014"
        w_SQL &= ", tb1.J104214 As tb1_J104214"
        w_SQL &= ", tb1.J104714 As tb1_J104714"
        w_SQL &= ", tb1.J104814 As tb1_J104814"
        w_SQL &= ", tb1.J104015 As tb1_J104015"
        w_SQL &= ", tb1.J104215 As tb1_J104215"
        w_SQL &= ", tb1.J104715 As tb1_J104715"
        w_SQL &= ", tb1.J104815 As tb1_J104815"

        ' J204 item columns, which fill rows 6 to 20 of each result column.
        w_SQL &= ", tb1.J204001 As tb1_J204001"
        w_SQL &= ", tb1.J204201 As tb1_J204201"
        w_SQL &= ", tb1.J204701 As tb1_J204701"
        w_SQL &= ", tb1.J204801 As tb1_J204801"
        w_SQL &= ", tb1.J204002 As tb1_J204002"
        w_SQL &= ", tb1.J204202 As tb1_J204202"
        w_SQL &= ", tb1.J204702 As tb1_J204702"
        w_SQL &= ", tb1.J204802 As tb1_J204802"
        w_SQL &= ", tb1.J204003 As tb1_J204003"
        w_SQL &= ", tb1.J204203 As tb1_J204203"
        w_SQL &= ", tb1.J204703 As tb1_J204703"
        w_SQL &= ", tb1.J204803 As tb1_J204803"
        w_SQL &= ", tb1.J204004 As tb1_J204004"
        w_SQL &= ", tb1.J204204 As tb1_J204204"
        w_SQL &= ", tb1.J204704 As tb1_J204704"
        w_SQL &= ", tb1.J204804 As tb1_J204804"
        w_SQL &= ", tb1.J204005 As tb1_J204005"
        w_SQL &= ", tb1.J204205 As tb1_J204205"
        w_SQL &= ", tb1.J204705 As tb1_J204705"
        w_SQL &= ", tb1.J204805 As tb1_J204805"
        w_SQL &= ", tb1.J204006 As tb1_J204006"
        w_SQL &= ", tb1.J204206 As tb1_J204206"
        w_SQL &= ", tb1.J204706 As tb1_J204706"
        w_SQL &= ", tb1.J204806 As tb1_J204806"
        w_SQL &= ", tb1.J204007 As tb1_J204007"
        w_SQL &= ", tb1.J204207 As tb1_J204207"
        w_SQL &= ", tb1.J204707 As tb1_J204707"
        w_SQL &= ", tb1.J204807 As tb1_J204807"
        w_SQL &= ", tb1.J204008 As tb1_J204008"
        w_SQL &= ", tb1.J204208 As tb1_J204208"
        w_SQL &= ", tb1.J204708 As tb1_J204708"
        w_SQL &= ", tb1.J204808 As tb1_J204808"
        w_SQL &= ", tb1.J204009 As tb1_J204009"
        w_SQL &= ", tb1.J204209 As tb1_J204209"
        w_SQL &= ", tb1.J204709 As tb1_J204709"
        w_SQL &= ", tb1.J204809 As tb1_J204809"
        w_SQL &= ", tb1.J204010 As tb1_J204010"
        w_SQL &= ", tb1.J204210 As tb1_J204210"
        w_SQL &= ", tb1.J204710 As tb1_J204710"
        w_SQL &= ", tb1.J204810 As tb1_J204810"
        w_SQL &= ", tb1.J204011 As tb1_J204011"
        w_SQL &= ", tb1.J204211 As tb1_J204211"
        w_SQL &= ", tb1.J204711 As tb1_J204711"
        w_SQL &= ", tb1.J204811 As tb1_J204811"
        w_SQL &= ", tb1.J204012 As tb1_J204012"
        w_SQL &= ", tb1.J204212 As tb1_J204212"
        w_SQL &= ", tb1.J204712 As tb1_J204712"
        w_SQL &= ", tb1.J204812 As tb1_J204812"
        w_SQL &= ", tb1.J204013 As tb1_J204013"
        w_SQL &= ", tb1.J204213 As tb1_J204213"
        w_SQL &= ", tb1.J204713 As tb1_J204713"
        w_SQL &= ", tb1.J204813 As tb1_J204813"
        w_SQL &= ", tb1.J204014 As tb1_J204014"
        w_SQL &= ", tb1.J204214 As tb1_J204214"
        w_SQL &= ", tb1.J204714 As tb1_J204714"
        w_SQL &= ", tb1.J204814 As tb1_J204814"
        w_SQL &= ", tb1.J204015 As tb1_J204015"
        w_SQL &= ", tb1.J204215 As tb1_J204215"
        w_SQL &= ", tb1.J204715 As tb1_J204715"
        w_SQL &= ", tb1.J204815 As tb1_J204815"
        w_SQL &= " FROM JISY07001 As tb1 "
        ' The values are concatenated into the text, with NENDO compared as a quoted string and
        ' TCD and HCD as numbers. SQL AND binds tighter than OR, so the filter is (HCD = chosen
        ' insurer AND g選択=0) OR (SEL=1 AND g選択=1). An insurer with no 保険者マスタ row gives NULL in the
        ' subquery and is left out. A g選択 other than 0 or 1 matches nothing, so no column is added
        ' and True is still returned. HCD is limited to 1 to 299 and DIV to 4, since 001 and 04
        ' are numeric literals.
        w_SQL &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 AND tb1.DIV=04 "

        ' False is only a default: the method either reaches the True at the end or throws, so a
        ' caller never receives False from it.
        J06001ZCHK = False

        Try

            ' The result of ExecuteSql2 is cast to OdbcDataReader; a result of any other type
            ' fails the cast, and the failure is reported through the Catch.
            dr = CType(dbj.ExecuteSql2(w_SQL), Odbc.OdbcDataReader)

            ' With no matching rows the loop is skipped, and OUTCNT and HJERRW are left as they
            ' were.
            If dr.HasRows Then
                While dr.Read = True
                    ' CDate throws for a year that cannot be read as a date, and that exception
                    ' goes out through the Catch before anything is written for the row.
                    w_NENDO = CDate(dr("tb1_NENDO"))
                    ' OUTCNT is incremented before use, so each row takes the next free column
                    ' after those already filled by this call or any earlier one.
                    OUTCNT = OUTCNT + 1

                    ' Preserve lets only the last dimension change, so the first bound stays 400
                    ' (rows 0 to 400). The column bound grows to OUTCNT, and every earlier column
                    ' keeps its contents.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Rows 0 to 5 are the header of the result column: year, month, prefecture
                    ' number, insurer number, form type and form name.
                    HJERRW(0, OUTCNT) = dr("tb1_NENDO")                 '年度
                    ' TUKI is the only column tested for DBNull here; a null month is stored as an
                    ' empty string.
                    If Not IsDBNull(dr("tb1_TUKI")) Then
                        HJERRW(1, OUTCNT) = dr("tb1_TUKI")                  '月
                    Else
                        HJERRW(1, OUTCNT) = ""
                    End If
                    ' Prefecture and insurer numbers are copied from the row as read. With g選択=1
                    ' they vary from row to row within the one prefecture.
                    HJERRW(2, OUTCNT) = dr("tb1_TCD")                   '都道府県番号
                    HJERRW(3, OUTCNT) = dr("tb1_HCD")                   '保険者番号
                    ' 702 marks this form in the result; it is a fixed value, not read from the
                    ' table.
                    HJERRW(4, OUTCNT) = 702                             '様式タイプ 
                    HJERRW(5, OUTCNT) = "様式第６（その１）（続紙）"     '様式名

                    '0:項目ID、1:エラー内容、2:判定内容(○△)
                    HJERRW(6, OUTCNT) = If(dr("tb1_J204001") = "", "", "EJ06116")
                    ' Each item k (0 to 29) fills four rows spaced 80 apart. Row 6+k holds its
                    ' error code, or an empty string when the item's text is empty; 86+k holds the
                    ' text; 166+k is left blank; 246+k holds the mark. The first J204 item is k=0,
                    ' so it uses rows 6, 86, 166 and 246.
                    HJERRW(86, OUTCNT) = dr("tb1_J204001")   '2017.10.02 
                    HJERRW(166, OUTCNT) = ""
                    ' The mark is ○ when any of the three numeric columns for the same item is
                    ' non-zero, and △ only when all three are zero. For example, 0, 5, 0 gives ○
                    ' and 0, 0, 0 gives △. VB's Or evaluates all three comparisons.
                    HJERRW(246, OUTCNT) = If((dr("tb1_J204201") <> 0 Or dr("tb1_J204701") <> 0 Or dr("tb1_J204801") <> 0), "○", "△")

                    ' Second item, k=1: rows 7, 87, 167 and 247, with code EJ06117. The codes rise
                    ' by one per item, up to EJ06122 for item 007.
                    HJERRW(7, OUTCNT) = If(dr("tb1_J204002") = "", "", "EJ06117")
                    HJERRW(87, OUTCNT) = dr("tb1_J204002")
                    HJERRW(167, OUTCNT) = ""
                    HJERRW(247, OUTCNT) = If((dr("tb1_J204202") <> 0 Or dr("tb1_J204702") <> 0 Or dr("tb1_J204802") <> 0), "○", "△")

                    HJERRW(8, OUTCNT) = If(dr("tb1_J204003") = "", "", "EJ06118")
                    HJERRW(88, OUTCNT) = dr("tb1_J204003")
                    HJERRW(168, OUTCNT) = ""
                    HJERRW(248, OUTCNT) = If((dr("tb1_J204203") <> 0 Or dr("tb1_J204703") <> 0 Or dr("tb1_J204803") <> 0), "○", "△")

                    HJERRW(9, OUTCNT) = If(dr("tb1_J204004") = "", "", "EJ06119")
                    HJERRW(89, OUTCNT) = dr("tb1_J204004")
                    HJERRW(169, OUTCNT) = ""
                    HJERRW(249, OUTCNT) = If((dr("tb1_J204204") <> 0 Or dr("tb1_J204704") <> 0 Or dr("tb1_J204804") <> 0), "○", "△")

                    HJERRW(10, OUTCNT) = If(dr("tb1_J204005") = "", "", "EJ06120")
                    HJERRW(90, OUTCNT) = dr("tb1_J204005")
                    HJERRW(170, OUTCNT) = ""
                    HJERRW(250, OUTCNT) = If((dr("tb1_J204205") <> 0 Or dr("tb1_J204705") <> 0 Or dr("tb1_J204805") <> 0), "○", "△")

                    HJERRW(11, OUTCNT) = If(dr("tb1_J204006") = "", "", "EJ06121")
                    HJERRW(91, OUTCNT) = dr("tb1_J204006")
                    HJERRW(171, OUTCNT) = ""
                    HJERRW(251, OUTCNT) = If((dr("tb1_J204206") <> 0 Or dr("tb1_J204706") <> 0 Or dr("tb1_J204806") <> 0), "○", "△")

                    HJERRW(12, OUTCNT) = If(dr("tb1_J204007") = "", "", "EJ06122")
                    HJERRW(92, OUTCNT) = dr("tb1_J204007")
                    HJERRW(172, OUTCNT) = ""
                    HJERRW(252, OUTCNT) = If((dr("tb1_J204207") <> 0 Or dr("tb1_J204707") <> 0 Or dr("tb1_J204807") <> 0), "○", "△")

                    ' The code sequence jumps here: items 008 and 009 use EJ06150 and EJ06151
                    ' instead of continuing from EJ06122.
                    HJERRW(13, OUTCNT) = If(dr("tb1_J204008") = "", "", "EJ06150")      '2018.01.16 
                    HJERRW(93, OUTCNT) = dr("tb1_J204008")  '2017.10.02 
                    HJERRW(173, OUTCNT) = ""
                    HJERRW(253, OUTCNT) = If((dr("tb1_J204208") <> 0 Or dr("tb1_J204708") <> 0 Or dr("tb1_J204808") <> 0), "○", "△")

                    HJERRW(14, OUTCNT) = If(dr("tb1_J204009") = "", "", "EJ06151")      '2018.01.16 
                    HJERRW(94, OUTCNT) = dr("tb1_J204009")  '2017.10.02 
                    HJERRW(174, OUTCNT) = ""
                    HJERRW(254, OUTCNT) = If((dr("tb1_J204209") <> 0 Or dr("tb1_J204709") <> 0 Or dr("tb1_J204809") <> 0), "○", "△")

                    ' Items 010 to 015 of the J204 group take EJ06161 to EJ06166, one per item.
                    HJERRW(15, OUTCNT) = If(dr("tb1_J204010") = "", "", "EJ06161")      '2018.03.22 
                    HJERRW(95, OUTCNT) = dr("tb1_J204010")  '2017.10.02 
                    HJERRW(175, OUTCNT) = ""
                    HJERRW(255, OUTCNT) = If((dr("tb1_J204210") <> 0 Or dr("tb1_J204710") <> 0 Or dr("tb1_J204810") <> 0), "○", "△")

                    HJERRW(16, OUTCNT) = If(dr("tb1_J204011") = "", "", "EJ06162")      '2018.03.22 
                    HJERRW(96, OUTCNT) = dr("tb1_J204011")  '2017.10.02 
                    HJERRW(176, OUTCNT) = ""
                    HJERRW(256, OUTCNT) = If((dr("tb1_J204211") <> 0 Or dr("tb1_J204711") <> 0 Or dr("tb1_J204811") <> 0), "○", "△")

                    HJERRW(17, OUTCNT) = If(dr("tb1_J204012") = "", "", "EJ06163")      '2018.03.22 
                    HJERRW(97, OUTCNT) = dr("tb1_J204012")  '2017.10.02 
                    HJERRW(177, OUTCNT) = ""
                    HJERRW(257, OUTCNT) = If((dr("tb1_J204212") <> 0 Or dr("tb1_J204712") <> 0 Or dr("tb1_J204812") <> 0), "○", "△")

                    HJERRW(18, OUTCNT) = If(dr("tb1_J204013") = "", "", "EJ06164")      '2018.03.22 
                    HJERRW(98, OUTCNT) = dr("tb1_J204013")  '2017.10.02 
                    HJERRW(178, OUTCNT) = ""
                    HJERRW(258, OUTCNT) = If((dr("tb1_J204213") <> 0 Or dr("tb1_J204713") <> 0 Or dr("tb1_J204813") <> 0), "○", "△")

                    HJERRW(19, OUTCNT) = If(dr("tb1_J204014") = "", "", "EJ06165")      '2018.03.22 
                    HJERRW(99, OUTCNT) = dr("tb1_J204014")  '2017.10.02 
                    HJERRW(179, OUTCNT) = ""
                    HJERRW(259, OUTCNT) = If((dr("tb1_J204214") <> 0 Or dr("tb1_J204714") <> 0 Or dr("tb1_J204814") <> 0), "○", "△")

                    HJERRW(20, OUTCNT) = If(dr("tb1_J204015") = "", "", "EJ06166")      '2018.03.22 
                    HJERRW(100, OUTCNT) = dr("tb1_J204015") '2017.10.02 
                    HJERRW(180, OUTCNT) = ""
                    HJERRW(260, OUTCNT) = If((dr("tb1_J204215") <> 0 Or dr("tb1_J204715") <> 0 Or dr("tb1_J204815") <> 0), "○", "△")

                    ' J104 items start at k=15, so item 001 lands in rows 21, 101, 181 and 261 and
                    ' takes EJ06101. The J104 codes run from EJ06101 to EJ06115 without gaps.
                    HJERRW(21, OUTCNT) = If(dr("tb1_J104001") = "", "", "EJ06101")
                    HJERRW(101, OUTCNT) = dr("tb1_J104001")
                    HJERRW(181, OUTCNT) = ""
                    HJERRW(261, OUTCNT) = If((dr("tb1_J104201") <> 0 Or dr("tb1_J104701") <> 0 Or dr("tb1_J104801") <> 0), "○", "△")

                    HJERRW(22, OUTCNT) = If(dr("tb1_J104002") = "", "", "EJ06102")
                    HJERRW(102, OUTCNT) = dr("tb1_J104002")
                    HJERRW(182, OUTCNT) = ""
                    HJERRW(262, OUTCNT) = If((dr("tb1_J104202") <> 0 Or dr("tb1_J104702") <> 0 Or dr("tb1_J104802") <> 0), "○", "△")

                    HJERRW(23, OUTCNT) = If(dr("tb1_J104003") = "", "", "EJ06103")
                    HJERRW(103, OUTCNT) = dr("tb1_J104003")
                    HJERRW(183, OUTCNT) = ""
                    HJERRW(263, OUTCNT) = If((dr("tb1_J104203") <> 0 Or dr("tb1_J104703") <> 0 Or dr("tb1_J104803") <> 0), "○", "△")

                    HJERRW(24, OUTCNT) = If(dr("tb1_J104004") = "", "", "EJ06104")
                    HJERRW(104, OUTCNT) = dr("tb1_J104004")
                    HJERRW(184, OUTCNT) = ""
                    HJERRW(264, OUTCNT) = If((dr("tb1_J104204") <> 0 Or dr("tb1_J104704") <> 0 Or dr("tb1_J104804") <> 0), "○", "△")

                    HJERRW(25, OUTCNT) = If(dr("tb1_J104005") = "", "", "EJ06105")
                    HJERRW(105, OUTCNT) = dr("tb1_J104005")
                    HJERRW(185, OUTCNT) = ""
                    HJERRW(265, OUTCNT) = If((dr("tb1_J104205") <> 0 Or dr("tb1_J104705") <> 0 Or dr("tb1_J104805") <> 0), "○", "△")

                    HJERRW(26, OUTCNT) = If(dr("tb1_J104006") = "", "", "EJ06106")
                    HJERRW(106, OUTCNT) = dr("tb1_J104006")
                    HJERRW(186, OUTCNT) = ""
                    HJERRW(266, OUTCNT) = If((dr("tb1_J104206") <> 0 Or dr("tb1_J104706") <> 0 Or dr("tb1_J104806") <> 0), "○", "△")

                    HJERRW(27, OUTCNT) = If(dr("tb1_J104007") = "", "", "EJ06107")
                    HJERRW(107, OUTCNT) = dr("tb1_J104007")
                    HJERRW(187, OUTCNT) = ""
                    HJERRW(267, OUTCNT) = If((dr("tb1_J104207") <> 0 Or dr("tb1_J104707") <> 0 Or dr("tb1_J104807") <> 0), "○", "△")

                    HJERRW(28, OUTCNT) = If(dr("tb1_J104008") = "", "", "EJ06108")      '2018.01.16 
                    HJERRW(108, OUTCNT) = dr("tb1_J104008")  '2017.10.02 
                    HJERRW(188, OUTCNT) = ""
                    HJERRW(268, OUTCNT) = If((dr("tb1_J104208") <> 0 Or dr("tb1_J104708") <> 0 Or dr("tb1_J104808") <> 0), "○", "△")

                    HJERRW(29, OUTCNT) = If(dr("tb1_J104009") = "", "", "EJ06109")        '2018.01.16 
                    HJERRW(109, OUTCNT) = dr("tb1_J104009")  '2017.10.02 
                    HJERRW(189, OUTCNT) = ""
                    HJERRW(269, OUTCNT) = If((dr("tb1_J104209") <> 0 Or dr("tb1_J104709") <> 0 Or dr("tb1_J104809") <> 0), "○", "△")

                    HJERRW(30, OUTCNT) = If(dr("tb1_J104010") = "", "", "EJ06110")        '2018.01.16 
                    HJERRW(110, OUTCNT) = dr("tb1_J104010")  '2017.10.02 
                    HJERRW(190, OUTCNT) = ""
                    HJERRW(270, OUTCNT) = If((dr("tb1_J104210") <> 0 Or dr("tb1_J104710") <> 0 Or dr("tb1_J104810") <> 0), "○", "△")

                    HJERRW(31, OUTCNT) = If(dr("tb1_J104011") = "", "", "EJ06111")        '2018.01.16 
                    HJERRW(111, OUTCNT) = dr("tb1_J104011")  '2017.10.02 
                    HJERRW(191, OUTCNT) = ""
                    HJERRW(271, OUTCNT) = If((dr("tb1_J104211") <> 0 Or dr("tb1_J104711") <> 0 Or dr("tb1_J104811") <> 0), "○", "△")

                    HJERRW(32, OUTCNT) = If(dr("tb1_J104012") = "", "", "EJ06112")        '2018.01.16 
                    HJERRW(112, OUTCNT) = dr("tb1_J104012")  '2017.10.02 
                    HJERRW(192, OUTCNT) = ""
                    HJERRW(272, OUTCNT) = If((dr("tb1_J104212") <> 0 Or dr("tb1_J104712") <> 0 Or dr("tb1_J104812") <> 0), "○", "△")

                    HJERRW(33, OUTCNT) = If(dr("tb1_J104013") = "", "", "EJ06113")        '2018.01.16 
                    HJERRW(113, OUTCNT) = dr("tb1_J104013")  '2017.10.02 
                    HJERRW(193, OUTCNT) = ""
                    HJERRW(273, OUTCNT) = If((dr("tb1_J104213") <> 0 Or dr("tb1_J104713") <> 0 Or dr("tb1_J104813") <> 0), "○", "△")

                    HJERRW(34, OUTCNT) = If(dr("tb1_J104014") = "", "", "EJ06114")        '2018.01.16 
                    HJERRW(114, OUTCNT) = dr("tb1_J104014")  '2017.10.02 
                    HJERRW(194, OUTCNT) = ""
                    HJERRW(274, OUTCNT) = If((dr("tb1_J104214") <> 0 Or dr("tb1_J104714") <> 0 Or dr("tb1_J104814") <> 0), "○", "△")

                    ' Last item, k=29: rows 35, 115, 195 and 275. These are the highest rows this
                    ' method writes, and rows above 275 are not touched here.
                    HJERRW(35, OUTCNT) = If(dr("tb1_J104015") = "", "", "EJ06115")        '2018.01.16 
                    HJERRW(115, OUTCNT) = dr("tb1_J104015")  '2017.10.02 
                    HJERRW(195, OUTCNT) = ""
                    HJERRW(275, OUTCNT) = If((dr("tb1_J104215") <> 0 Or dr("tb1_J104715") <> 0 Or dr("tb1_J104815") <> 0), "○", "△")

                End While
            End If

            ' Setting dr to Nothing after disposing it keeps the Finally block from disposing it a
            ' second time on the normal path.
            dr.Dispose()
            dr = Nothing

        Catch ex As Exception
            ' Wraps any failure (query, cast or row) with the method name in front of the message
            ' and keeps the original as the inner exception. Columns already added for earlier
            ' rows stay in HJERRW, and OUTCNT keeps its advanced value.
            Throw New Exception("J06001ZCHK " & ex.Message, ex)
        Finally
            ' On the failure path the reader can still be open, so it is closed here before the
            ' exception leaves the method.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when every row was read without an exception, including when the query
        ' returned no rows at all.
        J06001ZCHK = True

    End Function

End Class
