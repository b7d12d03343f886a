' Checks one month's figures for a prefecture, and for either one insurer or the insurers flagged
' in the insurer master, by comparing columns of GETUB0 with columns of GETUB02 and GETUE0. Each
' matched record is appended as one row to the shared grid GETUERRW. GB0CHK7 builds one SELECT
' from the global year, month, prefecture and insurer values and reads it through dbj.ExecuteSql2.
' Each row gets its key fields, a sheet code and label, and 33 check entries of four cells each: a
' check code, a left value, a right value and a ○/× mark. OUTCNT is shared state holding the index
' of the last row written, and each record increments it before growing the grid. Option Strict
' Off lets the reader's Object values be compared, added and assigned to Decimal or String without
' casts.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsCheck
    ''' <summary>
    ''' g選択 picks the insurer filter. With 0 the query covers only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; with
    ''' 1 it covers every insurer of the prefecture whose SEL is 1 in 保険者マスタ. Any other value
    ''' matches neither branch, so no rows are read. The result is True once all rows are written,
    ''' and any failure reaches the caller as an exception instead.
    ''' </summary>
    Public Function GB0CHK7(ByVal g選択 As Integer) As Boolean
        ' Declared outside the Try so that Finally can still dispose the reader if execution stops
        ' part way.
        Dim MyReader As OdbcDataReader = Nothing
        Dim WHERESTR As String = Nothing

        WHERESTR = ""

        ' Every selected column is aliased with its table prefix, and the loop reads values only
        ' by these aliases. Renaming an alias here means renaming the matching MyReader.Item key
        ' below.
        WHERESTR = "SELECT "
        WHERESTR &= " tb1.NENDO As tb1_NENDO"       '年度
        WHERESTR &= ", tb1.TUKI As tb1_TUKI"        '対象月
        WHERESTR &= ", tb1.TCD As tb1_TCD"          '都道府県
        WHERESTR &= ", tb1.HCD As tb1_HCD"          '保険者
        WHERESTR &= ", tb1.G0B081 As tb1_G0B081"    '計
        WHERESTR &= ", tb1.G0B021 As tb1_G0B021"    '計
        WHERESTR &= ", tb1.G0B109 As tb1_G0B109"    '計
        WHERESTR &= ", tb1.G0B110 As tb1_G0B110"    '計
        WHERESTR &= ", tb1.G0B022 As tb1_G0B022"    '計
        WHERESTR &= ", tb1.G0B082 As tb1_G0B082"    '計
        WHERESTR &= ", tb1.G0B083 As tb1_G0B083"    '計
        WHERESTR &= ", tb1.G0B086 As tb1_G0B086"    '計
        WHERESTR &= ", tb1.G0B145 As tb1_G0B145"    '計前月差
        WHERESTR &= ", tb1.G0B156 As tb1_G0B156"    '計前月差
        WHERESTR &= ", tb1.G0B179 As tb1_G0B179"    '計
        WHERESTR &= ", tb1.G0B181 As tb1_G0B181"    '計
        WHERESTR &= ", tb1.G0B024 As tb1_G0B024"    '計
        WHERESTR &= ", tb1.G0B191 As tb1_G0B191"    '計
        WHERESTR &= ", tb1.G0B175 As tb1_G0B175"    '計
        WHERESTR &= ", tb1.G0B186 As tb1_G0B186"    '計
        WHERESTR &= ", tb1.G0B177 As tb1_G0B177"    '計
        WHERESTR &= ", tb1.G0B188 As tb1_G0B188"    '計
        WHERESTR &= ", tb1.G0B200 As tb1_G0B200"    '計
        WHERESTR &= ", tb1.G0B176 As tb1_G0B176"    '計前月差
        WHERESTR &= ", tb1.G0B072 As tb1_G0B072"    '計
        WHERESTR &= ", tb1.G0B115 As tb1_G0B115"    '計
        WHERESTR &= ", tb1.GYB7_1 As tb1_GYB7_1"    ' 前年度分
        WHERESTR &= ", tb1.G0B073 As tb1_G0B073"    '計
        WHERESTR &= ", tb1.G0B125 As tb1_G0B125"    '計
        WHERESTR &= ", tb1.GYB7_2 As tb1_GYB7_2"    ' 前年度分
        WHERESTR &= ", tb1.G0B075 As tb1_G0B075"    '計
        WHERESTR &= ", tb1.G0B135 As tb1_G0B135"    '計
        WHERESTR &= ", tb1.GYB8_1 As tb1_GYB8_1"        ' 前年度分
        WHERESTR &= ", tb1.G0B152 As tb1_G0B152"    '計
        WHERESTR &= ", tb1.G0B160 As tb1_G0B160"    '計
        WHERESTR &= ", tb1.GYB9_1 As tb1_GYB9_1"    ' 前年度分
        WHERESTR &= ", tb1.G0B123 As tb1_G0B123"    '計前月差
        WHERESTR &= ", tb1.G0B118 As tb1_G0B118"    '計前月差
        WHERESTR &= ", tb1.G0B133 As tb1_G0B133"    '計前月差
        WHERESTR &= ", tb1.G0B128 As tb1_G0B128"    '計前月差
        WHERESTR &= ", tb1.G0B140 As tb1_G0B140"    '計
        WHERESTR &= ", tb1.G0B154 As tb1_G0B154"    '計
        WHERESTR &= ", tb1.G0B077 As tb1_G0B077"    '計
        WHERESTR &= ", tb1.G0B078 As tb1_G0B078"    '計
        WHERESTR &= ", tb1.G0B079 As tb1_G0B079"    '計
        WHERESTR &= ", tb1.GYB8_2 As tb1_GYB8_2"    ' 前年度分

        WHERESTR &= ", tb2.G0B247 As tb2_G0B247"    ' 検診総数
        WHERESTR &= ", tb2.G0B248 As tb2_G0B248"    ' 検診結果総数
        WHERESTR &= ", tb2.G0B284 As tb2_G0B284"    ' 検診結果総数２
        WHERESTR &= ", tb2.G0B250 As tb2_G0B250"    ' 受診対象者の40～64歳の階級総数
        WHERESTR &= ", tb2.G0B258 As tb2_G0B258"    ' 合計
        WHERESTR &= ", tb2.G0B251 As tb2_G0B251"    ' 受診者の40～64歳の階級総数
        WHERESTR &= ", tb2.G0B287 As tb2_G0B287"    ' 受診者の40～64歳合計
        WHERESTR &= ", tb2.G0B220 As tb2_G0B220"    ' 新規対象者の40～64歳の階級（総数）
        WHERESTR &= ", tb2.G0B231 As tb2_G0B231"    ' 受診者の40～64歳合計
        WHERESTR &= ", tb2.G0B221 As tb2_G0B221"    ' 新規受診者の40～64歳の階級（総数）
        WHERESTR &= ", tb2.G0B233 As tb2_G0B233"    ' 受診者の40～64歳の階級（合計）

        ' tb3 comes from a left join and may be absent, in which case these expressions are NULL.
        ' SQL addition with a NULL operand is NULL, so a sum such as G0E067W is NULL when any one
        ' of its parts is.
        WHERESTR &= ", tb3.G0E067+tb3.G0E077 As tb3_G0E067W"    ' ２　健康診断
        WHERESTR &= ", tb3.G0E177 As tb3_G0E177"                ' ２　健康診断
        WHERESTR &= ", tb3.G0E061 As tb3_G0E061"                ' ２　健康診断
        WHERESTR &= ", tb3.G0E062 As tb3_G0E062"                ' ２　健康診断
        ' G0E067T adds two more columns to the G0E067W sum and becomes v4, the computed side of
        ' check EGBC024.
        WHERESTR &= ", tb3.G0E067+tb3.G0E077+tb3.G0E148+tb3.G0E149 As tb3_G0E067T"    ' ２　健康診断
        WHERESTR &= ", tb3.G0E042 As tb3_G0E042"                            ' ３　重症化予防
        WHERESTR &= ", tb3.G0E043 As tb3_G0E043"                            ' ３　重症化予防
        WHERESTR &= ", tb3.G0E044 As tb3_G0E044"                            ' ３　重症化予防
        WHERESTR &= ", tb3.G0E136 As tb3_G0E136"                            ' ４　ジェネリック医薬品
        WHERESTR &= ", tb3.G0E156 As tb3_G0E156"                            ' ４　ジェネリック医薬品

        WHERESTR &= " FROM GETUB0 As tb1 "

        ' The left join keeps every GETUB0 record even when GETUE0 has no row with the same four
        ' key values.
        WHERESTR &= " LEFT JOIN GETUE0 As tb3"
        WHERESTR &= " ON("
        WHERESTR &= "tb3.NENDO=tb1.NENDO"
        WHERESTR &= " AND tb3.TUKI=tb1.TUKI"
        WHERESTR &= " AND tb3.TCD=tb1.TCD"
        WHERESTR &= " AND tb3.HCD=tb1.HCD"

        WHERESTR &= ")"

        ' Inner join: a GETUB0 record with no GETUB02 row on all four keys is dropped from the
        ' result and gets no grid row at all.
        WHERESTR &= " INNER JOIN GETUB02 As tb2"
        WHERESTR &= " On tb1.NENDO =  tb2.NENDO"
        WHERESTR &= " AND tb1.TUKI =  tb2.TUKI"
        WHERESTR &= " AND tb1.TCD =  tb2.TCD"
        WHERESTR &= " AND tb1.HCD =  tb2.HCD"

        ' The year column is held to a fixed lower bound and then pinned to gﾈﾝﾄﾞ. The month comes
        ' from gﾈﾝｹﾞﾂ and the prefecture from gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so all three globals must be set
        ' before the call.
        WHERESTR &= " where tb1.NENDO >= '2008/01/01'"
        WHERESTR &= " AND tb1.NENDO='" & gﾈﾝﾄﾞ & "'"
        WHERESTR &= " AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "'"
        ' TCD and HCD are inserted as bare numbers, while the year and month go in as quoted text
        ' literals.
        WHERESTR &= " AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' g選択 is written into the SQL as a literal, so the database evaluates comparisons such as
        ' 0=0 or 0=1, and at most one OR branch can hold. With g選択 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 123 the
        ' clause reads ((0=0 AND tb1.HCD=123) OR (0=1 AND ...)).
        WHERESTR &= " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ")"
        ' The correlated subquery looks up the row's own TCD/HCD pair in 保険者マスタ. An insurer with
        ' no master row yields NULL, which does not equal 1, so that insurer is excluded.
        WHERESTR &= " OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

        ' Replaced by True only after the Try completes. An exception leaves through the Catch
        ' instead, so callers see either True or an exception.
        GB0CHK7 = False
        Try
            ' The reader returned here is disposed by this method, either on the success path or
            ' in Finally.
            MyReader = dbj.ExecuteSql2(WHERESTR)
            ' With no matching rows, nothing is appended and OUTCNT is unchanged, yet the method
            ' still returns True.
            If MyReader.HasRows() = True Then
                Do While MyReader.Read()
                    Dim wNENDO As Date = MyReader.Item("tb1_NENDO")

                    ' The "0" defaults stand for tb3 values that are NULL, either because GETUE0
                    ' had no matching row or because a summed part was NULL. Val turns them into
                    ' zero below.
                    Dim wStr(10) As String
                    For i = 0 To 10
                        wStr(i) = "0"
                    Next

                    ' ２　健康診断
                    If MyReader.HasRows = True Then
                        ' Each non-NULL tb3 value is stored as text in its wStr slot. Slots 0–9
                        ' feed v1–v9 in order, except that slots 2 and 3 together form v3.
                        If Not IsDBNull(MyReader.Item("tb3_G0E067W")) Then wStr(0) = MyReader.Item("tb3_G0E067W")       ' 被保険者
                        If Not IsDBNull(MyReader.Item("tb3_G0E177")) Then wStr(1) = MyReader.Item("tb3_G0E177")         ' 被扶養者(任継)
                        If Not IsDBNull(MyReader.Item("tb3_G0E061")) Then wStr(2) = MyReader.Item("tb3_G0E061")         ' 個人負担金被保険者
                        If Not IsDBNull(MyReader.Item("tb3_G0E062")) Then wStr(3) = MyReader.Item("tb3_G0E062")         ' 個人負担金被扶養者
                        If Not IsDBNull(MyReader.Item("tb3_G0E067T")) Then wStr(4) = MyReader.Item("tb3_G0E067T")       ' 合計
                        If Not IsDBNull(MyReader.Item("tb3_G0E042")) Then wStr(5) = MyReader.Item("tb3_G0E042")         ' 重症化予防報酬
                        If Not IsDBNull(MyReader.Item("tb3_G0E043")) Then wStr(6) = MyReader.Item("tb3_G0E043")         ' 重症化予防個人負担金被保険者
                        If Not IsDBNull(MyReader.Item("tb3_G0E044")) Then wStr(7) = MyReader.Item("tb3_G0E044")         ' 重症化予防個人負担金被扶養者
                        If Not IsDBNull(MyReader.Item("tb3_G0E136")) Then wStr(8) = MyReader.Item("tb3_G0E136")         ' 後発医薬品使用割合が
                        If Not IsDBNull(MyReader.Item("tb3_G0E156")) Then wStr(9) = MyReader.Item("tb3_G0E156")
                    End If

                    ' The month is taken from characters 5–6 of the yyyyMMdd text and converted
                    ' implicitly to Decimal. For a TUKI in April the text is yyyy04dd,
                    ' Substring(4, 2) gives "04", and w月 becomes 4.
                    Dim w月 As Decimal = Date.Parse(MyReader.Item("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2)

                    ' chk月 is 22 only when the month is 4 or 5 and the calendar year of NENDO
                    ' differs from that of TUKI; otherwise it is 21. For NENDO in year N, a TUKI
                    ' in April of N+1 gives 22, while a TUKI in May of N gives 21. VB's And/Or
                    ' evaluate both operands, so both dates are always parsed.
                    Dim chk月 As Decimal = If((w月 = 4 Or w月 = 5) _
                    And Date.Parse(MyReader.Item("tb1_NENDO")).ToString("yyyy") <> Date.Parse(MyReader.Item("tb1_TUKI")).ToString("yyyy"), 22, 21)


                    ' Val reads the leading number in each string, giving 0 when there is none,
                    ' and the result is widened to Decimal. These are the computed sides compared
                    ' against the report columns.
                    Dim v1 As Decimal = 0 + Val(wStr(0))
                    Dim v2 As Decimal = 0 + Val(wStr(1))            'G0E177 新しい計
                    ' v3 adds two tb3 columns and is compared as one combined amount against
                    ' G0B022 in check EGBC020.
                    Dim v3 As Decimal = 0 + Val(wStr(2)) + Val(wStr(3))      'G0E068 個人負担金
                    Dim v4 As Decimal = 0 + Val(wStr(4))    'G0E067
                    Dim v5 As Decimal = 0 + Val(wStr(5))            'G0E042 重症化予防
                    Dim v6 As Decimal = 0 + Val(wStr(6))            'G0E043 重症化予防
                    Dim v7 As Decimal = 0 + Val(wStr(7))            'G0E044 重症化予防
                    Dim v8 As Decimal = 0 + Val(wStr(8))    'G0E136 後発医薬品
                    Dim v9 As Decimal = 0 + Val(wStr(9))    'G0E156 後発医薬品


                    '=================================================================
                    'チェックシートにデータをセット
                    '=================================================================
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension, so records run along that
                    ' dimension while the 401 cells per record stay fixed. Each call copies the
                    ' array. Because OUTCNT was incremented first, this record lands at the new
                    ' last index.
                    ReDim Preserve GETUERRW(400, OUTCNT)

                    ' Cells 0–3 hold the record keys as text, and cells 4–5 hold the sheet code
                    ' and its label. Check k, for k from 0 to 32, uses cells 6+k (code), 90+k
                    ' (left value), 174+k (right value) and 258+k (mark). For example, EGBC019 is
                    ' k = 7 and fills cells 13, 97, 181 and 265.
                    GETUERRW(0, OUTCNT) = Date.Parse(MyReader.Item("tb1_NENDO")).ToString("yyyy/MM/dd") '年度'
                    GETUERRW(1, OUTCNT) = If(Not IsDBNull(MyReader.Item("tb1_TUKI")), Date.Parse(MyReader.Item("tb1_TUKI")).ToString("yyyy/MM/dd"), "")         '対象月
                    GETUERRW(2, OUTCNT) = MyReader.Item("tb1_TCD")         '都道府県
                    GETUERRW(3, OUTCNT) = MyReader.Item("tb1_HCD")         '保険者
                    ' This repeats the chk月 rule instead of reusing chk月. The two expressions have
                    ' to agree, because cell 5 takes its label from chk月.
                    GETUERRW(4, OUTCNT) = If((w月 = 4 Or w月 = 5) And Date.Parse(MyReader.Item("tb1_NENDO")).ToString("yyyy") <> Date.Parse(MyReader.Item("tb1_TUKI")).ToString("yyyy"), 22, 21)

                    ' A code of 21 gets the current-year sheet label; anything else, which here
                    ' can only be 22, gets the previous-year label.
                    GETUERRW(5, OUTCNT) = If(chk月 = 21, "事業月報Ｂ表", "前年度事業月報Ｂ表")

                    ' A check code is written only when its HCD condition holds; here that means
                    ' HCD 0 or 888. When the condition fails, only the code cell is blank, and the
                    ' value and mark cells are still filled.
                    GETUERRW(6, OUTCNT) = If(MyReader.Item("tb1_HCD") = 0 Or MyReader.Item("tb1_HCD") = 888, "EGBC150", "")
                    ' #,0 adds thousands separators, so 1234567 is shown as 1,234,567. The mark
                    ' compares the raw values, not these formatted strings.
                    GETUERRW(90, OUTCNT) = Val(MyReader.Item("tb1_G0B081")).ToString("#,0")
                    GETUERRW(174, OUTCNT) = Val(v1).ToString("#,0")
                    ' ○ means the report column equals the computed tb3 figure, and × means it
                    ' does not. A missing tb3 row makes v1 zero, so any nonzero G0B081 is then
                    ' marked ×.
                    GETUERRW(258, OUTCNT) = If(MyReader.Item("tb1_G0B081") = v1, "○", "×")
                    GETUERRW(7, OUTCNT) = If(MyReader.Item("tb1_HCD") = 999, "", "EGBC151")
                    GETUERRW(91, OUTCNT) = Val(MyReader.Item("tb2_G0B247")).ToString("#,0")
                    GETUERRW(175, OUTCNT) = Val(v2).ToString("#,0")
                    ' EGBC151 compares the tb2 column G0B247 with v2, which comes from the single
                    ' tb3 column G0E177.
                    GETUERRW(259, OUTCNT) = If(MyReader.Item("tb2_G0B247") = v2, "○", "×")
                    GETUERRW(8, OUTCNT) = "EGBC152"
                    GETUERRW(92, OUTCNT) = Val(MyReader.Item("tb2_G0B248")).ToString("#,0")
                    GETUERRW(176, OUTCNT) = Val(MyReader.Item("tb2_G0B284")).ToString("#,0")
                    ' This check compares two tb2 columns directly, with no tb3 input, and the
                    ' same pattern continues through EGBC156.
                    GETUERRW(260, OUTCNT) = If(MyReader.Item("tb2_G0B248") = MyReader.Item("tb2_G0B284"), "○", "×")
                    GETUERRW(9, OUTCNT) = "EGBC153"
                    GETUERRW(93, OUTCNT) = Val(MyReader.Item("tb2_G0B250")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = Val(MyReader.Item("tb2_G0B258")).ToString("#,0")
                    GETUERRW(261, OUTCNT) = If(MyReader.Item("tb2_G0B250") = MyReader.Item("tb2_G0B258"), "○", "×")
                    GETUERRW(10, OUTCNT) = "EGBC154"
                    GETUERRW(94, OUTCNT) = Val(MyReader.Item("tb2_G0B251")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = Val(MyReader.Item("tb2_G0B287")).ToString("#,0")
                    GETUERRW(262, OUTCNT) = If(MyReader.Item("tb2_G0B251") = MyReader.Item("tb2_G0B287"), "○", "×")
                    GETUERRW(11, OUTCNT) = "EGBC155"
                    GETUERRW(95, OUTCNT) = Val(MyReader.Item("tb2_G0B220")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(MyReader.Item("tb2_G0B231")).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(MyReader.Item("tb2_G0B220") = MyReader.Item("tb2_G0B231"), "○", "×")
                    GETUERRW(12, OUTCNT) = "EGBC156"
                    GETUERRW(96, OUTCNT) = Val(MyReader.Item("tb2_G0B221")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(MyReader.Item("tb2_G0B233")).ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(MyReader.Item("tb2_G0B221") = MyReader.Item("tb2_G0B233"), "○", "×")
                    GETUERRW(13, OUTCNT) = "EGBC019"
                    GETUERRW(97, OUTCNT) = Val(MyReader.Item("tb1_G0B021")).ToString("#,0")
                    ' The right side sums two tb1 columns. The + on reader Objects is late-bound
                    ' under Option Strict Off, and the same sum is used for both display and
                    ' comparison.
                    GETUERRW(181, OUTCNT) = Val(MyReader.Item("tb1_G0B109") + MyReader.Item("tb1_G0B110")).ToString("#,0")
                    GETUERRW(265, OUTCNT) = If(MyReader.Item("tb1_G0B021") = MyReader.Item("tb1_G0B109") + MyReader.Item("tb1_G0B110"), "○", "×")
                    GETUERRW(14, OUTCNT) = If(MyReader.Item("tb1_HCD") = 999, "", "EGBC020")
                    GETUERRW(98, OUTCNT) = Val(MyReader.Item("tb1_G0B022")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = Val(v3).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(MyReader.Item("tb1_G0B022") = v3, "○", "×")
                    ' Codes guarded this way are shown only when HCD is between 1 and 887
                    ' inclusive.
                    GETUERRW(15, OUTCNT) = If(MyReader.Item("tb1_HCD") >= 1 And MyReader.Item("tb1_HCD") <= 887, "EGBC024", "")
                    GETUERRW(99, OUTCNT) = Val(MyReader.Item("tb1_G0B081")).ToString("#,0")
                    ' v4 is the four-column tb3 total G0E067T, so this check uses a wider sum than
                    ' the two-column v1 check EGBC150.
                    GETUERRW(183, OUTCNT) = Val(v4).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(MyReader.Item("tb1_G0B081") = v4, "○", "×")
                    GETUERRW(16, OUTCNT) = If(MyReader.Item("tb1_HCD") = 999, "", "EGBC025")
                    GETUERRW(100, OUTCNT) = Val(MyReader.Item("tb1_G0B081")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = Val(v5).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(MyReader.Item("tb1_G0B081") = v5, "○", "×")
                    GETUERRW(17, OUTCNT) = If(MyReader.Item("tb1_HCD") = 999, "", "EGBC026")
                    GETUERRW(101, OUTCNT) = Val(MyReader.Item("tb1_G0B082")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(v6).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(MyReader.Item("tb1_G0B082") = v6, "○", "×")
                    GETUERRW(18, OUTCNT) = If(MyReader.Item("tb1_HCD") = 999, "", "EGBC027")
                    GETUERRW(102, OUTCNT) = Val(MyReader.Item("tb1_G0B083")).ToString("#,0")
                    GETUERRW(186, OUTCNT) = Val(v7).ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(MyReader.Item("tb1_G0B083") = v7, "○", "×")
                    GETUERRW(19, OUTCNT) = "EGBC028"
                    GETUERRW(103, OUTCNT) = Val(MyReader.Item("tb1_G0B086")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = Val(MyReader.Item("tb1_G0B145")).ToString("#,0")
                    GETUERRW(271, OUTCNT) = If(MyReader.Item("tb1_G0B086") = MyReader.Item("tb1_G0B145"), "○", "×")
                    GETUERRW(20, OUTCNT) = If(MyReader.Item("tb1_HCD") = 999, "", "EGBC051")
                    GETUERRW(104, OUTCNT) = Val(MyReader.Item("tb1_G0B156")).ToString("#,0")
                    GETUERRW(188, OUTCNT) = Val(v8).ToString("#,0")
                    GETUERRW(272, OUTCNT) = If(MyReader.Item("tb1_G0B156") = v8, "○", "×")
                    GETUERRW(21, OUTCNT) = "EGBC052"
                    GETUERRW(105, OUTCNT) = Val(MyReader.Item("tb1_G0B179")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = Val(MyReader.Item("tb1_G0B181")).ToString("#,0")
                    GETUERRW(273, OUTCNT) = If(MyReader.Item("tb1_G0B179") = MyReader.Item("tb1_G0B181"), "○", "×")
                    ' EGBC128 is shown when HCD is between 1 and 299 or equals 999.
                    GETUERRW(22, OUTCNT) = If((MyReader.Item("tb1_HCD") >= 1 And MyReader.Item("tb1_HCD") <= 299) Or MyReader.Item("tb1_HCD") = 999, "EGBC128", "")
                    GETUERRW(106, OUTCNT) = Val(MyReader.Item("tb1_G0B024")).ToString("#,0")
                    GETUERRW(190, OUTCNT) = Val(MyReader.Item("tb1_G0B191")).ToString("#,0")
                    GETUERRW(274, OUTCNT) = If(MyReader.Item("tb1_G0B024") = MyReader.Item("tb1_G0B191"), "○", "×")
                    GETUERRW(23, OUTCNT) = "EGBC129"
                    GETUERRW(107, OUTCNT) = Val(MyReader.Item("tb1_G0B175")).ToString("#,0")
                    GETUERRW(191, OUTCNT) = Val(MyReader.Item("tb1_G0B186")).ToString("#,0")
                    GETUERRW(275, OUTCNT) = If(MyReader.Item("tb1_G0B175") = MyReader.Item("tb1_G0B186"), "○", "×")
                    GETUERRW(24, OUTCNT) = "EGBC130"
                    GETUERRW(108, OUTCNT) = Val(MyReader.Item("tb1_G0B177")).ToString("#,0")
                    GETUERRW(192, OUTCNT) = Val(MyReader.Item("tb1_G0B188")).ToString("#,0")
                    GETUERRW(276, OUTCNT) = If(MyReader.Item("tb1_G0B177") = MyReader.Item("tb1_G0B188"), "○", "×")
                    GETUERRW(25, OUTCNT) = "EGBC131"
                    GETUERRW(109, OUTCNT) = Val(MyReader.Item("tb1_G0B179")).ToString("#,0")
                    GETUERRW(193, OUTCNT) = Val(MyReader.Item("tb1_G0B200")).ToString("#,0")
                    GETUERRW(277, OUTCNT) = If(MyReader.Item("tb1_G0B179") = MyReader.Item("tb1_G0B200"), "○", "×")
                    GETUERRW(26, OUTCNT) = If(MyReader.Item("tb1_HCD") = 999, "", "EGBC135")
                    GETUERRW(110, OUTCNT) = Val(MyReader.Item("tb1_G0B176")).ToString("#,0")
                    ' v9 is G0E156 from tb3, compared with G0B176 under code EGBC135.
                    GETUERRW(194, OUTCNT) = Val(v9).ToString("#,0")
                    GETUERRW(278, OUTCNT) = If(MyReader.Item("tb1_G0B176") = v9, "○", "×")
                    GETUERRW(27, OUTCNT) = If(MyReader.Item("tb1_HCD") >= 1 And MyReader.Item("tb1_HCD") <= 887, "EGBC136", "")
                    GETUERRW(111, OUTCNT) = Val(MyReader.Item("tb1_G0B072")).ToString("#,0")
                    ' EGBC136–139 compare a total with its part plus the matching GYB column.
                    ' EGBC140–143 below compare the same totals with the part alone. Both sets
                    ' carry the 1–887 and 0/888/999 HCD guards respectively.
                    GETUERRW(195, OUTCNT) = Val(MyReader.Item("tb1_G0B115") + MyReader.Item("tb1_GYB7_1")).ToString("#,0")
                    GETUERRW(279, OUTCNT) = If(MyReader.Item("tb1_G0B072") = MyReader.Item("tb1_G0B115") + MyReader.Item("tb1_GYB7_1"), "○", "×")
                    GETUERRW(28, OUTCNT) = If(MyReader.Item("tb1_HCD") >= 1 And MyReader.Item("tb1_HCD") <= 887, "EGBC137", "")
                    GETUERRW(112, OUTCNT) = Val(MyReader.Item("tb1_G0B073")).ToString("#,0")
                    GETUERRW(196, OUTCNT) = Val(MyReader.Item("tb1_G0B125") + MyReader.Item("tb1_GYB7_2")).ToString("#,0")
                    GETUERRW(280, OUTCNT) = If(MyReader.Item("tb1_G0B073") = MyReader.Item("tb1_G0B125") + MyReader.Item("tb1_GYB7_2"), "○", "×")
                    GETUERRW(29, OUTCNT) = If(MyReader.Item("tb1_HCD") >= 1 And MyReader.Item("tb1_HCD") <= 887, "EGBC138", "")
                    GETUERRW(113, OUTCNT) = Val(MyReader.Item("tb1_G0B075")).ToString("#,0")
                    GETUERRW(197, OUTCNT) = Val(MyReader.Item("tb1_G0B135") + MyReader.Item("tb1_GYB8_1")).ToString("#,0")
                    GETUERRW(281, OUTCNT) = If(MyReader.Item("tb1_G0B075") = MyReader.Item("tb1_G0B135") + MyReader.Item("tb1_GYB8_1"), "○", "×")
                    GETUERRW(30, OUTCNT) = If(MyReader.Item("tb1_HCD") >= 1 And MyReader.Item("tb1_HCD") <= 887, "EGBC139", "")
                    GETUERRW(114, OUTCNT) = Val(MyReader.Item("tb1_G0B152")).ToString("#,0")
                    GETUERRW(198, OUTCNT) = Val(MyReader.Item("tb1_G0B160") + MyReader.Item("tb1_GYB9_1")).ToString("#,0")
                    GETUERRW(282, OUTCNT) = If(MyReader.Item("tb1_G0B152") = MyReader.Item("tb1_G0B160") + MyReader.Item("tb1_GYB9_1"), "○", "×")
                    ' Marks for both sets are written for every record regardless of HCD, so only
                    ' the code cell shows which set applies to a given insurer.
                    GETUERRW(31, OUTCNT) = If(MyReader.Item("tb1_HCD") = 0 Or MyReader.Item("tb1_HCD") = 888 Or MyReader.Item("tb1_HCD") = 999, "EGBC140", "")
                    GETUERRW(115, OUTCNT) = Val(MyReader.Item("tb1_G0B072")).ToString("#,0")
                    GETUERRW(199, OUTCNT) = Val(MyReader.Item("tb1_G0B115")).ToString("#,0")
                    GETUERRW(283, OUTCNT) = If(MyReader.Item("tb1_G0B072") = MyReader.Item("tb1_G0B115"), "○", "×")
                    GETUERRW(32, OUTCNT) = If(MyReader.Item("tb1_HCD") = 0 Or MyReader.Item("tb1_HCD") = 888 Or MyReader.Item("tb1_HCD") = 999, "EGBC141", "")
                    GETUERRW(116, OUTCNT) = Val(MyReader.Item("tb1_G0B073")).ToString("#,0")
                    GETUERRW(200, OUTCNT) = Val(MyReader.Item("tb1_G0B125")).ToString("#,0")
                    GETUERRW(284, OUTCNT) = If(MyReader.Item("tb1_G0B073") = MyReader.Item("tb1_G0B125"), "○", "×")
                    GETUERRW(33, OUTCNT) = If(MyReader.Item("tb1_HCD") = 0 Or MyReader.Item("tb1_HCD") = 888 Or MyReader.Item("tb1_HCD") = 999, "EGBC142", "")
                    GETUERRW(117, OUTCNT) = Val(MyReader.Item("tb1_G0B075")).ToString("#,0")
                    GETUERRW(201, OUTCNT) = Val(MyReader.Item("tb1_G0B135")).ToString("#,0")
                    GETUERRW(285, OUTCNT) = If(MyReader.Item("tb1_G0B075") = MyReader.Item("tb1_G0B135"), "○", "×")
                    GETUERRW(34, OUTCNT) = If(MyReader.Item("tb1_HCD") = 0 Or MyReader.Item("tb1_HCD") = 888 Or MyReader.Item("tb1_HCD") = 999, "EGBC143", "")
                    GETUERRW(118, OUTCNT) = Val(MyReader.Item("tb1_G0B152")).ToString("#,0")
                    GETUERRW(202, OUTCNT) = Val(MyReader.Item("tb1_G0B160")).ToString("#,0")
                    GETUERRW(286, OUTCNT) = If(MyReader.Item("tb1_G0B152") = MyReader.Item("tb1_G0B160"), "○", "×")
                    GETUERRW(35, OUTCNT) = "EGBC146"
                    GETUERRW(119, OUTCNT) = Val(MyReader.Item("tb1_G0B123")).ToString("#,0")
                    GETUERRW(203, OUTCNT) = Val(MyReader.Item("tb1_G0B118")).ToString("#,0")
                    ' EGBC146 and EGBC147 pass whenever the first column is at most the second,
                    ' not only on equality. For example, 5 against 8 gives ○, and 8 against 5
                    ' gives ×.
                    GETUERRW(287, OUTCNT) = If(MyReader.Item("tb1_G0B123") <= MyReader.Item("tb1_G0B118"), "○", "×")
                    GETUERRW(36, OUTCNT) = "EGBC147"
                    GETUERRW(120, OUTCNT) = Val(MyReader.Item("tb1_G0B133")).ToString("#,0")
                    GETUERRW(204, OUTCNT) = Val(MyReader.Item("tb1_G0B128")).ToString("#,0")
                    GETUERRW(288, OUTCNT) = If(MyReader.Item("tb1_G0B133") <= MyReader.Item("tb1_G0B128"), "○", "×")
                    GETUERRW(37, OUTCNT) = If(MyReader.Item("tb1_HCD") >= 1 And MyReader.Item("tb1_HCD") <= 887, "EGBC148", "")
                    GETUERRW(121, OUTCNT) = Val(MyReader.Item("tb1_G0B140")).ToString("#,0")
                    ' EGBC148 subtracts GYB8_2 from the sum of four columns. EGBC149 below
                    ' compares G0B140 with the same four columns without that subtraction, and the
                    ' HCD guards decide which code is shown.
                    GETUERRW(205, OUTCNT) = Val(MyReader.Item("tb1_G0B154") + MyReader.Item("tb1_G0B077") + MyReader.Item("tb1_G0B078") + MyReader.Item("tb1_G0B079") - MyReader.Item("tb1_GYB8_2")).ToString("#,0")
                    GETUERRW(289, OUTCNT) = If(MyReader.Item("tb1_G0B140") = MyReader.Item("tb1_G0B154") + MyReader.Item("tb1_G0B077") + MyReader.Item("tb1_G0B078") + MyReader.Item("tb1_G0B079") - MyReader.Item("tb1_GYB8_2"), "○", "×")
                    GETUERRW(38, OUTCNT) = If(MyReader.Item("tb1_HCD") = 0 Or MyReader.Item("tb1_HCD") = 888 Or MyReader.Item("tb1_HCD") = 999, "EGBC149", "")
                    GETUERRW(122, OUTCNT) = Val(MyReader.Item("tb1_G0B140")).ToString("#,0")
                    GETUERRW(206, OUTCNT) = Val(MyReader.Item("tb1_G0B154") + MyReader.Item("tb1_G0B077") + MyReader.Item("tb1_G0B078") + MyReader.Item("tb1_G0B079")).ToString("#,0")
                    GETUERRW(290, OUTCNT) = If(MyReader.Item("tb1_G0B140") = MyReader.Item("tb1_G0B154") + MyReader.Item("tb1_G0B077") + MyReader.Item("tb1_G0B078") + MyReader.Item("tb1_G0B079"), "○", "×")

                Loop
            End If
            ' Disposes on the success path. Setting the variable to Nothing afterwards keeps
            ' Finally from disposing the reader a second time.
            MyReader.Dispose()
            MyReader = Nothing

        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as
            ' InnerException, so the caller can tell which check failed and why.
            Throw New Exception("GB0CHK7 " & ex.Message, ex)
        Finally
            '後処理
            If Not (MyReader Is Nothing) Then
                ' Runs only when an exception left the reader open, releasing it before the
                ' wrapped exception propagates.
                MyReader.Dispose()
            End If
        End Try
        ' Reached only when every row has been processed without an exception.
        GB0CHK7 = True

    End Function
End Class
