' Checks monthly GETUE0 figures for one NENDO, TUKI and TCD, taken from globals, and records each
' result. The figures are tested against sums of the row's own columns and against the matching
' GETUA0 and GETUB0 rows. GE0CHK5 runs one joined query, then walks the reader row by row. Each
' row adds one column to the shared grid GETUERRW and advances the shared counter OUTCNT, so
' results from earlier rows and calls are kept. Each check writes a code, the two values it
' compares and a ○ or × mark; the code is left blank when the check does not apply to that row's
' HCD or month. Option Strict Off is what lets reader values be added, compared and converted by
' late binding throughout.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsCheck
    ''' <summary>
    ''' Returns True once every matching row has been appended. Any failure is rethrown as an
    ''' exception, so the False assigned before the query never reaches a caller. g選択 = 0 limits the
    ''' rows to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and g選択 = 1 takes every HCD whose 保険者マスタ SEL is 1.
    ''' Any other value matches no row.
    ''' </summary>
    Public Function GE0CHK5(g選択 As Integer) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim SQLクエリー文 As String = ""
        ' Each column is aliased with its table prefix (tb1_, tb2_, tb3_) because the reader is
        ' indexed by these aliases below. A column removed here makes the matching dbReader(...)
        ' lookup fail.
        SQLクエリー文 = "SELECT " &
                            " tb1.NENDO As tb1_NENDO" &
                            ", tb1.TUKI As tb1_TUKI" &
                            ", tb1.TCD As tb1_TCD" &
                            ", tb1.HCD As tb1_HCD" &
                            ", tb1.G0E020 As tb1_G0E020" &
                            ", tb1.G0E012 As tb1_G0E012" &
                            ", tb1.G0E016 As tb1_G0E016" &
                            ", tb1.G0E060 As tb1_G0E060" &
                            ", tb1.G0E061 As tb1_G0E061" &
                            ", tb1.G0E063 As tb1_G0E063" &
                            ", tb1.G0E064 As tb1_G0E064" &
                            ", tb1.G0E042 As tb1_G0E042" &
                            ", tb1.G0E043 As tb1_G0E043" &
                            ", tb1.G0E044 As tb1_G0E044" &
                            ", tb1.G0E136 As tb1_G0E136" &
                            ", tb1.G0E141 As tb1_G0E141" &
                            ", tb1.G0E156 As tb1_G0E156" &
                            ", tb1.G0E040 As tb1_G0E040" &
                            ", tb1.G0E067 As tb1_G0E067" &
                            ", tb1.G0E148 As tb1_G0E148" &
                            ", tb1.G0E041 As tb1_G0E041" &
                            ", tb1.G0E077 As tb1_G0E077" &
                            ", tb1.G0E149 As tb1_G0E149" &
                            ", tb1.G0E087 As tb1_G0E087" &
                            ", tb1.G0E150 As tb1_G0E150" &
                            ", tb1.G0E162 As tb1_G0E162" &
                            ", tb1.G0E165 As tb1_G0E165" &
                            ", tb1.G0E066 As tb1_G0E066" &
                            ", tb1.G0E068 As tb1_G0E068" &
                            ", tb1.G0E069 As tb1_G0E069" &
                            ", tb1.G0E070 As tb1_G0E070" &
                            ", tb1.G0E071 As tb1_G0E071" &
                            ", tb1.G0E072 As tb1_G0E072" &
                            ", tb1.G0E073 As tb1_G0E073" &
                            ", tb1.G0E074 As tb1_G0E074" &
                            ", tb1.G0E075 As tb1_G0E075" &
                            ", tb1.G0E076 As tb1_G0E076" &
                            ", tb1.G0E078 As tb1_G0E078" &
                            ", tb1.G0E079 As tb1_G0E079" &
                            ", tb1.G0E080 As tb1_G0E080" &
                            ", tb1.G0E081 As tb1_G0E081" &
                            ", tb1.G0E082 As tb1_G0E082" &
                            ", tb1.G0E083 As tb1_G0E083" &
                            ", tb1.G0E084 As tb1_G0E084" &
                            ", tb1.G0E085 As tb1_G0E085" &
                            ", tb1.G0E086 As tb1_G0E086" &
                            ", tb1.G0E088 As tb1_G0E088" &
                            ", tb1.G0E089 As tb1_G0E089" &
                            ", tb1.G0E090 As tb1_G0E090" &
                            ", tb1.G0E140 As tb1_G0E140" &
                            ", tb1.G0E142 As tb1_G0E142" &
                            ", tb1.G0E143 As tb1_G0E143" &
                            ", tb1.G0E144 As tb1_G0E144" &
                            ", tb1.G0E178 As tb1_G0E178" &
                            ", tb1.G0E179 As tb1_G0E179" &
                            ", tb1.G0E180 As tb1_G0E180" &
                            ", tb1.G0E181 As tb1_G0E181" &
                            ", tb1.G0E182 As tb1_G0E182" &
                            ", tb2.G0A020 As tb2_G0A020" &
                            ", tb2.G0A123 As tb2_G0A123" &
                            ", tb3.G0B081 As tb3_G0B081" &
                            ", tb3.G0B082 As tb3_G0B082" &
                            ", tb3.G0B083 As tb3_G0B083" &
                            ", tb3.G0B176 As tb3_G0B176" &
                            " FROM GETUE0 As tb1 "
        ' LEFT JOINs keep a GETUE0 row even when GETUA0 or GETUB0 has no row with the same NENDO,
        ' TUKI, TCD and HCD. The tb2/tb3 columns then come back as DBNull, which the loop replaces
        ' with "0".
        SQLクエリー文 = SQLクエリー文 & " LEFT JOIN GETUA0 As tb2"
        SQLクエリー文 = SQLクエリー文 & " ON(tb2.NENDO=tb1.NENDO AND tb2.TUKI=tb1.TUKI AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        SQLクエリー文 = SQLクエリー文 & " LEFT JOIN GETUB0 As tb3"
        SQLクエリー文 = SQLクエリー文 & " ON(tb3.NENDO=tb1.NENDO AND tb3.TUKI=tb1.TUKI AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        ' Filter values are spliced into the SQL text as literals: NENDO and TUKI as quoted
        ' strings, TCD and HCD as bare numbers.
        SQLクエリー文 = SQLクエリー文 & " where tb1.NENDO >= '2008/01/01'"
        SQLクエリー文 = SQLクエリー文 & " AND tb1.NENDO='" & gﾈﾝﾄﾞ & "'"
        SQLクエリー文 = SQLクエリー文 & " AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "'"
        SQLクエリー文 = SQLクエリー文 & " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' g選択 is written into the SQL as a number, so the database evaluates "0=0" or "1=0" to
        ' pick one branch. With 0, only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies; with 1, the correlated
        ' subquery on 保険者マスタ must return SEL = 1.
        SQLクエリー文 = SQLクエリー文 & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ")"
        SQLクエリー文 = SQLクエリー文 & " OR (" & g選択 & "=1"
        SQLクエリー文 = SQLクエリー文 & " AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 ))"
        ' Excludes HCD 300 through 888 inclusive from both branches; for example, HCD 150 and 900
        ' pass but 500 does not.
        SQLクエリー文 = SQLクエリー文 & " AND (tb1.HCD<300 OR tb1.HCD>888) "
        GE0CHK5 = False
        Try
            ' dbj.ExecuteSql2 runs the text and returns an open reader. It is disposed on the
            ' normal path below, or in Finally if an exception escapes first.
            dbReader = dbj.ExecuteSql2(SQLクエリー文)
            If dbReader.HasRows Then
                Dim nI As Integer = 0
                While dbReader.Read()
                    Dim d年度 As Date = dbReader("tb1_NENDO")

                    ' Seven slots default to "0" so that a missing joined value counts as zero in
                    ' the comparisons. Only slots 0 to 5 are filled below.
                    Dim G0A(7 - 1) As String
                    For nI = 0 To 7 - 1
                        G0A(nI) = "0"
                    Next
                    If dbReader.HasRows Then
                        ' Slot 0 takes GETUA0.G0A020, slot 1 takes G0A123, and slots 2 to 5 take
                        ' GETUB0 G0B081, G0B082, G0B083 and G0B176. A null column from an
                        ' unmatched join leaves the "0".
                        If Not IsDBNull(dbReader("tb2_G0A020")) Then
                            G0A(1 - 1) = dbReader("tb2_G0A020")
                        End If
                        If Not IsDBNull(dbReader("tb2_G0A123")) Then
                            G0A(2 - 1) = dbReader("tb2_G0A123")
                        End If
                        If Not IsDBNull(dbReader("tb3_G0B081")) Then
                            G0A(3 - 1) = dbReader("tb3_G0B081")
                        End If
                        If Not IsDBNull(dbReader("tb3_G0B082")) Then
                            G0A(4 - 1) = dbReader("tb3_G0B082")
                        End If
                        If Not IsDBNull(dbReader("tb3_G0B083")) Then
                            G0A(5 - 1) = dbReader("tb3_G0B083")
                        End If
                        If Not IsDBNull(dbReader("tb3_G0B176")) Then
                            G0A(6 - 1) = dbReader("tb3_G0B176")
                        End If
                    End If

                    Dim d年度_s As String = Date.Parse(dbReader("tb1_NENDO")).ToString("yyyy/MM/dd")

                    ' Extracts TUKI's month as a number. TUKI 2021/05/01 formats as "20210501",
                    ' characters 4 and 5 give "05", and late binding turns that into 5.
                    Dim nｶﾞﾂ As Decimal = Date.Parse(dbReader("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2)
                    ' In April and May this becomes January 1 of TUKI's year; otherwise it equals
                    ' d年度_s exactly. Later checks emit their code only when the two strings are
                    ' equal. For NENDO 2020/01/01 and TUKI 2021/04/01 the strings are "2020/01/01"
                    ' and "2021/01/01", so those checks get a blank code. In other months they
                    ' always get their code.
                    Dim d請求月日F As String = If((nｶﾞﾂ = 4) Or (nｶﾞﾂ = 5),
                                                    Date.Parse(dbReader("tb1_TUKI")).ToString("yyyy") & "/01/01",
                                                    Date.Parse(dbReader("tb1_NENDO")).ToString("yyyy/MM/dd"))
                    Dim nTYPE As Integer = CInt(Refer("運用環境", "SYSTEM", ""))
                    ' 52 marks an April or May row whose NENDO year differs from TUKI's year; for
                    ' example, NENDO 2020 with TUKI 2021/04 gives 52. Every other row gets 51. The
                    ' value chooses the title in slot 5 and whether slot 6 carries EGEC009.
                    Dim nFLG帳票名設定 As Decimal = If(((nｶﾞﾂ = 4) Or (nｶﾞﾂ = 5)) And (Date.Parse(dbReader("tb1_NENDO")).ToString("yyyy") <> Date.Parse(dbReader("tb1_TUKI")).ToString("yyyy")), 52, 51)
                    ' Joined strings are converted with Val, so a non-numeric value yields 0. The
                    ' pairs compared later are G0E020/G0A020, G0E042/G0B081, G0E043/G0B082,
                    ' G0E044/G0B083, G0E156/G0B176 and G0E165/G0A123.
                    Dim dG0E020 As Decimal = Val(G0A(1 - 1)) + 0
                    Dim dG0E042 As Decimal = Val(G0A(3 - 1)) + 0
                    Dim dG0E043 As Decimal = Val(G0A(4 - 1)) + 0
                    Dim dG0E044 As Decimal = Val(G0A(5 - 1)) + 0
                    Dim dG0E156 As Decimal = Val(G0A(6 - 1)) + 0
                    Dim dG0E165 As Decimal = Val(G0A(2 - 1)) + 0


                    ' OUTCNT is shared state and is incremented before the resize. Each row
                    ' therefore lands in a new column after any written by earlier rows or earlier
                    ' calls.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can grow only the last dimension, so the first stays 0 to 400
                    ' and the array is copied into a new one for each row.
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' Slots 0 to 5 hold NENDO, TUKI (blank when null), TCD, HCD, the 51/52 flag
                    ' and the report title.
                    GETUERRW(0, OUTCNT) = d年度_s
                    '請求月日
                    If Not IsDBNull(dbReader("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = Date.Parse(dbReader("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = dbReader("tb1_TCD")
                    GETUERRW(3, OUTCNT) = dbReader("tb1_HCD")
                    GETUERRW(4, OUTCNT) = nFLG帳票名設定
                    GETUERRW(5, OUTCNT) = If(nFLG帳票名設定 = 51, "事業月報Ｅ表", "前年度事業月報Ｅ表")
                    ' From here each check uses four slots of the column: its code at c, the shown
                    ' left value at c+84, the computed right value at c+168, and ○ or × at c+252.
                    ' For c = 6 these are 90, 174 and 258, and c runs from 6 to 31.
                    GETUERRW(6, OUTCNT) = If(nFLG帳票名設定 = 51, "EGEC009", "")

                    ' Check 6 (coded only on 51 rows) requires G0E020 = G0E012 + G0E016. Values
                    ' are shown with thousands separators, but the mark compares the raw reader
                    ' values, not the formatted strings.
                    GETUERRW(90, OUTCNT) = Val(dbReader("tb1_G0E020")).ToString("#,0")
                    GETUERRW(174, OUTCNT) = Val(dbReader("tb1_G0E012") + dbReader("tb1_G0E016")).ToString("#,0")
                    GETUERRW(258, OUTCNT) = If(dbReader("tb1_G0E020") = dbReader("tb1_G0E012") + dbReader("tb1_G0E016"), "○", "×")
                    ' EGEC021 always applies and requires G0E060 = G0E061 + G0E063 + G0E064.
                    GETUERRW(7, OUTCNT) = "EGEC021"
                    GETUERRW(91, OUTCNT) = Val(dbReader("tb1_G0E060")).ToString("#,0")
                    GETUERRW(175, OUTCNT) = Val(dbReader("tb1_G0E061") + dbReader("tb1_G0E063") + dbReader("tb1_G0E064")).ToString("#,0")
                    GETUERRW(259, OUTCNT) = If(dbReader("tb1_G0E060") = dbReader("tb1_G0E061") + dbReader("tb1_G0E063") + dbReader("tb1_G0E064"), "○", "×")
                    ' Checks 8 to 11, 14 and 21 compare a GETUE0 value with its GETUA0/GETUB0
                    ' counterpart. They carry a code only when d年度_s equals d請求月日F, but the values
                    ' and the mark are written even when the code is blank.
                    GETUERRW(8, OUTCNT) = If(d年度_s <> d請求月日F, "", "EGEC039")
                    GETUERRW(92, OUTCNT) = Val(dbReader("tb1_G0E020")).ToString("#,0")
                    GETUERRW(176, OUTCNT) = Val(dG0E020).ToString("#,0")
                    GETUERRW(260, OUTCNT) = If(dbReader("tb1_G0E020") = dG0E020, "○", "×")
                    GETUERRW(9, OUTCNT) = If(d年度_s <> d請求月日F, "", "EGEC045")
                    GETUERRW(93, OUTCNT) = Val(dbReader("tb1_G0E042")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = Val(dG0E042).ToString("#,0")
                    GETUERRW(261, OUTCNT) = If(dbReader("tb1_G0E042") = dG0E042, "○", "×")
                    GETUERRW(10, OUTCNT) = If(d年度_s <> d請求月日F, "", "EGEC047")
                    GETUERRW(94, OUTCNT) = Val(dbReader("tb1_G0E043")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = Val(dG0E043).ToString("#,0")
                    GETUERRW(262, OUTCNT) = If(dbReader("tb1_G0E043") = dG0E043, "○", "×")
                    GETUERRW(11, OUTCNT) = If(d年度_s <> d請求月日F, "", "EGEC049")

                    GETUERRW(95, OUTCNT) = Val(dbReader("tb1_G0E044")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(dG0E044).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(dbReader("tb1_G0E044") = dG0E044, "○", "×")
                    ' EGEC050 compares G0E136 with G0E141 from the same row.
                    GETUERRW(12, OUTCNT) = "EGEC050"
                    GETUERRW(96, OUTCNT) = Val(dbReader("tb1_G0E136")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(dbReader("tb1_G0E141")).ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(dbReader("tb1_G0E136") = dbReader("tb1_G0E141"), "○", "×")
                    ' Check slot 13 holds blanks of widths 7, 16, 16 and 2 instead of a check; the
                    ' offsets of later checks are unchanged.
                    GETUERRW(13, OUTCNT) = Space(7)
                    GETUERRW(97, OUTCNT) = Space(16)
                    GETUERRW(181, OUTCNT) = Space(16)
                    GETUERRW(265, OUTCNT) = Space(2)
                    GETUERRW(14, OUTCNT) = If(d年度_s <> d請求月日F, "", "EGEC056")
                    GETUERRW(98, OUTCNT) = Val(dbReader("tb1_G0E156")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(dG0E156).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(dbReader("tb1_G0E156") = dG0E156, "○", "×")
                    '保険者
                    GETUERRW(15, OUTCNT) = If((dbReader("tb1_HCD") >= 1) And (dbReader("tb1_HCD") <= 887), "EGEC128", "")
                    ' Checks 15 to 17 and 19 carry a code only for HCD 1 to 887, which the query
                    ' filter narrows to 1 to 299. Check 15 requires G0E040 = G0E067 + G0E148.
                    GETUERRW(99, OUTCNT) = Val(dbReader("tb1_G0E040")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = Val(dbReader("tb1_G0E067") + dbReader("tb1_G0E148")).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(dbReader("tb1_G0E040") = dbReader("tb1_G0E067") + dbReader("tb1_G0E148"), "○", "×")
                    GETUERRW(16, OUTCNT) = If((dbReader("tb1_HCD") >= 1) And (dbReader("tb1_HCD") <= 887), "EGEC129", "")
                    GETUERRW(100, OUTCNT) = Val(dbReader("tb1_G0E041")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = Val(dbReader("tb1_G0E077") + dbReader("tb1_G0E149")).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(dbReader("tb1_G0E041") = dbReader("tb1_G0E077") + dbReader("tb1_G0E149"), "○", "×")
                    GETUERRW(17, OUTCNT) = If((dbReader("tb1_HCD") >= 1) And (dbReader("tb1_HCD") <= 887), "EGEC130", "")
                    GETUERRW(101, OUTCNT) = Val(dbReader("tb1_G0E043")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(dbReader("tb1_G0E087") + dbReader("tb1_G0E150")).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(dbReader("tb1_G0E043") = dbReader("tb1_G0E087") + dbReader("tb1_G0E150"), "○", "×")
                    ' EGEC131 always applies and compares G0E162 with G0E165.
                    GETUERRW(18, OUTCNT) = "EGEC131"
                    GETUERRW(102, OUTCNT) = Val(dbReader("tb1_G0E162")).ToString("#,0")
                    GETUERRW(186, OUTCNT) = Val(dbReader("tb1_G0E165")).ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(dbReader("tb1_G0E162") = dbReader("tb1_G0E165"), "○", "×")
                    GETUERRW(19, OUTCNT) = If((dbReader("tb1_HCD") >= 1) And (dbReader("tb1_HCD") <= 887), "EGEC132", "")
                    GETUERRW(103, OUTCNT) = Val(dbReader("tb1_G0E042")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = Val(dbReader("tb1_G0E067") + dbReader("tb1_G0E077") + dbReader("tb1_G0E148") + dbReader("tb1_G0E149")).ToString("#,0")
                    GETUERRW(271, OUTCNT) = If(dbReader("tb1_G0E042") = dbReader("tb1_G0E067") + dbReader("tb1_G0E077") + dbReader("tb1_G0E148") + dbReader("tb1_G0E149"), "○", "×")
                    ' Checks 20 and 22 to 24 are coded only for HCD 0, the opposite case of checks
                    ' 15 to 17 and 19. Check 20 requires G0E042 = G0E067 + G0E077, without the
                    ' G0E148 and G0E149 terms that check 19 adds.
                    GETUERRW(20, OUTCNT) = If(dbReader("tb1_HCD") = 0, "EGEC133", "")
                    GETUERRW(104, OUTCNT) = Val(dbReader("tb1_G0E042")).ToString("#,0")
                    GETUERRW(188, OUTCNT) = Val(dbReader("tb1_G0E067") + dbReader("tb1_G0E077")).ToString("#,0")
                    GETUERRW(272, OUTCNT) = If(dbReader("tb1_G0E042") = dbReader("tb1_G0E067") + dbReader("tb1_G0E077"), "○", "×")
                    GETUERRW(21, OUTCNT) = If(d年度_s <> d請求月日F, "", "EGEC134")
                    GETUERRW(105, OUTCNT) = Val(dbReader("tb1_G0E165")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = Val(dG0E165).ToString("#,0")
                    GETUERRW(273, OUTCNT) = If(dbReader("tb1_G0E165") = dG0E165, "○", "×")
                    GETUERRW(22, OUTCNT) = If(dbReader("tb1_HCD") = 0, "EGEC137", "")
                    GETUERRW(106, OUTCNT) = Val(dbReader("tb1_G0E040")).ToString("#,0")
                    GETUERRW(190, OUTCNT) = Val(dbReader("tb1_G0E067")).ToString("#,0")
                    GETUERRW(274, OUTCNT) = If(dbReader("tb1_G0E040") = dbReader("tb1_G0E067"), "○", "×")
                    GETUERRW(23, OUTCNT) = If(dbReader("tb1_HCD") = 0, "EGEC138", "")
                    GETUERRW(107, OUTCNT) = Val(dbReader("tb1_G0E041")).ToString("#,0")
                    GETUERRW(191, OUTCNT) = Val(dbReader("tb1_G0E077")).ToString("#,0")
                    GETUERRW(275, OUTCNT) = If(dbReader("tb1_G0E041") = dbReader("tb1_G0E077"), "○", "×")
                    GETUERRW(24, OUTCNT) = If(dbReader("tb1_HCD") = 0, "EGEC139", "")
                    GETUERRW(108, OUTCNT) = Val(dbReader("tb1_G0E043")).ToString("#,0")
                    GETUERRW(192, OUTCNT) = Val(dbReader("tb1_G0E087")).ToString("#,0")
                    GETUERRW(276, OUTCNT) = If(dbReader("tb1_G0E043") = dbReader("tb1_G0E087"), "○", "×")
                    ' Checks 25 to 31 always apply and test a carried balance: the first field
                    ' must equal the second, minus the third and fourth, plus the fifth. For
                    ' example, 100 − 20 − 10 + 5 = 75, so the mark is ○ only if G0E066 is 75.
                    GETUERRW(25, OUTCNT) = "EGEC023"
                    GETUERRW(109, OUTCNT) = Val(dbReader("tb1_G0E066")).ToString("#,0")
                    ' Each operand is a late-bound reader value, so its database type decides how
                    ' the subtraction and addition are done.
                    GETUERRW(193, OUTCNT) = Val(dbReader("tb1_G0E067") - dbReader("tb1_G0E068") - dbReader("tb1_G0E069") + dbReader("tb1_G0E070")).ToString("#,0")
                    GETUERRW(277, OUTCNT) = If(dbReader("tb1_G0E066") = dbReader("tb1_G0E067") - dbReader("tb1_G0E068") - dbReader("tb1_G0E069") + dbReader("tb1_G0E070"), "○", "×")
                    GETUERRW(26, OUTCNT) = "EGEC024"
                    GETUERRW(110, OUTCNT) = Val(dbReader("tb1_G0E071")).ToString("#,0")
                    GETUERRW(194, OUTCNT) = Val(dbReader("tb1_G0E072") - dbReader("tb1_G0E073") - dbReader("tb1_G0E074") + dbReader("tb1_G0E075")).ToString("#,0")
                    GETUERRW(278, OUTCNT) = If(dbReader("tb1_G0E071") = dbReader("tb1_G0E072") - dbReader("tb1_G0E073") - dbReader("tb1_G0E074") + dbReader("tb1_G0E075"), "○", "×")
                    GETUERRW(27, OUTCNT) = "EGEC025"
                    GETUERRW(111, OUTCNT) = Val(dbReader("tb1_G0E076")).ToString("#,0")
                    GETUERRW(195, OUTCNT) = Val(dbReader("tb1_G0E077") - dbReader("tb1_G0E078") - dbReader("tb1_G0E079") + dbReader("tb1_G0E080")).ToString("#,0")
                    GETUERRW(279, OUTCNT) = If(dbReader("tb1_G0E076") = dbReader("tb1_G0E077") - dbReader("tb1_G0E078") - dbReader("tb1_G0E079") + dbReader("tb1_G0E080"), "○", "×")
                    GETUERRW(28, OUTCNT) = "EGEC026"
                    GETUERRW(112, OUTCNT) = Val(dbReader("tb1_G0E081")).ToString("#,0")
                    GETUERRW(196, OUTCNT) = Val(dbReader("tb1_G0E082") - dbReader("tb1_G0E083") - dbReader("tb1_G0E084") + dbReader("tb1_G0E085")).ToString("#,0")
                    GETUERRW(280, OUTCNT) = If(dbReader("tb1_G0E081") = dbReader("tb1_G0E082") - dbReader("tb1_G0E083") - dbReader("tb1_G0E084") + dbReader("tb1_G0E085"), "○", "×")
                    GETUERRW(29, OUTCNT) = "EGEC027"
                    GETUERRW(113, OUTCNT) = Val(dbReader("tb1_G0E086")).ToString("#,0")
                    GETUERRW(197, OUTCNT) = Val(dbReader("tb1_G0E087") - dbReader("tb1_G0E088") - dbReader("tb1_G0E089") + dbReader("tb1_G0E090")).ToString("#,0")
                    GETUERRW(281, OUTCNT) = If(dbReader("tb1_G0E086") = dbReader("tb1_G0E087") - dbReader("tb1_G0E088") - dbReader("tb1_G0E089") + dbReader("tb1_G0E090"), "○", "×")
                    GETUERRW(30, OUTCNT) = "EGEC051"
                    GETUERRW(114, OUTCNT) = Val(dbReader("tb1_G0E140")).ToString("#,0")
                    GETUERRW(198, OUTCNT) = Val(dbReader("tb1_G0E141") - dbReader("tb1_G0E142") - dbReader("tb1_G0E143") + dbReader("tb1_G0E144")).ToString("#,0")
                    GETUERRW(282, OUTCNT) = If(dbReader("tb1_G0E140") = dbReader("tb1_G0E141") - dbReader("tb1_G0E142") - dbReader("tb1_G0E143") + dbReader("tb1_G0E144"), "○", "×")
                    GETUERRW(31, OUTCNT) = "EGEC140"
                    GETUERRW(115, OUTCNT) = Val(dbReader("tb1_G0E178")).ToString("#,0")
                    GETUERRW(199, OUTCNT) = Val(dbReader("tb1_G0E179") - dbReader("tb1_G0E180") - dbReader("tb1_G0E181") + dbReader("tb1_G0E182")).ToString("#,0")
                    GETUERRW(283, OUTCNT) = If(dbReader("tb1_G0E178") = dbReader("tb1_G0E179") - dbReader("tb1_G0E180") - dbReader("tb1_G0E181") + dbReader("tb1_G0E182"), "○", "×")

                End While
            End If
            ' Disposing and clearing the reader here leaves nothing for Finally to dispose a
            ' second time. Exit Try then jumps straight to Finally.
            dbReader.Dispose()
            dbReader = Nothing
            Exit Try

        Catch ex As Exception
            ' Wraps the original exception as InnerException and prefixes the method name, so the
            ' message shows which check failed.
            Throw New Exception("GE0CHK5 " & ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try
        ' Reached only without an exception, whether or not any row matched. An empty result still
        ' returns True and leaves OUTCNT unchanged.
        GE0CHK5 = True
    End Function

End Class
