' Checks the monthly B-table rows in GETUB0 for one prefecture and month against themselves and
' against the same insurer's previous-month row. Each checked row is written as one column of the
' shared result grid GETUERRW, with shared counter OUTCNT as the column index. Which rows are read
' depends on the shared globals gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and gopt1 chooses
' the failure mark for the first group of checks. Each check fills four grid rows: an error code,
' the current value, a comparison value and a pass/fail mark. Option Strict Off allows the
' late-bound comparisons below between reader values, strings and Decimals.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsTokuCheck

    ''' <summary>
    ''' Runs the query, then appends one result column per returned row. g選択 = 0 limits the query to
    ''' the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and g選択 = 1 takes every insurer whose master row has SEL
    ''' = 1. The method either returns True or throws.
    ''' </summary>
    Function CHKGB11_41(ByVal g選択 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        ' Per-row scratch array with 42 slots (0 to 41). Slot 0 holds the insurer master DIV, and
        ' slots 4 to 40 hold previous-month values. It is reset to "0" for every row, so a missing
        ' value later reads as zero.
        Dim ckbftsu(41) As String

        ' The select list has three parts: tb1 columns for the checked month, the master DIV from
        ' tb2, and tb4 columns for the month before. The aliases are the keys read from the reader
        ' below.
        SQLtxt = "Select "
        SQLtxt &= " tb1.NENDO As tb1_NENDO"
        SQLtxt &= ", tb1.TUKI As tb1_TUKI"
        SQLtxt &= ", tb1.TCD As tb1_TCD"
        SQLtxt &= ", tb1.HCD As tb1_HCD"
        SQLtxt &= ", tb1.G0B043 As tb1_G0B043"
        SQLtxt &= ", tb1.G0B114 As tb1_G0B114"
        SQLtxt &= ", tb1.G0B119 As tb1_G0B119"
        SQLtxt &= ", tb1.G0B115 As tb1_G0B115"
        SQLtxt &= ", tb1.G0B120 As tb1_G0B120"
        SQLtxt &= ", tb1.G0B116 As tb1_G0B116"
        SQLtxt &= ", tb1.G0B121 As tb1_G0B121"
        SQLtxt &= ", tb1.G0B117 As tb1_G0B117"
        SQLtxt &= ", tb1.G0B122 As tb1_G0B122"
        SQLtxt &= ", tb1.G0B124 As tb1_G0B124"
        SQLtxt &= ", tb1.G0B129 As tb1_G0B129"
        SQLtxt &= ", tb1.G0B125 As tb1_G0B125"
        SQLtxt &= ", tb1.G0B130 As tb1_G0B130"
        SQLtxt &= ", tb1.G0B126 As tb1_G0B126"
        SQLtxt &= ", tb1.G0B131 As tb1_G0B131"
        SQLtxt &= ", tb1.G0B127 As tb1_G0B127"
        SQLtxt &= ", tb1.G0B132 As tb1_G0B132"
        SQLtxt &= ", tb1.G0B033 As tb1_G0B033"
        SQLtxt &= ", tb1.G0B152 As tb1_G0B152"
        SQLtxt &= ", tb1.G0B078 As tb1_G0B078"
        SQLtxt &= ", tb1.G0B079 As tb1_G0B079"
        SQLtxt &= ", tb1.G0B094 As tb1_G0B094"
        SQLtxt &= ", tb1.G0B090 As tb1_G0B090"
        SQLtxt &= ", tb1.G0B136 As tb1_G0B136"
        SQLtxt &= ", tb1.G0B161 As tb1_G0B161"
        SQLtxt &= ", tb1.G0B141 As tb1_G0B141"
        SQLtxt &= ", tb1.G0B134 As tb1_G0B134"
        SQLtxt &= ", tb1.G0B159 As tb1_G0B159"
        SQLtxt &= ", tb1.G0B139 As tb1_G0B139"
        SQLtxt &= ", tb1.G0B102 As tb1_G0B102"
        SQLtxt &= ", tb1.G0B118 As tb1_G0B118"
        SQLtxt &= ", tb1.G0B123 As tb1_G0B123"
        SQLtxt &= ", tb1.G0B128 As tb1_G0B128"
        SQLtxt &= ", tb1.G0B133 As tb1_G0B133"
        SQLtxt &= ", tb1.G0B138 As tb1_G0B138"
        SQLtxt &= ", tb1.G0B163 As tb1_G0B163"
        ' DIV becomes ckbftsu(0) and then nPoint, which only gates the EGB1024 code.
        SQLtxt &= ", tb2.DIV As tb2_DIV"
        ' These previous-month columns are copied into ckbftsu slots and used as the comparison
        ' values for checks EGB1032 onward.
        SQLtxt &= ", tb4.G0B090 As tb4_G0B090"
        SQLtxt &= ", tb4.G0B116 As tb4_G0B116"
        SQLtxt &= ", tb4.G0B126 As tb4_G0B126"
        SQLtxt &= ", tb4.G0B136 As tb4_G0B136"
        SQLtxt &= ", tb4.G0B161 As tb4_G0B161"
        SQLtxt &= ", tb4.G0B141 As tb4_G0B141"
        SQLtxt &= ", tb4.G0B114 As tb4_G0B114"
        SQLtxt &= ", tb4.G0B124 As tb4_G0B124"
        SQLtxt &= ", tb4.G0B134 As tb4_G0B134"
        SQLtxt &= ", tb4.G0B159 As tb4_G0B159"
        SQLtxt &= ", tb4.G0B139 As tb4_G0B139"
        SQLtxt &= ", tb4.G0B102 As tb4_G0B102"
        SQLtxt &= ", tb4.G0B116 As tb4_G0B116"
        SQLtxt &= ", tb4.G0B121 As tb4_G0B121"
        SQLtxt &= ", tb4.G0B126 As tb4_G0B126"
        SQLtxt &= ", tb4.G0B131 As tb4_G0B131"
        SQLtxt &= ", tb4.G0B136 As tb4_G0B136"
        SQLtxt &= ", tb4.G0B161 As tb4_G0B161"
        SQLtxt &= ", tb4.G0B141 As tb4_G0B141"
        SQLtxt &= " FROM GETUB0 As tb1 "
        ' Both joins are LEFT JOINs, so a tb1 row is kept even without a master row or a
        ' previous-month row; the missing side's columns come back null.
        SQLtxt &= " LEFT JOIN 保険者マスタ As tb2"
        SQLtxt &= " On(tb2.TCD=tb1.TCD And tb2.HCD=tb1.HCD)"
        SQLtxt &= " LEFT JOIN GETUB0 As tb4"
        ' tb4 is the same insurer's row whose TUKI is exactly one month earlier and whose NENDO is
        ' the same. For example, TUKI 2017-05-01 pairs with TUKI 2017-04-01 under the same NENDO.
        ' If the earlier month is stored under a different NENDO, nothing matches and all tb4
        ' columns are null.
        SQLtxt &= " On(tb1.NENDO=tb4.NENDO And tb4.TCD=tb1.TCD And tb4.HCD=tb1.HCD And tb4.TUKI=(tb1.TUKI + interval '-1 month'))"
        ' All filter values are spliced into the SQL text as literals. g選択 is spliced in too, so
        ' exactly one OR branch can be true. With g選択 = 1 the text reads "1=0 AND ..." OR "1=1 AND
        ' SEL=1", so the master SEL flag decides. The HCD range 1 to 299 applies in both modes.
        SQLtxt &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND tb1.HCD between 1 AND 299 "

        ' Preset result; a failure is rethrown below, so a caller never sees False from this
        ' method.
        CHKGB11_41 = False
        Try
            ' The reader is held in dr so that both the normal path and Finally can dispose it.
            dr = dbj.ExecuteSql2(SQLtxt)
            If dr.HasRows Then
                Do While dr.Read
                    Dim MX_NENDO As Date = dr("tb1_NENDO")
                    Dim sCK As String
                    ' These values are recomputed for each row. Assigning the yyyy and MM strings
                    ' to Decimal converts them to numbers, so "2017" becomes 2017 and "05" becomes
                    ' 5.
                    Dim nTgtYear, nNendo, nTgtTuki, nTuki, nPoint As Decimal
                    '2017/07/07 異常内容コード修正（最終）
                    '初期化
                    For cnt As Integer = 0 To 41
                        ' Every slot starts as "0". A null previous-month column, or no
                        ' previous-month row at all, therefore displays as 0 and compares as zero.
                        ckbftsu(cnt) = "0"
                    Next
                    If dr.HasRows Then

                        ' If the master row is missing or DIV is null, slot 0 stays "0" and nPoint
                        ' becomes 0.
                        If Not IsDBNull(dr("tb2_DIV")) Then ckbftsu(0) = CType(dr("tb2_DIV"), String)

                        ' Mapping used by the checks below: 4 = G0B090, 5 = G0B116, 7 = G0B126, 9
                        ' = G0B136, 11 = G0B161, 13 = G0B141, 15 = G0B114, 17 = G0B124. Each
                        ' column after the first is written into two adjacent slots.
                        If Not IsDBNull(dr("tb4_G0B090")) Then ckbftsu(4) = CType(dr("tb4_G0B090"), String)
                        If Not IsDBNull(dr("tb4_G0B116")) Then ckbftsu(5) = CType(dr("tb4_G0B116"), String)
                        If Not IsDBNull(dr("tb4_G0B116")) Then ckbftsu(6) = CType(dr("tb4_G0B116"), String)
                        If Not IsDBNull(dr("tb4_G0B126")) Then ckbftsu(7) = CType(dr("tb4_G0B126"), String)
                        If Not IsDBNull(dr("tb4_G0B126")) Then ckbftsu(8) = CType(dr("tb4_G0B126"), String)
                        If Not IsDBNull(dr("tb4_G0B136")) Then ckbftsu(9) = CType(dr("tb4_G0B136"), String)
                        If Not IsDBNull(dr("tb4_G0B136")) Then ckbftsu(10) = CType(dr("tb4_G0B136"), String)
                        If Not IsDBNull(dr("tb4_G0B161")) Then ckbftsu(11) = CType(dr("tb4_G0B161"), String)
                        If Not IsDBNull(dr("tb4_G0B161")) Then ckbftsu(12) = CType(dr("tb4_G0B161"), String)
                        If Not IsDBNull(dr("tb4_G0B141")) Then ckbftsu(13) = CType(dr("tb4_G0B141"), String)
                        If Not IsDBNull(dr("tb4_G0B141")) Then ckbftsu(14) = CType(dr("tb4_G0B141"), String)
                        If Not IsDBNull(dr("tb4_G0B114")) Then ckbftsu(15) = CType(dr("tb4_G0B114"), String)
                        If Not IsDBNull(dr("tb4_G0B114")) Then ckbftsu(16) = CType(dr("tb4_G0B114"), String)
                        If Not IsDBNull(dr("tb4_G0B124")) Then ckbftsu(17) = CType(dr("tb4_G0B124"), String)
                        If Not IsDBNull(dr("tb4_G0B124")) Then ckbftsu(18) = CType(dr("tb4_G0B124"), String)

                        ' Further mapping: 19 = G0B134, 21 = G0B159, 23 = G0B139, 25 = G0B102, 29
                        ' = G0B121, 33 = G0B131. Slots 27 to 40 repeat earlier columns, and the
                        ' later checks read the lower slot numbers for those columns.
                        If Not IsDBNull(dr("tb4_G0B134")) Then ckbftsu(19) = CType(dr("tb4_G0B134"), String)
                        If Not IsDBNull(dr("tb4_G0B134")) Then ckbftsu(20) = CType(dr("tb4_G0B134"), String)
                        If Not IsDBNull(dr("tb4_G0B159")) Then ckbftsu(21) = CType(dr("tb4_G0B159"), String)
                        If Not IsDBNull(dr("tb4_G0B159")) Then ckbftsu(22) = CType(dr("tb4_G0B159"), String)
                        If Not IsDBNull(dr("tb4_G0B139")) Then ckbftsu(23) = CType(dr("tb4_G0B139"), String)
                        If Not IsDBNull(dr("tb4_G0B139")) Then ckbftsu(24) = CType(dr("tb4_G0B139"), String)
                        If Not IsDBNull(dr("tb4_G0B102")) Then ckbftsu(25) = CType(dr("tb4_G0B102"), String)
                        If Not IsDBNull(dr("tb4_G0B102")) Then ckbftsu(26) = CType(dr("tb4_G0B102"), String)
                        If Not IsDBNull(dr("tb4_G0B116")) Then ckbftsu(27) = CType(dr("tb4_G0B116"), String)
                        If Not IsDBNull(dr("tb4_G0B116")) Then ckbftsu(28) = CType(dr("tb4_G0B116"), String)
                        If Not IsDBNull(dr("tb4_G0B121")) Then ckbftsu(29) = CType(dr("tb4_G0B121"), String)
                        If Not IsDBNull(dr("tb4_G0B121")) Then ckbftsu(30) = CType(dr("tb4_G0B121"), String)
                        If Not IsDBNull(dr("tb4_G0B126")) Then ckbftsu(31) = CType(dr("tb4_G0B126"), String)
                        If Not IsDBNull(dr("tb4_G0B126")) Then ckbftsu(32) = CType(dr("tb4_G0B126"), String)
                        If Not IsDBNull(dr("tb4_G0B131")) Then ckbftsu(33) = CType(dr("tb4_G0B131"), String)
                        If Not IsDBNull(dr("tb4_G0B131")) Then ckbftsu(34) = CType(dr("tb4_G0B131"), String)
                        If Not IsDBNull(dr("tb4_G0B136")) Then ckbftsu(35) = CType(dr("tb4_G0B136"), String)
                        If Not IsDBNull(dr("tb4_G0B136")) Then ckbftsu(36) = CType(dr("tb4_G0B136"), String)
                        If Not IsDBNull(dr("tb4_G0B161")) Then ckbftsu(37) = CType(dr("tb4_G0B161"), String)
                        If Not IsDBNull(dr("tb4_G0B161")) Then ckbftsu(38) = CType(dr("tb4_G0B161"), String)
                        If Not IsDBNull(dr("tb4_G0B141")) Then ckbftsu(39) = CType(dr("tb4_G0B141"), String)
                        If Not IsDBNull(dr("tb4_G0B141")) Then ckbftsu(40) = CType(dr("tb4_G0B141"), String)
                    End If
                    ' 20 marks a TUKI in April or May whose year differs from the NENDO year, and
                    ' 21 marks every other row. Example: NENDO 2016-04-01 with TUKI 2017-05-01
                    ' gives month "05" and 2017 ≠ 2016, so the result is 20. TUKI 2016-05-01 under
                    ' the same NENDO gives 21.
                    nTgtYear = If((DateTime.Parse(dr("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "04" Or DateTime.Parse(dr("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "05") And DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy") <> DateTime.Parse(dr("tb1_TUKI")).ToString("yyyy"), 20, 21)
                    nNendo = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    nTgtTuki = DateTime.Parse(dr("tb1_TUKI")).ToString("yyyy")
                    ' nTuki is numeric, so comparisons such as nTuki = "04" or nTuki >= "04"
                    ' convert the string to a number: month 4 matches "04" and falls between "04"
                    ' and "05".
                    nTuki = DateTime.Parse(dr("tb1_TUKI")).ToString("MM")
                    ' Val of the DIV text; an empty or non-numeric DIV gives 0.
                    nPoint = Val(ckbftsu(0))

                    ' OUTCNT is incremented before the write, so with OUTCNT = 0 on entry the
                    ' first row goes to column 1. ReDim Preserve can only grow the last dimension,
                    ' which is why the check rows (0 to 400) come first and the result columns
                    ' come last.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve GETUERRW(400, OUTCNT)

                    ' Rows 0 to 5 hold the key of the checked record: NENDO, TUKI, TCD, HCD, the
                    ' 20/21 flag and the sheet label.
                    GETUERRW(0, OUTCNT) = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy/MM/dd")
                    If Not IsDBNull(dr("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = DateTime.Parse(dr("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = dr("tb1_TCD")
                    GETUERRW(3, OUTCNT) = dr("tb1_HCD")
                    ' Same expression as nTgtYear, stored as the row's year flag.
                    GETUERRW(4, OUTCNT) = If((DateTime.Parse(dr("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "04" Or DateTime.Parse(dr("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "05") And DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy") <> DateTime.Parse(dr("tb1_TUKI")).ToString("yyyy"), 20, 21)
                    ' A flag of 20 selects the prior-year sheet label; any other value selects the
                    ' plain one.
                    GETUERRW(5, OUTCNT) = If(nTgtYear = 20, "事業月報Ｂ表（前年）", "事業月報Ｂ表")

                    ' Each check k uses four rows: the code at 8+k, the current value at 92+k, the
                    ' comparison value at 176+k and the mark at 260+k, each 84 apart. For example,
                    ' EGB1008 uses rows 8, 92, 176 and 260.
                    GETUERRW(8, OUTCNT) = "EGB1008" '①当月（請求区分計）（2-1）
                    GETUERRW(92, OUTCNT) = Val(dr("tb1_G0B043")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(176, OUTCNT) = 0.ToString("#,0") '④翌月（請求区分計）
                    ' "○" means the check passed. On failure the mark is "△" when gopt1 is "0" or
                    ' empty and "▲" otherwise. Only EGB1008 through EGB1017 use this three-way
                    ' choice; the later checks use only "○" or "△". EGB1008 passes when G0B043 is
                    ' zero or positive, and its comparison row shows 0.
                    GETUERRW(260, OUTCNT) = If(dr("tb1_G0B043") >= 0, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")) '（②-①）

                    GETUERRW(9, OUTCNT) = "EGB1009" '①当月（請求区分計）（2-1）
                    GETUERRW(93, OUTCNT) = Val(dr("tb1_G0B114")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(177, OUTCNT) = Val(dr("tb1_G0B119")).ToString("#,0") '④翌月（請求区分計）
                    ' EGB1009 to EGB1017 each compare two columns of the same current-month row
                    ' for equality. For example, G0B114 = 12 and G0B119 = 12 give "○", while 12
                    ' and 11 fail. The second column is shown in the comparison row.
                    GETUERRW(261, OUTCNT) = If(dr("tb1_G0B114") = dr("tb1_G0B119"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")) '（②-①）

                    GETUERRW(10, OUTCNT) = "EGB1010" '①当月（請求区分計）（2-1）
                    GETUERRW(94, OUTCNT) = Val(dr("tb1_G0B115")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(178, OUTCNT) = Val(dr("tb1_G0B120")).ToString("#,0") '④翌月（請求区分計）
                    GETUERRW(262, OUTCNT) = If(dr("tb1_G0B115") = dr("tb1_G0B120"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")) '（②-①）

                    GETUERRW(11, OUTCNT) = "EGB1011" '①当月（請求区分計）（2-1）
                    GETUERRW(95, OUTCNT) = Val(dr("tb1_G0B116")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(179, OUTCNT) = Val(dr("tb1_G0B121")).ToString("#,0") '④翌月（請求区分計）
                    GETUERRW(263, OUTCNT) = If(dr("tb1_G0B116") = dr("tb1_G0B121"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")) '（②-①）

                    GETUERRW(12, OUTCNT) = "EGB1012" '①当月（請求区分計）（2-1）
                    GETUERRW(96, OUTCNT) = Val(dr("tb1_G0B117")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(180, OUTCNT) = Val(dr("tb1_G0B122")).ToString("#,0") '④翌月（請求区分計）
                    GETUERRW(264, OUTCNT) = If(dr("tb1_G0B117") = dr("tb1_G0B122"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")) '（②-①）

                    ' The slot numbers do not follow the code numbers: slot 13 holds EGB1014, and
                    ' slots 17 and 22 are never written, so they keep whatever the grid already
                    ' held.
                    GETUERRW(13, OUTCNT) = "EGB1014" '①当月（請求区分計）（2-1）
                    GETUERRW(97, OUTCNT) = Val(dr("tb1_G0B124")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(181, OUTCNT) = Val(dr("tb1_G0B129")).ToString("#,0") '④翌月（請求区分計）
                    GETUERRW(265, OUTCNT) = If(dr("tb1_G0B124") = dr("tb1_G0B129"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")) '（②-①）

                    GETUERRW(14, OUTCNT) = "EGB1015" '①当月（請求区分計）（2-1）
                    GETUERRW(98, OUTCNT) = Val(dr("tb1_G0B125")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(182, OUTCNT) = Val(dr("tb1_G0B130")).ToString("#,0") '④翌月（請求区分計）
                    GETUERRW(266, OUTCNT) = If(dr("tb1_G0B125") = dr("tb1_G0B130"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")) '（②-①）

                    GETUERRW(15, OUTCNT) = "EGB1016" '①当月（請求区分計）（2-1）
                    GETUERRW(99, OUTCNT) = Val(dr("tb1_G0B126")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(183, OUTCNT) = Val(dr("tb1_G0B131")).ToString("#,0") '④翌月（請求区分計）
                    GETUERRW(267, OUTCNT) = If(dr("tb1_G0B126") = dr("tb1_G0B131"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")) '（②-①）

                    GETUERRW(16, OUTCNT) = "EGB1017" '①当月（請求区分計）（2-1）
                    GETUERRW(100, OUTCNT) = Val(dr("tb1_G0B127")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(184, OUTCNT) = Val(dr("tb1_G0B132")).ToString("#,0") '④翌月（請求区分計）
                    GETUERRW(268, OUTCNT) = If(dr("tb1_G0B127") = dr("tb1_G0B132"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")) '（②-①）

                    GETUERRW(18, OUTCNT) = "EGB1021" '①当月（請求区分計）（2-1）
                    GETUERRW(102, OUTCNT) = Val(dr("tb1_G0B033")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(186, OUTCNT) = 0.ToString("#,0") '④翌月（請求区分計）
                    ' EGB1021 to EGB1026 pass only when the current column is exactly 0, and their
                    ' comparison row is fixed at 0.
                    GETUERRW(270, OUTCNT) = If(dr("tb1_G0B033") = 0, "○", "△") '（②-①）

                    GETUERRW(19, OUTCNT) = "EGB1022" '①当月（請求区分計）（2-1）
                    GETUERRW(103, OUTCNT) = Val(dr("tb1_G0B152")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(187, OUTCNT) = 0.ToString("#,0") '④翌月（請求区分計）
                    GETUERRW(271, OUTCNT) = If(dr("tb1_G0B152") = 0, "○", "△") '（②-①）

                    GETUERRW(20, OUTCNT) = "EGB1023" '①当月（請求区分計）（2-1）
                    GETUERRW(104, OUTCNT) = Val(dr("tb1_G0B078")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(188, OUTCNT) = 0.ToString("#,0") '④翌月（請求区分計）
                    GETUERRW(272, OUTCNT) = If(dr("tb1_G0B078") = 0, "○", "△") '（②-①）

                    ' The query already limits HCD to 1 to 299, so the EGB1024 code is blank only
                    ' when nPoint is 4. The value and the mark are still written in that case.
                    GETUERRW(21, OUTCNT) = If(dr("tb1_HCD") >= 1 And dr("tb1_HCD") <= 299 And nPoint <> 4, "EGB1024", "") '①当月（請求区分計）（2-1）
                    GETUERRW(105, OUTCNT) = Val(dr("tb1_G0B079")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(189, OUTCNT) = 0.ToString("#,0") '④翌月（請求区分計）
                    GETUERRW(273, OUTCNT) = If(dr("tb1_G0B079") = 0, "○", "△") '（②-①）

                    GETUERRW(23, OUTCNT) = "EGB1026" '①当月（請求区分計）（2-1）
                    GETUERRW(107, OUTCNT) = Val(dr("tb1_G0B094")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(191, OUTCNT) = 0.ToString("#,0") '④翌月（請求区分計）
                    GETUERRW(275, OUTCNT) = If(dr("tb1_G0B094") = 0, "○", "△") '（②-①）

                    ' Slots 24 and 25 are cleared in all four rows, so those checks always appear
                    ' empty.
                    GETUERRW(24, OUTCNT) = ""
                    GETUERRW(108, OUTCNT) = ""
                    GETUERRW(192, OUTCNT) = ""
                    GETUERRW(276, OUTCNT) = ""

                    GETUERRW(25, OUTCNT) = ""
                    GETUERRW(109, OUTCNT) = ""
                    GETUERRW(193, OUTCNT) = ""
                    GETUERRW(277, OUTCNT) = ""

                    '4 一般診療費+特別療養費 件数
                    GETUERRW(26, OUTCNT) = If(nTgtTuki = nNendo And nTuki = "04", "", "EGB1032") '①当月（請求区分計）（2-1）
                    GETUERRW(110, OUTCNT) = Val(dr("tb1_G0B090")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(194, OUTCNT) = Val(ckbftsu(4)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）"
                    ' EGB1032 to EGB1039 pass when the current value is at least the previous
                    ' month's value. With no previous-month row, the comparison is against "0".
                    ' The comparison row shows the previous-month value taken from ckbftsu.
                    GETUERRW(278, OUTCNT) = If(dr("tb1_G0B090") >= ckbftsu(4), "○", "△")

                    '5 一般診療費
                    GETUERRW(27, OUTCNT) = If(nTgtTuki = nNendo And nTuki = "04", "", "EGB1034") '①当月（請求区分計）（2-1）
                    GETUERRW(111, OUTCNT) = Val(dr("tb1_G0B116")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(195, OUTCNT) = Val(ckbftsu(5)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(279, OUTCNT) = If(dr("tb1_G0B116") >= ckbftsu(5), "○", "△") '（②-①）

                    '6 特別療養費
                    GETUERRW(28, OUTCNT) = If(nTgtTuki = nNendo And nTuki = "04", "", "EGB1035") '①当月（請求区分計）（2-1）
                    GETUERRW(112, OUTCNT) = Val(dr("tb1_G0B126")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(196, OUTCNT) = Val(ckbftsu(7)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(280, OUTCNT) = If(dr("tb1_G0B126") >= ckbftsu(7), "○", "△") '（②-①）

                    '7 一般診療費中国保レセプト
                    GETUERRW(29, OUTCNT) = If(nTgtTuki = nNendo And nTuki = "04", "", "EGB1036") '①当月（請求区分計）（2-1）
                    GETUERRW(113, OUTCNT) = Val(dr("tb1_G0B136")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(197, OUTCNT) = Val(ckbftsu(9)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(281, OUTCNT) = If(dr("tb1_G0B136") >= ckbftsu(9), "○", "△") '（②-①）

                    '8.一般診療費中国保レセプト
                    GETUERRW(30, OUTCNT) = If(nTgtTuki = nNendo And nTuki = "04", "", "EGB1038") '①当月（請求区分計）（2-1）
                    GETUERRW(114, OUTCNT) = Val(dr("tb1_G0B161")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(198, OUTCNT) = Val(ckbftsu(11)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(282, OUTCNT) = If(dr("tb1_G0B161") >= ckbftsu(11), "○", "△") '（②-①）

                    '9.二次診療ZIP
                    GETUERRW(31, OUTCNT) = If(nTgtTuki = nNendo And nTuki = "04", "", "EGB1039") '①当月（請求区分計）（2-1）
                    GETUERRW(115, OUTCNT) = Val(dr("tb1_G0B141")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(199, OUTCNT) = Val(ckbftsu(13)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(283, OUTCNT) = If(dr("tb1_G0B141") >= ckbftsu(13), "○", "△") '（②-①）

                    'EGB1040
                    '10.翌年４～５月の小計.一般診療費
                    GETUERRW(32, OUTCNT) = If(nTgtTuki <> nNendo And nTuki = "05", "EGB1040", "") '①当月（請求区分計）（2-1）
                    GETUERRW(116, OUTCNT) = Val(dr("tb1_G0B114")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(200, OUTCNT) = Val(ckbftsu(15)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    ' From EGB1040 onward, the current value must equal the previous month's value
                    ' rather than just be at least as large. For example, current 30 against
                    ' previous 30 gives "○", and 31 gives "△".
                    GETUERRW(284, OUTCNT) = If(dr("tb1_G0B114") = ckbftsu(15), "○", "△") '（②-①）

                    '11.翌年４～５月の小計.特別療養費
                    GETUERRW(33, OUTCNT) = If(nTgtTuki <> nNendo And nTuki >= "04" And nTuki <= "05", "EGB1041", "") '①当月（請求区分計）（2-1）
                    GETUERRW(117, OUTCNT) = Val(dr("tb1_G0B124")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(201, OUTCNT) = Val(ckbftsu(17)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(285, OUTCNT) = If(dr("tb1_G0B124") = ckbftsu(17), "○", "△") '（②-①）

                    '12.翌年４～５月の小計.二次診療中国保レセプト
                    GETUERRW(34, OUTCNT) = If(nTgtTuki <> nNendo And nTuki >= "04" And nTuki <= "05", "EGB1042", "") '①当月（請求区分計）（2-1）
                    GETUERRW(118, OUTCNT) = Val(dr("tb1_G0B134")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(202, OUTCNT) = Val(ckbftsu(19)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(286, OUTCNT) = If(dr("tb1_G0B134") = ckbftsu(19), "○", "△") '（②-①）

                    '13.翌年４～５月の小計.二次診療ZIP
                    GETUERRW(35, OUTCNT) = If(nTgtTuki <> nNendo And nTuki >= "04" And nTuki <= "05", "EGB1044", "") '①当月（請求区分計）（2-1）
                    GETUERRW(119, OUTCNT) = Val(dr("tb1_G0B159")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(203, OUTCNT) = Val(ckbftsu(21)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(287, OUTCNT) = If(dr("tb1_G0B159") = ckbftsu(21), "○", "△") '（②-①）

                    'EGB1045
                    '14.翌年４～５月の小計.生保レセプト
                    GETUERRW(36, OUTCNT) = If(nTgtTuki <> nNendo And nTuki >= "04" And nTuki <= "05", "EGB1045", "") '①当月（請求区分計）（2-1）
                    GETUERRW(120, OUTCNT) = Val(dr("tb1_G0B139")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(204, OUTCNT) = Val(ckbftsu(23)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(288, OUTCNT) = If(dr("tb1_G0B139") = ckbftsu(23), "○", "△") '（②-①）

                    '15.翌年４～５月の小計.再審査決定
                    GETUERRW(37, OUTCNT) = If(nTgtTuki <> nNendo And nTuki >= "04" And nTuki <= "05", "EGB1046", "") '①当月（請求区分計）（2-1）
                    GETUERRW(121, OUTCNT) = Val(dr("tb1_G0B102")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(205, OUTCNT) = Val(ckbftsu(25)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(289, OUTCNT) = If(dr("tb1_G0B102") = ckbftsu(25), "○", "△") '（②-①）

                    '16.翌年４～５月の小計.一般診療費
                    GETUERRW(38, OUTCNT) = If(nTgtTuki <> nNendo And nTuki >= "04" And nTuki <= "05", "EGB1047", "") '①当月（請求区分計）（2-1）
                    ' EGB1047 to EGB1054 read the same previous-month slots (5, 7, 9, 11, 13) as
                    ' EGB1034 to EGB1039. The same pairs are therefore checked again, this time
                    ' for equality.
                    GETUERRW(122, OUTCNT) = Val(dr("tb1_G0B116")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(206, OUTCNT) = Val(ckbftsu(5)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(290, OUTCNT) = If(dr("tb1_G0B116") = ckbftsu(5), "○", "△") '（②-①）

                    '17.翌年４～５月の小計.特別療養費
                    GETUERRW(39, OUTCNT) = If(nTgtTuki <> nNendo And nTuki >= "04" And nTuki <= "05", "EGB1048", "") '①当月（請求区分計）（2-1）
                    GETUERRW(123, OUTCNT) = Val(dr("tb1_G0B121")).ToString("#,0") '②前月（請求区分計）（1-1）
                    ' Slots 29 and 33 are used only here and by EGB1050; they hold the
                    ' previous-month G0B121 and G0B131.
                    GETUERRW(207, OUTCNT) = Val(ckbftsu(29)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(291, OUTCNT) = If(dr("tb1_G0B121") = ckbftsu(29), "○", "△") '（②-①）

                    '18.翌年４～５月の小計.一般診療費中国保
                    GETUERRW(40, OUTCNT) = If(nTgtTuki <> nNendo And nTuki >= "04" And nTuki <= "05", "EGB1049", "") '①当月（請求区分計）（2-1）
                    GETUERRW(124, OUTCNT) = Val(dr("tb1_G0B126")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(208, OUTCNT) = Val(ckbftsu(7)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(292, OUTCNT) = If(dr("tb1_G0B126") = ckbftsu(7), "○", "△") '（②-①）

                    '19.翌年４～５月の小計.二次診療中国保
                    GETUERRW(41, OUTCNT) = If(nTgtTuki <> nNendo And nTuki >= "04" And nTuki <= "05", "EGB1050", "") '①当月（請求区分計）（2-1）
                    GETUERRW(125, OUTCNT) = Val(dr("tb1_G0B131")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(209, OUTCNT) = Val(ckbftsu(33)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(293, OUTCNT) = If(dr("tb1_G0B131") = ckbftsu(33), "○", "△") '（②-①）

                    '20.翌年４～５月の小計.二次診療ZIP中国保
                    GETUERRW(42, OUTCNT) = If(nTgtTuki <> nNendo And nTuki >= "04" And nTuki <= "05", "EGB1051", "") '①当月（請求区分計）（2-1）
                    GETUERRW(126, OUTCNT) = Val(dr("tb1_G0B136")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(210, OUTCNT) = Val(ckbftsu(9)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(294, OUTCNT) = If(dr("tb1_G0B136") = ckbftsu(9), "○", "△") '（②-①）

                    '21.翌年４～５月の小計.生保レセプト
                    GETUERRW(43, OUTCNT) = If(nTgtTuki <> nNendo And nTuki >= "04" And nTuki <= "05", "EGB1053", "") '①当月（請求区分計）（2-1）
                    GETUERRW(127, OUTCNT) = Val(dr("tb1_G0B161")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(211, OUTCNT) = Val(ckbftsu(11)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(295, OUTCNT) = If(dr("tb1_G0B161") = ckbftsu(11), "○", "△") '（②-①）

                    '22.翌年４～５月の小計.再審査決定
                    GETUERRW(44, OUTCNT) = If(nTgtTuki <> nNendo And nTuki >= "04" And nTuki <= "05", "EGB1054", "") '①当月（請求区分計）（2-1）
                    GETUERRW(128, OUTCNT) = Val(dr("tb1_G0B141")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(212, OUTCNT) = Val(ckbftsu(13)).ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(296, OUTCNT) = If(dr("tb1_G0B141") = ckbftsu(13), "○", "△") '（②-①）

                    '23.翌年４～５月の小計.生保３月保険
                    GETUERRW(45, OUTCNT) = If(nTgtTuki <> nNendo And nTuki = "05", "EGB1055", "") '①当月（請求区分計）（2-1）
                    GETUERRW(129, OUTCNT) = Val(dr("tb1_G0B118")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(213, OUTCNT) = 0.ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(297, OUTCNT) = If(dr("tb1_G0B118") = 0, "○", "△") '（②-①）

                    '24.翌年４～５月の小計.再審査決定
                    GETUERRW(46, OUTCNT) = If(nTgtTuki <> nNendo And nTuki = "05", "EGB1056", "") '①当月（請求区分計）（2-1）
                    GETUERRW(130, OUTCNT) = Val(dr("tb1_G0B123")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(214, OUTCNT) = 0.ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(298, OUTCNT) = If(dr("tb1_G0B123") = 0, "○", "△") '（②-１）

                    '25.翌年４～５月の小計.一般診療費(再掲)
                    GETUERRW(47, OUTCNT) = If(nTgtTuki <> nNendo And nTuki = "05", "EGB1057", "") '①当月（請求区分計）（2-1）
                    GETUERRW(131, OUTCNT) = Val(dr("tb1_G0B128")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(215, OUTCNT) = 0.ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(299, OUTCNT) = If(dr("tb1_G0B128") = 0, "○", "△") '（②-１）

                    '26.翌年４～５月の小計.特別療養費(再掲)
                    GETUERRW(48, OUTCNT) = If(nTgtTuki <> nNendo And nTuki = "05", "EGB1058", "") '①当月（請求区分計）（2-1）
                    GETUERRW(132, OUTCNT) = Val(dr("tb1_G0B133")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(216, OUTCNT) = 0.ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(300, OUTCNT) = If(dr("tb1_G0B133") = 0, "○", "△") '（②-１）

                    '27.翌年４～５月の小計.二次診療(再掲)
                    GETUERRW(49, OUTCNT) = If(nTgtTuki <> nNendo And nTuki = "05", "EGB1059", "") '①当月（請求区分計）（2-1）
                    GETUERRW(133, OUTCNT) = Val(dr("tb1_G0B138")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(217, OUTCNT) = 0.ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(301, OUTCNT) = If(dr("tb1_G0B138") = 0, "○", "△") '（②-１）

                    '28.翌年４～５月の小計.以上にかかる不支給合計件数
                    GETUERRW(50, OUTCNT) = If(nTgtTuki <> nNendo And nTuki = "05", "EGB1061", "") '①当月（請求区分計）（2-1）
                    ' The last check fills slots 50, 134, 218 and 302, the highest rows written.
                    ' Rows up to 400 exist because of the ReDim above.
                    GETUERRW(134, OUTCNT) = Val(dr("tb1_G0B163")).ToString("#,0") '②前月（請求区分計）（1-1）
                    GETUERRW(218, OUTCNT) = 0.ToString("#,0") '前月の"②前月（請求区分計）（1-1）
                    GETUERRW(302, OUTCNT) = If(dr("tb1_G0B163") = 0, "○", "△") '（②-１）

                Loop
            End If
            ' Setting dr to Nothing after disposing it keeps the Finally block from disposing the
            ' reader a second time on the normal path.
            dr.Dispose()
            dr = Nothing
        Catch ex As Exception
            ' The error is rethrown with the method name prefixed and the original exception kept
            ' as the inner exception, so callers can tell which check failed. OUTCNT and any
            ' columns already written remain as they were.
            Throw New Exception("CHKGB11_41 " & ex.Message, ex)
        Finally
            ' This disposes the reader only when the Try block left early because of an exception.
            If dr IsNot Nothing Then dr.Dispose()
        End Try


        ' Reached after every returned row has been processed. When the query returns no rows, the
        ' method still returns True and leaves OUTCNT and GETUERRW unchanged.
        CHKGB11_41 = True
    End Function
End Class
