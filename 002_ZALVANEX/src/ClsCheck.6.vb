' Cross-checks figures in GETUB0 for one NENDO, month and prefecture code against GETUB02 and
' GETUE0, and appends one result row per matching insurer to the shared GETUERRW grid. GB0CHK81
' builds and runs the query, then for each row writes check codes, the two compared values
' formatted as text, and a ○, × or △ mark. The row keys come from the globals gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so callers set those first. Output builds up through the shared
' OUTCNT counter, so repeated calls add rows after earlier ones.
Option Explicit On

Imports System.Web
Imports System.Web.HttpContext
Imports System.Data.Odbc
Imports ZALVANEX.ClsCommon
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.Reporting.WebForms

Partial Public Class ClsCheck

    ''' <summary>
    ''' g選択 is placed into the SQL as a literal, so it selects the insurer filter on the database
    ''' side rather than in VB.
    ''' </summary>
    Public Function GB0CHK81(g選択 As Integer) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String

        ' Fourteen slots, indexes 0 to 13, hold GETUE0 values as text. The loop below fills
        ' indexes 0 to 12.
        Dim g当年度(13) As String

        sql = ""

        sql = "SELECT "

        ' Every column gets a table-prefixed alias so that same-named fields from the three tables
        ' stay apart; the reader below reads each value by these aliases.
        sql += " tb1.NENDO As tb1_NENDO"
        sql += ", tb1.TUKI As tb1_TUKI"
        sql += ", tb1.TCD As tb1_TCD"
        sql += ", tb1.HCD As tb1_HCD"
        sql += ", tb1.G0B021 As tb1_G0B021"
        sql += ", tb1.G0B109 As tb1_G0B109"
        sql += ", tb1.G0B110 As tb1_G0B110"
        sql += ", tb1.G0B022 As tb1_G0B022"
        sql += ", tb1.G0B081 As tb1_G0B081"
        sql += ", tb1.G0B082 As tb1_G0B082"
        sql += ", tb1.G0B083 As tb1_G0B083"
        sql += ", tb1.G0B156 As tb1_G0B156"
        sql += ", tb1.G0B175 As tb1_G0B175"
        sql += ", tb1.G0B186 As tb1_G0B186"
        sql += ", tb1.G0B177 As tb1_G0B177"
        sql += ", tb1.G0B188 As tb1_G0B188"
        sql += ", tb1.G0B108 As tb1_G0B108"
        sql += ", tb1.G0B111 As tb1_G0B111"
        sql += ", tb1.G0B112 As tb1_G0B112"
        sql += ", tb1.G0B176 As tb1_G0B176"
        sql += ", tb1.G0B072 As tb1_G0B072"
        sql += ", tb1.G0B115 As tb1_G0B115"
        sql += ", tb1.G0B073 As tb1_G0B073"
        sql += ", tb1.G0B125 As tb1_G0B125"
        sql += ", tb1.G0B075 As tb1_G0B075"
        sql += ", tb1.G0B135 As tb1_G0B135"
        sql += ", tb1.G0B152 As tb1_G0B152"
        sql += ", tb1.G0B160 As tb1_G0B160"
        sql += ", tb1.G0B123 As tb1_G0B123"
        sql += ", tb1.G0B118 As tb1_G0B118"
        sql += ", tb1.G0B133 As tb1_G0B133"
        sql += ", tb1.G0B128 As tb1_G0B128"
        sql += ", tb1.G0B140 As tb1_G0B140"
        sql += ", tb1.G0B154 As tb1_G0B154"
        sql += ", tb1.G0B077 As tb1_G0B077"
        sql += ", tb1.G0B078 As tb1_G0B078"
        sql += ", tb1.G0B079 As tb1_G0B079"
        sql += ", tb2.G0B247 As tb2_G0B247"
        sql += ", tb2.G0B220 As tb2_G0B220"
        sql += ", tb2.G0B231 As tb2_G0B231"
        sql += ", tb2.G0B221 As tb2_G0B221"
        sql += ", tb2.G0B233 As tb2_G0B233"
        sql += ", tb2.G0B305 As tb2_G0B305"
        sql += ", tb2.G0B306 As tb2_G0B306"
        sql += ", tb2.G0B310 As tb2_G0B310"
        sql += ", tb2.G0B318 As tb2_G0B318"
        sql += ", tb2.G0B311 As tb2_G0B311"
        sql += ", tb2.G0B319 As tb2_G0B319"
        sql += ", tb2.G0B312 As tb2_G0B312"
        sql += ", tb2.G0B320 As tb2_G0B320"
        sql += ", tb2.G0B313 As tb2_G0B313"
        sql += ", tb2.G0B322 As tb2_G0B322"
        sql += ", tb3.G0E177 As tb3_G0E177"
        sql += ", tb3.G0E061 As tb3_G0E061"
        sql += ", tb3.G0E062 As tb3_G0E062"
        ' The sum is computed in SQL, so if either G0E067 or G0E077 is NULL, or no GETUE0 row
        ' exists, the alias is NULL and slot 3 keeps its "0".
        sql += ", tb3.G0E067+tb3.G0E077 As tb3_G0E067W"
        sql += ", tb3.G0E042 As tb3_G0E042"
        sql += ", tb3.G0E043 As tb3_G0E043"
        sql += ", tb3.G0E044 As tb3_G0E044"
        sql += ", tb3.G0E136 As tb3_G0E136"
        sql += ", tb3.G0E156 As tb3_G0E156"
        sql += ", tb3.G0E040 As tb3_G0E040"
        sql += ", tb3.G0E067 As tb3_G0E067"
        sql += ", tb3.G0E041 As tb3_G0E041"
        sql += ", tb3.G0E077 As tb3_G0E077"

        sql += " FROM GETUB0 As tb1 "

        ' This is a LEFT JOIN, so a GETUB0 row with no GETUE0 partner is still returned, with NULL
        ' in every tb3 column.
        sql += " LEFT JOIN GETUE0 As tb3"
        sql += " ON(tb3.NENDO=tb1.NENDO AND tb3.TUKI=tb1.TUKI AND tb3.TCD=tb1.TCD AND"
        ' Insurer 999 in GETUB0 pairs with the GETUE0 row whose HCD is 0. Any other insurer pairs
        ' with the same HCD, for example 12 with 12.
        sql += " CASE tb1.HCD=999 WHEN TRUE THEN tb3.HCD=0 ELSE tb3.HCD=tb1.HCD END)"

        ' This is an INNER JOIN, so a GETUB0 row with no GETUB02 row on all four keys is dropped
        ' and produces no output row.
        sql += " INNER JOIN GETUB02 As tb2 On tb1.NENDO =  tb2.NENDO AND tb1.TUKI =  tb2.TUKI AND tb1.TCD =  tb2.TCD AND tb1.HCD =  tb2.HCD"

        ' NENDO and TUKI go in as quoted text and TCD unquoted. With g選択 = 0 only the insurer
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With g選択 = 1 every insurer whose 保険者マスタ row has SEL = 1 matches.
        ' Any other value matches nothing. HCD is further limited to 1–299 or 999.
        sql += " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
            " AND ((" & g選択 & "=" & 0 & " AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=" & 1 & " AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND (tb1.HCD between 1 AND 299 OR tb1.HCD=999) "

        ' The Catch block rethrows, so a caller only ever gets True back or sees an exception.
        GB0CHK81 = False

        Try
            ' The query runs through dbj.ExecuteSql2, and the returned reader is read forward one
            ' row at a time.
            myReader = dbj.ExecuteSql2(sql)

            ' When nothing matches, no row is appended and OUTCNT stays the same.
            If myReader.HasRows Then

                While myReader.Read()
                    Dim g処理年月 As Date = CDate(myReader("tb1_NENDO"))

                    ' Reset for each row so that GETUE0 values from the previous insurer don't
                    ' carry over when this row's tb3 columns are NULL.
                    For i As Integer = 0 To 13
                        g当年度(i) = "0"
                    Next

                    If Not myReader.HasRows = False Then
                        ' Each GETUE0 value is kept as text here and turned back into a number
                        ' with Val below; a NULL leaves the "0" default.
                        If IsDBNull(myReader("tb3_G0E177")) = False Then g当年度(0) = CStr(myReader("tb3_G0E177"))
                        If IsDBNull(myReader("tb3_G0E061")) = False Then g当年度(1) = CStr(myReader("tb3_G0E061"))
                        If IsDBNull(myReader("tb3_G0E062")) = False Then g当年度(2) = CStr(myReader("tb3_G0E062"))
                        If IsDBNull(myReader("tb3_G0E067W")) = False Then g当年度(3) = CStr(myReader("tb3_G0E067W"))
                        If IsDBNull(myReader("tb3_G0E042")) = False Then g当年度(4) = CStr(myReader("tb3_G0E042"))
                        If IsDBNull(myReader("tb3_G0E043")) = False Then g当年度(5) = CStr(myReader("tb3_G0E043"))
                        If IsDBNull(myReader("tb3_G0E044")) = False Then g当年度(6) = CStr(myReader("tb3_G0E044"))
                        If IsDBNull(myReader("tb3_G0E136")) = False Then g当年度(7) = CStr(myReader("tb3_G0E136"))
                        If IsDBNull(myReader("tb3_G0E156")) = False Then g当年度(8) = CStr(myReader("tb3_G0E156"))
                        If IsDBNull(myReader("tb3_G0E040")) = False Then g当年度(9) = CStr(myReader("tb3_G0E040"))
                        If IsDBNull(myReader("tb3_G0E067")) = False Then g当年度(10) = CStr(myReader("tb3_G0E067"))
                        If IsDBNull(myReader("tb3_G0E041")) = False Then g当年度(11) = CStr(myReader("tb3_G0E041"))
                        If IsDBNull(myReader("tb3_G0E077")) = False Then g当年度(12) = CStr(myReader("tb3_G0E077"))

                    End If

                    '数値
                    Dim GB0B021 As Decimal = CDec(Date.Parse(myReader("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2))
                    Dim GB0B109 As Decimal
                    Dim g前年度 As Decimal
                    GB0B109 = CDec(If(myReader("tb1_HCD") = 999, 0, myReader("tb1_HCD")))

                    ' The month comes from TUKI via its yyyyMMdd text, characters 4–5. For
                    ' example, NENDO 2023/04/01 with TUKI 2024/04/01 gives month 4 and different
                    ' years, so 22; TUKI 2023/05/01 has the same year, so 21.
                    If (GB0B021 = 4 Or GB0B021 = 5) And (Date.Parse(myReader("tb1_NENDO")).ToString("yyyy") <> Date.Parse(myReader("tb1_TUKI")).ToString("yyyy")) Then '1月と2月
                        g前年度 = 22
                    Else
                        g前年度 = 21
                    End If

                    ' Val turns the "0" placeholders into 0, so an insurer with no GETUE0 row is
                    ' checked against zero totals.
                    Dim GB0A109 As Decimal = Val(g当年度(0)) + 0  '①休職者（前年度施術溌剌者）数　＋②新規加入者数 + 休職者（当月施術溌剌者）
                    ' Slots 1 and 2 are summed, for example "3" and "4" give 7.
                    Dim GB0A021 As Decimal = Val(g当年度(1)) + Val(g当年度(2)) + 0  '④休職者数　＋　長期入院者数
                    Dim GB0A081 As Decimal = Val(g当年度(3)) + 0    '⑤療養費支給申請者数
                    Dim GB0A082 As Decimal = Val(g当年度(4)) + 0   '⑥費用額
                    Dim GB0A083 As Decimal = Val(g当年度(5)) + 0  '⑦給付額
                    Dim GB0A156 As Decimal = Val(g当年度(6)) + 0  '⑧申請継続者数
                    Dim GB0A175 As Decimal = Val(g当年度(7)) + 0      '医師の総数
                    Dim GB0A108 As Decimal = Val(g当年度(8)) + 0       '被保険者（国保組合・共済組合等）数
                    Dim GB0A072 As Decimal = Val(g当年度(9)) + 0       'うち 鍼灸師数
                    Dim GB0A073 As Decimal = Val(g当年度(10)) + 0      'うち あん摩･マッサージ･指圧師数
                    Dim GB0A075 As Decimal = Val(g当年度(11)) + 0      'うち柔道整復師数
                    Dim GB0A135 As Decimal = Val(g当年度(12)) + 0      'うちその他の療養費支給師


                    ''行数カウントアップ
                    OUTCNT = OUTCNT + 1
                    '配列サイズの変更
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    '診療年月
                    GETUERRW(0, OUTCNT) = Date.Parse(myReader("tb1_NENDO")).ToString("yyyy/MM/dd")
                    '処理年月
                    If Not IsDBNull(myReader("tb1_TUKI")) Then
                        ' Dates are stored as yyyy/MM/dd text, while a NULL TUKI gives an empty
                        ' string.
                        GETUERRW(1, OUTCNT) = Date.Parse(myReader("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    '都道府県番号
                    GETUERRW(2, OUTCNT) = myReader("tb1_TCD")
                    '保険者番号
                    GETUERRW(3, OUTCNT) = myReader("tb1_HCD")

                    '対象年月
                    GETUERRW(4, OUTCNT) = If((GB0B021 = 4 Or GB0B021 = 5) And (Date.Parse(myReader("tb1_NENDO")).ToString("yyyy") <> Date.Parse(myReader("tb1_TUKI")).ToString("yyyy")), 22, 21)
                    '対象年月
                    GETUERRW(5, OUTCNT) = If(g前年度 = 21, "事業月報Ｂ表", "前年度事業月報Ｂ表")
                    ' Each check k uses four cells in its column: the code at k, the
                    ' GETUB0/GETUB02 value at k+84, the expected value at k+168 and the mark at
                    ' k+252. For k = 7 these are 91, 175 and 259.
                    GETUERRW(7, OUTCNT) = "EGBC151"
                    ' The "#,0" format groups thousands and drops decimals, for example 1234567
                    ' becomes "1,234,567".
                    GETUERRW(91, OUTCNT) = Val(myReader("tb2_G0B247")).ToString("#,0")
                    GETUERRW(175, OUTCNT) = (Val(GB0A109)).ToString("#,0")
                    ' The mark compares the raw reader value with the computed Decimal, while the
                    ' displayed text goes through Val. ○ means equal and × means different.
                    GETUERRW(259, OUTCNT) = If(myReader("tb2_G0B247") = GB0A109, "○", "×")
                    GETUERRW(11, OUTCNT) = "EGBC155"
                    GETUERRW(95, OUTCNT) = Val(myReader("tb2_G0B220")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(myReader("tb2_G0B231")).ToString("#,0")
                    ' Some checks compare two columns from the same query row and need no GETUE0
                    ' total.
                    GETUERRW(263, OUTCNT) = If(myReader("tb2_G0B220") = myReader("tb2_G0B231"), "○", "×")
                    GETUERRW(12, OUTCNT) = "EGBC156"
                    GETUERRW(96, OUTCNT) = Val(myReader("tb2_G0B221")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(myReader("tb2_G0B233")).ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(myReader("tb2_G0B221") = myReader("tb2_G0B233"), "○", "×")
                    GETUERRW(13, OUTCNT) = "EGBC019"
                    GETUERRW(97, OUTCNT) = Val(myReader("tb1_G0B021")).ToString("#,0")
                    ' The expected value is a sum done in VB on the raw reader values. For
                    ' example, G0B109 = 10 and G0B110 = 5 show as "15" and are checked against
                    ' G0B021.
                    GETUERRW(181, OUTCNT) = Val((myReader("tb1_G0B109") + myReader("tb1_G0B110"))).ToString("#,0")
                    GETUERRW(265, OUTCNT) = If(myReader("tb1_G0B021") = myReader("tb1_G0B109") + myReader("tb1_G0B110"), "○", "×")
                    GETUERRW(14, OUTCNT) = "EGBC020"
                    GETUERRW(98, OUTCNT) = Val(myReader("tb1_G0B022")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(GB0A021).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(myReader("tb1_G0B022") = GB0A021, "○", "×")
                    GETUERRW(15, OUTCNT) = "EGBC157"
                    GETUERRW(99, OUTCNT) = Val(myReader("tb1_G0B081")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = Val(GB0A081).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(myReader("tb1_G0B081") = GB0A081, "○", "×")
                    GETUERRW(16, OUTCNT) = "EGBC025"
                    GETUERRW(100, OUTCNT) = Val(myReader("tb1_G0B081")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = Val(GB0A082).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(myReader("tb1_G0B081") = GB0A082, "○", "×")
                    GETUERRW(17, OUTCNT) = "EGBC026"
                    GETUERRW(101, OUTCNT) = Val(myReader("tb1_G0B082")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(GB0A083).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(myReader("tb1_G0B082") = GB0A083, "○", "×")
                    GETUERRW(18, OUTCNT) = "EGBC027"
                    GETUERRW(102, OUTCNT) = Val(myReader("tb1_G0B083")).ToString("#,0")
                    GETUERRW(186, OUTCNT) = Val(GB0A156).ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(myReader("tb1_G0B083") = GB0A156, "○", "×")
                    GETUERRW(20, OUTCNT) = "EGBC051"
                    GETUERRW(104, OUTCNT) = Val(myReader("tb1_G0B156")).ToString("#,0")
                    GETUERRW(188, OUTCNT) = Val(GB0A175).ToString("#,0")
                    GETUERRW(272, OUTCNT) = If(myReader("tb1_G0B156") = GB0A175, "○", "×")
                    GETUERRW(23, OUTCNT) = "EGBC129"
                    GETUERRW(107, OUTCNT) = Val(myReader("tb1_G0B175")).ToString("#,0")
                    GETUERRW(191, OUTCNT) = Val(myReader("tb1_G0B186")).ToString("#,0")
                    GETUERRW(275, OUTCNT) = If(myReader("tb1_G0B175") = myReader("tb1_G0B186"), "○", "×")
                    GETUERRW(24, OUTCNT) = "EGBC130"
                    GETUERRW(108, OUTCNT) = Val(myReader("tb1_G0B177")).ToString("#,0")
                    GETUERRW(192, OUTCNT) = Val(myReader("tb1_G0B188")).ToString("#,0")
                    GETUERRW(276, OUTCNT) = If(myReader("tb1_G0B177") = myReader("tb1_G0B188"), "○", "×")
                    GETUERRW(25, OUTCNT) = "EGBC035"
                    GETUERRW(109, OUTCNT) = Val(myReader("tb1_G0B108")).ToString("#,0")
                    ' Here three tb1 columns are summed, for example 4 + 2 + 1 = 7, and the result
                    ' must equal G0B108.
                    GETUERRW(193, OUTCNT) = Val((myReader("tb1_G0B109") + myReader("tb1_G0B111") + myReader("tb1_G0B112"))).ToString("#,0")
                    GETUERRW(277, OUTCNT) = If(myReader("tb1_G0B108") = myReader("tb1_G0B109") + myReader("tb1_G0B111") + myReader("tb1_G0B112"), "○", "×")
                    GETUERRW(26, OUTCNT) = "EGBC135"
                    GETUERRW(110, OUTCNT) = Val(myReader("tb1_G0B176")).ToString("#,0")
                    GETUERRW(194, OUTCNT) = Val(GB0A108).ToString("#,0")
                    GETUERRW(278, OUTCNT) = If(myReader("tb1_G0B176") = GB0A108, "○", "×")
                    GETUERRW(27, OUTCNT) = "EGBC158"
                    GETUERRW(111, OUTCNT) = Val(myReader("tb1_G0B072")).ToString("#,0")
                    GETUERRW(195, OUTCNT) = Val(myReader("tb1_G0B115")).ToString("#,0")
                    GETUERRW(279, OUTCNT) = If(myReader("tb1_G0B072") = myReader("tb1_G0B115"), "○", "×")
                    GETUERRW(28, OUTCNT) = "EGBC159"
                    GETUERRW(112, OUTCNT) = Val(myReader("tb1_G0B073")).ToString("#,0")
                    GETUERRW(196, OUTCNT) = Val(myReader("tb1_G0B125")).ToString("#,0")
                    GETUERRW(280, OUTCNT) = If(myReader("tb1_G0B073") = myReader("tb1_G0B125"), "○", "×")
                    GETUERRW(29, OUTCNT) = "EGBC160"
                    GETUERRW(113, OUTCNT) = Val(myReader("tb1_G0B075")).ToString("#,0")
                    GETUERRW(197, OUTCNT) = Val(myReader("tb1_G0B135")).ToString("#,0")
                    GETUERRW(281, OUTCNT) = If(myReader("tb1_G0B075") = myReader("tb1_G0B135"), "○", "×")
                    GETUERRW(30, OUTCNT) = "EGBC161"
                    GETUERRW(114, OUTCNT) = Val(myReader("tb1_G0B152")).ToString("#,0")
                    GETUERRW(198, OUTCNT) = Val(myReader("tb1_G0B160")).ToString("#,0")
                    GETUERRW(282, OUTCNT) = If(myReader("tb1_G0B152") = myReader("tb1_G0B160"), "○", "×")
                    GETUERRW(35, OUTCNT) = "EGBC146"
                    GETUERRW(119, OUTCNT) = Val(myReader("tb1_G0B123")).ToString("#,0")
                    GETUERRW(203, OUTCNT) = Val(myReader("tb1_G0B118")).ToString("#,0")
                    ' This check allows the first value to be less than or equal to the second.
                    ' For example, 3 against 5 gives ○, and 6 against 5 gives ×.
                    GETUERRW(287, OUTCNT) = If(myReader("tb1_G0B123") <= myReader("tb1_G0B118"), "○", "×")
                    GETUERRW(36, OUTCNT) = "EGBC147"
                    GETUERRW(120, OUTCNT) = Val(myReader("tb1_G0B133")).ToString("#,0")
                    GETUERRW(204, OUTCNT) = Val(myReader("tb1_G0B128")).ToString("#,0")
                    ' Same "no more than" rule as EGBC146, applied to G0B133 against G0B128.
                    GETUERRW(288, OUTCNT) = If(myReader("tb1_G0B133") <= myReader("tb1_G0B128"), "○", "×")
                    GETUERRW(37, OUTCNT) = "EGBC162"
                    GETUERRW(121, OUTCNT) = Val(myReader("tb1_G0B140")).ToString("#,0")
                    ' The expected value adds four tb1 columns, for example 2 + 3 + 0 + 1 = 6,
                    ' compared with G0B140.
                    GETUERRW(205, OUTCNT) = Val((myReader("tb1_G0B154") + myReader("tb1_G0B077") + myReader("tb1_G0B078") + myReader("tb1_G0B079"))).ToString("#,0")
                    ' This is the one check that marks a mismatch with △ rather than ×, so readers
                    ' of the grid can tell it apart from the strict checks.
                    GETUERRW(289, OUTCNT) = If(myReader("tb1_G0B140") = myReader("tb1_G0B154") + myReader("tb1_G0B077") + myReader("tb1_G0B078") + myReader("tb1_G0B079"), "○", "△")
                    GETUERRW(39, OUTCNT) = "EGBC163"
                    GETUERRW(123, OUTCNT) = Val(myReader("tb2_G0B305")).ToString("#,0")
                    GETUERRW(207, OUTCNT) = Val(GB0A072).ToString("#,0")
                    ' Checks from EGBC163 onward compare GETUB02 figures with the GETUE0-derived
                    ' totals GB0A072 to GB0A135.
                    GETUERRW(291, OUTCNT) = If(myReader("tb2_G0B305") = GB0A072, "○", "×")
                    GETUERRW(40, OUTCNT) = "EGBC164"
                    GETUERRW(124, OUTCNT) = Val(myReader("tb2_G0B305")).ToString("#,0")
                    GETUERRW(208, OUTCNT) = Val(GB0A073).ToString("#,0")
                    GETUERRW(292, OUTCNT) = If(myReader("tb2_G0B305") = GB0A073, "○", "×")
                    GETUERRW(41, OUTCNT) = "EGBC165"
                    GETUERRW(125, OUTCNT) = Val(myReader("tb2_G0B306")).ToString("#,0")
                    GETUERRW(209, OUTCNT) = Val(GB0A075).ToString("#,0")
                    GETUERRW(293, OUTCNT) = If(myReader("tb2_G0B306") = GB0A075, "○", "×")
                    GETUERRW(42, OUTCNT) = "EGBC166"
                    GETUERRW(126, OUTCNT) = Val(myReader("tb2_G0B306")).ToString("#,0")
                    GETUERRW(210, OUTCNT) = Val(GB0A135).ToString("#,0")
                    GETUERRW(294, OUTCNT) = If(myReader("tb2_G0B306") = GB0A135, "○", "×")
                    GETUERRW(43, OUTCNT) = "EGBC167"
                    ' The last four checks each compare a pair of GETUB02 columns directly.
                    GETUERRW(127, OUTCNT) = Val(myReader("tb2_G0B310")).ToString("#,0")
                    GETUERRW(211, OUTCNT) = Val(myReader("tb2_G0B318")).ToString("#,0")
                    GETUERRW(295, OUTCNT) = If(myReader("tb2_G0B310") = myReader("tb2_G0B318"), "○", "×")
                    GETUERRW(44, OUTCNT) = "EGBC168"
                    GETUERRW(128, OUTCNT) = Val(myReader("tb2_G0B311")).ToString("#,0")
                    GETUERRW(212, OUTCNT) = Val(myReader("tb2_G0B319")).ToString("#,0")
                    GETUERRW(296, OUTCNT) = If(myReader("tb2_G0B311") = myReader("tb2_G0B319"), "○", "×")
                    GETUERRW(45, OUTCNT) = "EGBC169"
                    GETUERRW(129, OUTCNT) = Val(myReader("tb2_G0B312")).ToString("#,0")
                    GETUERRW(213, OUTCNT) = Val(myReader("tb2_G0B320")).ToString("#,0")
                    GETUERRW(297, OUTCNT) = If(myReader("tb2_G0B312") = myReader("tb2_G0B320"), "○", "×")
                    GETUERRW(46, OUTCNT) = "EGBC170"
                    GETUERRW(130, OUTCNT) = Val(myReader("tb2_G0B313")).ToString("#,0")
                    GETUERRW(214, OUTCNT) = Val(myReader("tb2_G0B322")).ToString("#,0")
                    GETUERRW(298, OUTCNT) = If(myReader("tb2_G0B313") = myReader("tb2_G0B322"), "○", "×")

                End While
            End If
            ' The reader is disposed here and set to Nothing so that the Finally block skips it on
            ' the normal path.
            myReader.Dispose()
            myReader = Nothing
        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' InnerException.
            Throw New Exception("GB0CHK81 " & ex.Message, ex)
        Finally
            ' Only on the failure path is the reader still set here, so this disposes one left
            ' open by an exception.
            If Not myReader Is Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' GETUERRW rows have already been added by this point, so True only means the query and
        ' loop finished, not that every check passed.
        GB0CHK81 = True
    End Function


End Class
