' Builds one fixed-width output record for each matching JISY07032 row in a year range and
' prefecture, optionally narrowed to one insurer, and appends it to the class-level
' two-dimensional array JISYFDW. For each outer row, a second query fetches ten amounts from
' JISY07031 with the same year, TCD and HCD; a missing row or a NULL column there becomes "0".
' Each amount is written as a sign character plus a 12-digit absolute value, and each section
' label is space-padded to ten. The shared counter OUTCNT chooses the record slot, so successive
' calls keep appending after earlier records. The function returns True or throws a wrapped
' exception.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30
    '2020/09/22 依存保険者にて、資格情報のある保険者（総括保険者）より狭い期間のみ月別_給付記録_償還払い[JISY7031]に存在するケースあり
    'このケースは集計データへ反映不要であり、まず資格情報をもとにデータを吸い上げ、存在しない情報は除外する
    '2021/08/16 高額の国保と後期は振り分けの為JISY7032から取得 明細管理
    Public Function DJOY060314(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' dr is the outer reader over JISY07032 and stays open for the whole loop, while dr2 is
        ' opened inside it. Both are released in Finally.
        Dim dr As OdbcDataReader = Nothing
        ' dr2 is replaced for each outer row. The previous instance is disposed before the next
        ' query, and the last one is disposed in Finally.
        Dim dr2 As OdbcDataReader = Nothing
        Dim SQL As String = ""
        ' SQL2 is cleared and rebuilt for each outer row, because its key values come from the
        ' current dr row.
        Dim SQL2 As String = ""
        'ブレイクキー項目：DIV=00
        SQL = "Select "
        '基本情報
        SQL += " tb1.NENDO As tb1_NENDO"
        ' The loop reads columns by these tb1_ aliases, so renaming an alias here also means
        ' changing the matching dr("...") lookup further down.
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        '基本情報
        SQL += ", tb1.NENDO  As tb1_NENDO "
        SQL += ", tb1.TCD  As tb1_TCD "
        SQL += ", tb1.HCD  As tb1_HCD "
        '前期分
        SQL += ", tb1.J3021 As tb1_J3021"
        SQL += ", tb1.J3031 As tb1_J3031"
        ' The columns ending 01 through 07 form seven sections. In each section, J3001xx is a text
        ' label and J3041xx, J3042xx, J3044xx, J3045xx, J3047xx and J3048xx are six amounts
        ' written to six consecutive slots.
        SQL += ", tb1.J300101 As tb1_J300101"
        SQL += ", tb1.J304101 As tb1_J304101"
        SQL += ", tb1.J304201 As tb1_J304201"
        SQL += ", tb1.J304401 As tb1_J304401"
        SQL += ", tb1.J304501 As tb1_J304501"
        SQL += ", tb1.J304701 As tb1_J304701"
        SQL += ", tb1.J304801 As tb1_J304801"
        '修正分
        SQL += ", tb1.J300102 As tb1_J300102"
        ' The 02 group fills label slot 48 and amount slots 95 to 100.
        SQL += ", tb1.J304102 As tb1_J304102"
        SQL += ", tb1.J304202 As tb1_J304202"
        SQL += ", tb1.J304402 As tb1_J304402"
        SQL += ", tb1.J304502 As tb1_J304502"
        SQL += ", tb1.J304702 As tb1_J304702"
        SQL += ", tb1.J304802 As tb1_J304802"
        '合計分（前期分＋修正分）
        SQL += ", tb1.J300103 As tb1_J300103"
        ' The 03 group fills label slot 49 and amount slots 101 to 106.
        SQL += ", tb1.J304103 As tb1_J304103"
        SQL += ", tb1.J304203 As tb1_J304203"
        SQL += ", tb1.J304403 As tb1_J304403"
        SQL += ", tb1.J304503 As tb1_J304503"
        SQL += ", tb1.J304703 As tb1_J304703"
        SQL += ", tb1.J304803 As tb1_J304803"
        'その他欄（前期分）
        SQL += ", tb1.J300104 As tb1_J300104"
        ' The 04 group fills label slot 50 and amount slots 107 to 112.
        SQL += ", tb1.J304104 As tb1_J304104"
        SQL += ", tb1.J304204 As tb1_J304204"
        SQL += ", tb1.J304404 As tb1_J304404"
        SQL += ", tb1.J304504 As tb1_J304504"
        SQL += ", tb1.J304704 As tb1_J304704"
        SQL += ", tb1.J304804 As tb1_J304804"
        'その他欄（修正分）
        SQL += ", tb1.J300105 As tb1_J300105"
        ' The 05 group fills label slot 51 and amount slots 113 to 118.
        SQL += ", tb1.J304105 As tb1_J304105"
        SQL += ", tb1.J304205 As tb1_J304205"
        SQL += ", tb1.J304405 As tb1_J304405"
        SQL += ", tb1.J304505 As tb1_J304505"
        SQL += ", tb1.J304705 As tb1_J304705"
        SQL += ", tb1.J304805 As tb1_J304805"
        'その他欄（合計分）
        SQL += ", tb1.J300106 As tb1_J300106"
        ' The 06 group fills label slot 52 and amount slots 119 to 124.
        SQL += ", tb1.J304106 As tb1_J304106"
        SQL += ", tb1.J304206 As tb1_J304206"
        SQL += ", tb1.J304406 As tb1_J304406"
        SQL += ", tb1.J304506 As tb1_J304506"
        SQL += ", tb1.J304706 As tb1_J304706"
        SQL += ", tb1.J304806 As tb1_J304806"
        '高額合算（前期分）
        SQL += ", tb1.J300107 As tb1_J300107"
        ' The 07 group fills label slot 53 and amount slots 125 to 130.
        SQL += ", tb1.J304107 As tb1_J304107"
        SQL += ", tb1.J304207 As tb1_J304207"
        SQL += ", tb1.J304407 As tb1_J304407"
        SQL += ", tb1.J304507 As tb1_J304507"
        SQL += ", tb1.J304707 As tb1_J304707"
        SQL += ", tb1.J304807 As tb1_J304807"
        '審査支払機関ごとの査定額
        SQL += ", tb1.J3191 As tb1_J3191"
        ' The outer query reads only JISY07032. The JISY07031 values come from the per-row query
        ' inside the loop.
        SQL += " from JISY07032 As tb1 "
        ' An empty insurer number selects every insurer in the prefecture. Any other value adds a
        ' tb1.HCD equality test, which is the only difference between the two branches, so any
        ' other filter change must be made in both.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Both year bounds are quoted with embedded single quotes doubled, and BETWEEN
            ' includes both ends. TCD is appended without quotes, so it must be numeric text. A
            ' row is kept only if its TCD/HCD exists in 保険者マスタ, its 報告マスタ J_FPD is 1, its HCD is
            ' not one of 901 through 914, and its DIV is 00.
            SQL += " where " & _
    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
    "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
    " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" & _
                        "   and   HCD=tb1.HCD)=1" & _
    " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
    "   and   tb1.DIV=00"
        Else
            ' Here HCD is also appended without quotes next to TCD, so both arguments must be
            ' numeric text for the statement to parse.
            SQL += " where " & _
    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
    "   and   tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
    "   and   tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
    " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
    " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" & _
                        "   and   HCD=tb1.HCD)=1" & _
    " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
    "   and   tb1.DIV=00 "
        End If
        ' False is set first, but the Catch below rethrows, so a caller receives either True or an
        ' exception, never False.
        DJOY060314 = False
        Try
            ' dbj.ExecuteSql2 returns the reader walked below, and the same call opens each inner
            ' reader.
            dr = dbj.ExecuteSql2(SQL)
            ' With no matching rows the loop is skipped and nothing is appended to JISYFDW, but
            ' the method still returns True.
            If dr.HasRows = True Then
                ' Each outer row produces exactly one record, so the number of records added
                ' equals the number of rows the outer query returns.
                Do Until dr.Read = False
                    Dim w開始年度 As Date
                    Dim ALLJ2201 As String
                    Dim ALLJ2202 As String
                    Dim ALLJ2205 As String
                    Dim ALLJ2207 As String
                    Dim ALLJ2208 As String
                    Dim ALLJ2211 As String
                    Dim ALLJ2212 As String
                    Dim ALLJ2215 As String
                    Dim ALLJ2217 As String
                    Dim ALLJ2218 As String

                    ' NENDO is converted to Date so it can be formatted as yyyy/MM/dd for the
                    ' inner key. The inner query therefore matches this single NENDO value
                    ' exactly, not the outer year range.
                    w開始年度 = dr("tb1_NENDO")
                    SQL2 = ""
                    ' The ten inner columns are aliased with a t1_ prefix, and dr2 reads them by
                    ' those names.
                    SQL2 += "SELECT t1.J2201 As t1_J2201,t1.J2202 As t1_J2202,t1.J2205 As t1_J2205,t1.J2207 As t1_J2207,t1.J2208 As t1_J2208,t1.J2211 As t1_J2211,t1.J2212 As t1_J2212,t1.J2215 As t1_J2215,t1.J2217 As t1_J2217,t1.J2218 As t1_J2218"
                    SQL2 += " FROM JISY07031 As t1"

                    ' TCD and HCD are taken from the current outer row, so the inner row always
                    ' belongs to the same prefecture and insurer as the record being built. They
                    ' are concatenated unquoted, like the outer filter.
                    SQL2 += " WHERE " & _
                            " t1.NENDO='" & w開始年度.ToString("yyyy/MM/dd") & "'" & _
                            " AND t1.TCD=" & dr("tb1_TCD") & _
                            " AND t1.HCD=" & dr("tb1_HCD")
                    ' DIV=00 matches the outer filter, so both sides of the record come from the
                    ' same division.
                    SQL2 += " AND t1.DIV=00"
                    ' Disposing the previous inner reader before opening the next keeps at most
                    ' one inner reader open beside dr.
                    If dr2 IsNot Nothing Then dr2.Dispose()
                    dr2 = dbj.ExecuteSql2(SQL2)
                    ' Every slot starts as "0", so a missing inner row or a NULL column gives a
                    ' zero amount instead of failing the numeric parsing below.
                    Dim dr2Value(10) As String : For I As Integer = 0 To dr2Value.Length - 1 : dr2Value(I) = "0" : Next
                    If dr2.HasRows = True Then
                        ' Only the first inner row is read. Any further JISY07031 rows with the
                        ' same key do not affect the record.
                        dr2.Read()
                        ' Each IsDBNull test leaves the preset "0" in place when the column is
                        ' NULL, so dr2Value never holds DBNull.
                        If IsDBNull(dr2("t1_J2201")) = False Then dr2Value(0) = dr2("t1_J2201")
                        If IsDBNull(dr2("t1_J2202")) = False Then dr2Value(1) = dr2("t1_J2202")
                        If IsDBNull(dr2("t1_J2205")) = False Then dr2Value(2) = dr2("t1_J2205")
                        If IsDBNull(dr2("t1_J2207")) = False Then dr2Value(3) = dr2("t1_J2207")
                        If IsDBNull(dr2("t1_J2208")) = False Then dr2Value(4) = dr2("t1_J2208")
                        If IsDBNull(dr2("t1_J2211")) = False Then dr2Value(5) = dr2("t1_J2211")
                        If IsDBNull(dr2("t1_J2212")) = False Then dr2Value(6) = dr2("t1_J2212")
                        If IsDBNull(dr2("t1_J2215")) = False Then dr2Value(7) = dr2("t1_J2215")
                        If IsDBNull(dr2("t1_J2217")) = False Then dr2Value(8) = dr2("t1_J2217")
                        If IsDBNull(dr2("t1_J2218")) = False Then dr2Value(9) = dr2("t1_J2218")
                    End If
                    ' Indexes 0 to 9 map in order to J2201, J2202, J2205, J2207, J2208, J2211,
                    ' J2212, J2215, J2217 and J2218, and that order decides slots 77 to 86 below.
                    ALLJ2201 = dr2Value(0)
                    ALLJ2202 = dr2Value(1)
                    ALLJ2205 = dr2Value(2)
                    ALLJ2207 = dr2Value(3)
                    ALLJ2208 = dr2Value(4)
                    ALLJ2211 = dr2Value(5)
                    ALLJ2212 = dr2Value(6)
                    ALLJ2215 = dr2Value(7)
                    ALLJ2217 = dr2Value(8)
                    ALLJ2218 = dr2Value(9)


                    ' OUTCNT is shared with the rest of the class and is incremented before use.
                    ' If it holds 3 on entry, the first record of this call goes to column 4,
                    ' right after the records earlier calls wrote.
                    OUTCNT += 1
                    ' ReDim Preserve can only resize the last dimension, which is why the record
                    ' index is second and the field index first. The field dimension stays fixed
                    ' at 0 to 200, and each row grows the array by one record column while keeping
                    ' existing contents.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    '1.データ年度                4
                    JISYFDW(0, OUTCNT) = Date.Parse(dr("tb1_NENDO")).ToString("yy")
                    '2.都道府県番号              2
                    JISYFDW(1, OUTCNT) = Val(dr("tb1_TCD")).ToString("00")
                    '3.保険者番号                3
                    JISYFDW(2, OUTCNT) = Val(dr("tb1_HCD")).ToString("000")
                    '4.令和2年度5月診療分からはファイル識別項目は４とする
                    '2020/08/11 厚生労働省より 4→r2へ変更 ※国保は未定の為4で運用
                    JISYFDW(3, OUTCNT) = "04"
                    '5.作成年月日                6
                    JISYFDW(4, OUTCNT) = Date.Today().ToString("yyMMdd")
                    '6.作成担当者                1
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")
                    '7.予備                      84
                    JISYFDW(6, OUTCNT) = Space(84)
                    '9.AA･KA           13
                    If ALLJ2201 >= 0 Then
                        ' ALLJ2201 is a String, so the comparison converts it to a number first. A
                        ' non-negative value gets a "0" prefix and a negative value gets "-",
                        ' followed by the absolute value padded to 12 digits, for 13 characters in
                        ' all: 1234 gives "0000000001234".
                        JISYFDW(77, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ALLJ2201)).ToString("000000000000")
                    Else
                        ' For a negative value the sign takes the first character, so -1234 gives
                        ' "-000000001234". The format pads but never truncates, so an absolute
                        ' value of 10^12 or more produces a longer field.
                        JISYFDW(77, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ALLJ2201)).ToString("000000000000")
                    End If
                    '10.AB･KB          13
                    If ALLJ2202 >= 0 Then
                        ' The same sign-plus-12-digit rule fills slots 77 to 83 from J2201, J2202,
                        ' J2205, J2207, J2208, J2211 and J2212 in that order.
                        JISYFDW(78, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ALLJ2202)).ToString("000000000000")
                    Else
                        JISYFDW(78, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ALLJ2202)).ToString("000000000000")
                    End If
                    '11.AC･KC          13
                    If ALLJ2205 >= 0 Then
                        JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ALLJ2205)).ToString("000000000000")
                    Else
                        JISYFDW(79, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ALLJ2205)).ToString("000000000000")
                    End If
                    '12.AD･KD          13
                    If ALLJ2207 >= 0 Then
                        JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ALLJ2207)).ToString("000000000000")
                    Else
                        JISYFDW(80, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ALLJ2207)).ToString("000000000000")
                    End If
                    '13.AE･KE          13
                    If ALLJ2208 >= 0 Then
                        JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ALLJ2208)).ToString("000000000000")
                    Else
                        JISYFDW(81, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ALLJ2208)).ToString("000000000000")
                    End If
                    '14.AF･KF          13
                    If ALLJ2211 >= 0 Then
                        JISYFDW(82, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ALLJ2211)).ToString("000000000000")
                    Else
                        JISYFDW(82, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ALLJ2211)).ToString("000000000000")
                    End If
                    '15.AG･KG          13
                    If ALLJ2212 >= 0 Then
                        JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ALLJ2212)).ToString("000000000000")
                    Else
                        JISYFDW(83, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ALLJ2212)).ToString("000000000000")
                    End If
                    '#1304追加対応
                    '２(2)イ ※当該支給申請書上限額超過額がある場合
                    '23.当該支給額           13
                    If ALLJ2215 >= 0 Then
                        ' J2215 goes to slot 84. It uses the same conversion, so a missing inner
                        ' row writes "0000000000000".
                        JISYFDW(84, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ALLJ2215)).ToString("000000000000")
                    Else
                        JISYFDW(84, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ALLJ2215)).ToString("000000000000")
                    End If
                    '２(2)ロ ※計算災害分の医療費がある場合
                    '25.計算災害に基づく高額療養費支給額      13
                    If ALLJ2217 >= 0 Then
                        ' J2217 goes to slot 85, again defaulting to thirteen zero characters when
                        ' the inner value is absent.
                        JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ALLJ2217)).ToString("000000000000")
                    Else
                        JISYFDW(85, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ALLJ2217)).ToString("000000000000")
                    End If

                    '#1304追加対応
                    '26.その他の額 前期分
                    If ALLJ2218 >= 0 Then
                        ' J2218 goes to slot 86, the last of the ten JISY07031 amounts.
                        JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(ALLJ2218)).ToString("000000000000")
                    Else
                        JISYFDW(86, OUTCNT) = "-" & Math.Abs(Decimal.Parse(ALLJ2218)).ToString("000000000000")
                    End If
                    If dr("tb1_J3021") >= 0 Then
                        ' From here the values come directly from the outer dr row, not from
                        ' dr2Value, so no "0" default applies. The comparison converts the column
                        ' value to a number late-bound before the sign is chosen. J3021 fills slot
                        ' 87.
                        JISYFDW(87, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J3021"))).ToString("000000000000")
                    Else
                        JISYFDW(87, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J3021"))).ToString("000000000000")
                    End If

                    '#1304追加対応
                    '26.その他の額 修正分
                    If dr("tb1_J3031") >= 0 Then
                        ' J3031 fills slot 88 by the same sign rule, completing the two values
                        ' that sit outside the seven sections.
                        JISYFDW(88, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J3031"))).ToString("000000000000")
                    Else
                        JISYFDW(88, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J3031"))).ToString("000000000000")
                    End If


                    ' (1)前期分
                    JISYFDW(47, OUTCNT) = If(modString.LenB(dr("tb1_J300101")) < 10, dr("tb1_J300101") & Space(10 - modString.LenB(dr("tb1_J300101"))), dr("tb1_J300101"))
                    '54.決定金額(AA+KA)      7341   計算書種別          13
                    If dr("tb1_J304101") >= 0 Then
                        ' Slot 47 above receives the first section's label: when modString.LenB
                        ' reports less than 10, spaces are appended up to 10, so a length of 6
                        ' gets 4 spaces, while a label of 10 or more is copied unchanged. The six
                        ' amounts then fill slots 89 to 94 in the column order listed in the
                        ' query.
                        JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304101"))).ToString("000000000000")
                    Else
                        JISYFDW(89, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304101"))).ToString("000000000000")
                    End If
                    ' 56.決定点数(KB)         7341   計算書種別          13
                    If dr("tb1_J304201") >= 0 Then
                        ' J304201 fills slot 90 by the sign-plus-12-digit rule. Slot numbers rise
                        ' by one per amount within a section.
                        JISYFDW(90, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304201"))).ToString("000000000000")
                    Else
                        JISYFDW(90, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304201"))).ToString("000000000000")
                    End If
                    ' 57.決定金額(KD)         7341   計算書種別          13
                    JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304401") * 100000)).ToString("000000000000").ToString()
                    ' 63.決定件数(AA+KA)      7341   計算書種別  7     32
                    If dr("tb1_J304501") >= 0 Then
                        ' Slot 91 above has no sign branch: J304401 is multiplied by 100000 before
                        ' parsing, and its absolute value is always written after a "0". A value
                        ' of 1.5 therefore becomes 150000 and is written "0000000150000", whatever
                        ' the original sign.
                        JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304501"))).ToString("000000000000")
                    Else
                        JISYFDW(92, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304501"))).ToString("000000000000")
                    End If
                    ' 65.決定日数(KB)         7341   計算書種別          13
                    If dr("tb1_J304701") >= 0 Then
                        ' J304701 fills slot 93, and J304801 below fills slot 94, ending the first
                        ' section.
                        JISYFDW(93, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304701"))).ToString("000000000000")
                    Else
                        JISYFDW(93, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304701"))).ToString("000000000000")
                    End If
                    ' 68.決定実日数(KC)         7341   計算書種別          13
                    If dr("tb1_J304801") >= 0 Then
                        JISYFDW(94, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304801"))).ToString("000000000000")
                    Else
                        JISYFDW(94, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304801"))).ToString("000000000000")
                    End If


                    ' (2)修正分
                    JISYFDW(48, OUTCNT) = If(modString.LenB(dr("tb1_J300102")) < 10, dr("tb1_J300102") & Space(10 - modString.LenB(dr("tb1_J300102"))), dr("tb1_J300102"))
                    '54.決定金額(AA+KA)      7341   計算書種別          13
                    If dr("tb1_J304102") >= 0 Then
                        ' The second section follows the same pattern: its label went to slot 48
                        ' above, and its amounts fill slots 95 to 100.
                        JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304102"))).ToString("000000000000")
                    Else
                        JISYFDW(95, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304102"))).ToString("000000000000")
                    End If
                    ' 56.決定点数(KB)         7341   計算書種別          13
                    If dr("tb1_J304202") >= 0 Then
                        JISYFDW(96, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304202"))).ToString("000000000000")
                    Else
                        JISYFDW(96, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304202"))).ToString("000000000000")
                    End If
                    ' 57.決定金額(KD)         7341   計算書種別          13
                    JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304402") * 100000)).ToString("000000000000").ToString()
                    ' 63.決定件数(AA+KA)      7341   計算書種別  7     32
                    If dr("tb1_J304502") >= 0 Then
                        ' As in every section, the fourth field in slot 97 was written above with
                        ' the 100000 multiplier and a fixed "0" prefix, unlike its neighbours.
                        JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304502"))).ToString("000000000000")
                    Else
                        JISYFDW(98, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304502"))).ToString("000000000000")
                    End If
                    ' 65.決定日数(KB)         7341   計算書種別          13
                    If dr("tb1_J304702") >= 0 Then
                        JISYFDW(99, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304702"))).ToString("000000000000")
                    Else
                        JISYFDW(99, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304702"))).ToString("000000000000")
                    End If
                    ' 68.決定実日数(KC)         7341   計算書種別          13
                    If dr("tb1_J304802") >= 0 Then
                        JISYFDW(100, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304802"))).ToString("000000000000")
                    Else
                        JISYFDW(100, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304802"))).ToString("000000000000")
                    End If


                    ' (3)合計分
                    JISYFDW(49, OUTCNT) = If(modString.LenB(dr("tb1_J300103")) < 10, dr("tb1_J300103") & Space(10 - modString.LenB(dr("tb1_J300103"))), dr("tb1_J300103"))
                    '54.決定金額(AA+KA)      7341   計算書種別          13
                    If dr("tb1_J304103") >= 0 Then
                        ' The third section writes label slot 49 and amount slots 101 to 106 in
                        ' the same column order.
                        JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304103"))).ToString("000000000000")
                    Else
                        JISYFDW(101, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304103"))).ToString("000000000000")
                    End If
                    ' 56.決定点数(KB)         7341   計算書種別          13
                    If dr("tb1_J304203") >= 0 Then
                        JISYFDW(102, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304203"))).ToString("000000000000")
                    Else
                        JISYFDW(102, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304203"))).ToString("000000000000")
                    End If
                    ' 57.決定金額(KD)         7341   計算書種別          13
                    JISYFDW(103, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304403") * 100000)).ToString("000000000000").ToString()
                    ' 63.決定件数(AA+KA)      7341   計算書種別  7     32
                    If dr("tb1_J304503") >= 0 Then
                        ' Slot 103 above used the scaled, unsigned form for J304403, the same as
                        ' slots 91 and 97.
                        JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304503"))).ToString("000000000000")
                    Else
                        JISYFDW(104, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304503"))).ToString("000000000000")
                    End If
                    ' 65.決定日数(KB)         7341   計算書種別          13
                    If dr("tb1_J304703") >= 0 Then
                        JISYFDW(105, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304703"))).ToString("000000000000")
                    Else
                        JISYFDW(105, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304703"))).ToString("000000000000")
                    End If
                    ' 68.決定実日数(KC)         7341   計算書種別          13
                    If dr("tb1_J304803") >= 0 Then
                        JISYFDW(106, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304803"))).ToString("000000000000")
                    Else
                        JISYFDW(106, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304803"))).ToString("000000000000")
                    End If


                    ' (4)その他欄（前期分）
                    JISYFDW(50, OUTCNT) = If(modString.LenB(dr("tb1_J300104")) < 10, dr("tb1_J300104") & Space(10 - modString.LenB(dr("tb1_J300104"))), dr("tb1_J300104"))
                    '54.決定金額(AA+KA)      7341   計算書種別          13
                    If dr("tb1_J304104") >= 0 Then
                        ' The fourth section writes label slot 50 and amounts 107 to 112. Each
                        ' section occupies six slots, so the amount base is 89 plus six times the
                        ' section number minus one.
                        JISYFDW(107, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304104"))).ToString("000000000000")
                    Else
                        JISYFDW(107, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304104"))).ToString("000000000000")
                    End If
                    ' 56.決定点数(KB)         7341   計算書種別          13
                    If dr("tb1_J304204") >= 0 Then
                        JISYFDW(108, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304204"))).ToString("000000000000")
                    Else
                        JISYFDW(108, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304204"))).ToString("000000000000")
                    End If
                    ' 57.決定金額(KD)         7341   計算書種別          13
                    JISYFDW(109, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304404") * 100000)).ToString("000000000000").ToString()
                    ' 63.決定件数(AA+KA)      7341   計算書種別  7     32
                    If dr("tb1_J304504") >= 0 Then
                        ' Slot 109 above holds J304404 times 100000 with a "0" prefix.
                        JISYFDW(110, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304504"))).ToString("000000000000")
                    Else
                        JISYFDW(110, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304504"))).ToString("000000000000")
                    End If
                    ' 65.決定日数(KB)         7341   計算書種別          13
                    If dr("tb1_J304704") >= 0 Then
                        JISYFDW(111, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304704"))).ToString("000000000000")
                    Else
                        JISYFDW(111, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304704"))).ToString("000000000000")
                    End If
                    ' 68.決定実日数(KC)         7341   計算書種別          13
                    If dr("tb1_J304804") >= 0 Then
                        JISYFDW(112, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304804"))).ToString("000000000000")
                    Else
                        JISYFDW(112, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304804"))).ToString("000000000000")
                    End If


                    ' (5)その他欄（修正分）
                    JISYFDW(51, OUTCNT) = If(modString.LenB(dr("tb1_J300105")) < 10, dr("tb1_J300105") & Space(10 - modString.LenB(dr("tb1_J300105"))), dr("tb1_J300105"))
                    ' 55.決定金額(AB+KAKB) 7341   計算書種別          13
                    If dr("tb1_J304105") >= 0 Then
                        ' The fifth section writes label slot 51 and amounts 113 to 118, reading
                        ' the columns ending in 05.
                        JISYFDW(113, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304105"))).ToString("000000000000")
                    Else
                        JISYFDW(113, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304105"))).ToString("000000000000")
                    End If
                    '56.決定点数(KB)     7341   計算書種別          13
                    If dr("tb1_J304205") >= 0 Then
                        JISYFDW(114, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304205"))).ToString("000000000000")
                    Else
                        JISYFDW(114, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304205"))).ToString("000000000000")
                    End If
                    ' 57.決定金額(KD)     7341   計算書種別          13
                    JISYFDW(115, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304405") * 100000)).ToString("000000000000").ToString()
                    '64.決定件数(AB+KAKB) 7341   計算書種別          13
                    If dr("tb1_J304505") >= 0 Then
                        ' Slot 115 above holds J304405 times 100000. An absolute value of
                        ' 10,000,000 or more before scaling gives more than 12 digits, because the
                        ' format only pads.
                        JISYFDW(116, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304505"))).ToString("000000000000")
                    Else
                        JISYFDW(116, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304505"))).ToString("000000000000")
                    End If
                    ' 65.決定日数(KB)     7341   計算書種別          13
                    If dr("tb1_J304705") >= 0 Then
                        JISYFDW(117, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304705"))).ToString("000000000000")
                    Else
                        JISYFDW(117, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304705"))).ToString("000000000000")
                    End If
                    ' 68.決定実日点数(KC) 7341計算書種別          13
                    If dr("tb1_J304805") >= 0 Then
                        JISYFDW(118, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304805"))).ToString("000000000000")
                    Else
                        JISYFDW(118, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304805"))).ToString("000000000000")
                    End If


                    ' (6)その他欄（合計分）
                    JISYFDW(52, OUTCNT) = If(modString.LenB(dr("tb1_J300106")) < 10, dr("tb1_J300106") & Space(10 - modString.LenB(dr("tb1_J300106"))), dr("tb1_J300106"))
                    ' 55.決定金額(AB+KAKB) 7341   計算書種別          13
                    If dr("tb1_J304106") >= 0 Then
                        ' The sixth section writes label slot 52 and amounts 119 to 124 from the
                        ' columns ending in 06.
                        JISYFDW(119, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304106"))).ToString("000000000000")
                    Else
                        JISYFDW(119, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304106"))).ToString("000000000000")
                    End If
                    '56.決定点数(KB)     7341   計算書種別          13
                    If dr("tb1_J304206") >= 0 Then
                        JISYFDW(120, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304206"))).ToString("000000000000")
                    Else
                        JISYFDW(120, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304206"))).ToString("000000000000")
                    End If
                    ' 57.決定金額(KD)     7341   計算書種別          13
                    JISYFDW(121, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304406") * 100000)).ToString("000000000000").ToString()
                    '64.決定件数(AB+KAKB) 7341   計算書種別          13
                    If dr("tb1_J304506") >= 0 Then
                        ' Slot 121 above holds J304406 times 100000 in the unsigned form.
                        JISYFDW(122, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304506"))).ToString("000000000000")
                    Else
                        JISYFDW(122, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304506"))).ToString("000000000000")
                    End If
                    ' 65.決定日数(KB)     7341   計算書種別          13
                    If dr("tb1_J304706") >= 0 Then
                        JISYFDW(123, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304706"))).ToString("000000000000")
                    Else
                        JISYFDW(123, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304706"))).ToString("000000000000")
                    End If
                    ' 68.決定実日点数(KC) 7341計算書種別          13
                    If dr("tb1_J304806") >= 0 Then
                        JISYFDW(124, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304806"))).ToString("000000000000")
                    Else
                        JISYFDW(124, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304806"))).ToString("000000000000")
                    End If


                    ' (7)高額合算（前期分）
                    JISYFDW(53, OUTCNT) = If(modString.LenB(dr("tb1_J300107")) < 10, dr("tb1_J300107") & Space(10 - modString.LenB(dr("tb1_J300107"))), dr("tb1_J300107"))
                    '54.決定金額(AA+KA)      7341   計算書種別          13
                    If dr("tb1_J304107") >= 0 Then
                        ' The seventh section writes label slot 53 and amounts 125 to 130 from the
                        ' columns ending in 07.
                        JISYFDW(125, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304107"))).ToString("000000000000")
                    Else
                        JISYFDW(125, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304107"))).ToString("000000000000")
                    End If
                    ' 56.決定点数(KB)         7341   計算書種別          13
                    If dr("tb1_J304207") >= 0 Then
                        JISYFDW(126, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304207"))).ToString("000000000000")
                    Else
                        JISYFDW(126, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304207"))).ToString("000000000000")
                    End If
                    ' 57.決定金額(KD)         7341   計算書種別          13
                    JISYFDW(127, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304407") * 100000)).ToString("000000000000").ToString()
                    ' 63.決定件数(AA+KA)      7341   計算書種別  7     32
                    If dr("tb1_J304507") >= 0 Then
                        ' Slot 127 above holds J304407 times 100000, the last scaled field of the
                        ' record.
                        JISYFDW(128, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304507"))).ToString("000000000000")
                    Else
                        JISYFDW(128, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304507"))).ToString("000000000000")
                    End If
                    ' 65.決定日数(KB)         7341   計算書種別          13
                    If dr("tb1_J304707") >= 0 Then
                        JISYFDW(129, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304707"))).ToString("000000000000")
                    Else
                        JISYFDW(129, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304707"))).ToString("000000000000")
                    End If
                    ' 68.決定実日数(KC)         7341   計算書種別          13
                    If dr("tb1_J304807") >= 0 Then
                        JISYFDW(130, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304807"))).ToString("000000000000")
                    Else
                        JISYFDW(130, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J304807"))).ToString("000000000000")
                    End If

                    '39.審査支払機関ごとの査定額  7332   計算書種別　　   13
                    If dr("tb1_J3191") >= 0 Then
                        ' J3191 fills slot 131 by the sign rule. Slots this method does not write
                        ' keep whatever value the array holds for this record column.
                        JISYFDW(131, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J3191"))).ToString("000000000000")
                    Else
                        JISYFDW(131, OUTCNT) = "-" & Math.Abs(Decimal.Parse(dr("tb1_J3191"))).ToString("000000000000")
                    End If

                Loop
            End If

        Catch ex As Exception
            ' Any failure in the query, parsing or formatting is rethrown with the method name
            ' prefixed to its message and the original kept as the inner exception. Records
            ' already appended to JISYFDW and the advanced OUTCNT remain.
            Throw New Exception("DJOY060314 " & ex.Message, ex)
        Finally
            ' Finally disposes both readers on success and on failure, so no reader outlives the
            ' call.
            If dr2 IsNot Nothing Then dr2.Dispose()
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when no exception occurred, including when the outer query returned no
        ' rows.
        DJOY060314 = True

    End Function
End Class
