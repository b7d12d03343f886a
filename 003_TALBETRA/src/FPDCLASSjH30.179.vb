' Fills the work table JISY08F31C from the in-memory two-dimensional array JISYFDW2, writing one
' row per year, prefecture number, HCD code and DIV value from 19 to 36. For each DIV the method
' scans the array's records until the first one with an empty year field. It keeps only records
' whose form field is Y07033F with REC 05 and whose converted year lies in the requested range,
' and gathers their 80 detail fields plus the REC 06, 07 and 08 companion records fetched through
' ワーク参照1. Each DIV reads one nine-field block from those sources: a code that is split into three
' two-character parts and looked up in 附表事業名, five counts, one value divided by 100000, and two
' more counts. Rows are upserted: an UPDATE keyed on CHKKEY runs through dbj.ExecuteSql5 first,
' and an INSERT with the same values follows when that returns zero or less.
Partial Public Class FPDCLASSjH30

    '事業系020     
    ''' <summary>JISYFDW2から保健施設別表５関係（事業別）ワーク(JISY08F31C)への内容セット--------------------------------</summary>
    ''' <param name="g開始年度">対象年度 （ワークディテール作成(JIGYOFDK02010)参照)</param>
    ''' <param name="g終了年度">対象年度 （ワークディテール作成(JIGYOFDK02010)参照)</param>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">ﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ （ワークディテール作成(JIGYOFDK02010) JIGYOFDW1("TCD")と同じ)</param>
    Public Function DJIY07033F12(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Set to True only after the Try block finishes. The early exit below returns False
        ' directly, and any exception is rethrown, so a failed SQL statement reaches the caller as
        ' an exception rather than as False.
        Dim rtn As Boolean = False

        ' Everything, including the SQL calls, runs inside this Try so that any failure surfaces
        ' as a single exception tagged with the method name; see the Catch at the end.
        Try

            ' The caller must load JISYFDW2 before calling this method. With no array there is
            ' nothing to copy, so the method reports False without touching the table.
            If Me.JISYFDW2 Is Nothing Then
                Return False
            End If

            ' Holds the statement text. It is rebuilt from empty for the UPDATE, and again for the
            ' INSERT, of each qualifying record.
            Dim sSql As String = ""
            ' Loop variable of the outer For. Its value, 19 to 36, becomes the DIV column and the
            ' last two digits of CHKKEY.
            Dim DIV区分 As Integer = 0
            ' Index along the array's second dimension, which is the record number; the first
            ' dimension selects the field within a record.
            Dim i As Integer = 0
            Dim j As Integer = 0

            'Updateカラム
            Dim 年度 As String = ""
            ' Fixed to six zeros for every row. It only fills the middle of CHKKEY, while the TUKI
            ' column itself is written as null.
            Dim 月 As String = ""
            ' Copied from the prefecture parameter, so every row written in one call carries the
            ' same prefecture number in both CHKKEY and TCD.
            Dim 都道府県番号 As String = ""
            ' Upsert key and the only condition of the UPDATE's WHERE clause. It concatenates the
            ' four-digit year, the month digits, the prefecture, the three-digit HCD and the
            ' two-digit DIV.
            Dim ＣＨＫＫＥＹ As String = ""
            'ワーク固有
            Dim 事業種別名 As String = ""
            Dim 事業種別ワークNum As Integer = 0
            ' The code chosen for the current DIV from the first field of its nine-field block.
            ' When it is blank, the J0002 to J0004 parts and J0010 are written empty.
            Dim 事業名 As String = ""

            ' Detail fields 8 to 87 of the REC 05 record: 80 values, of which seven nine-field
            ' blocks (indexes 0 to 62) are used by DIV 19 to 25.
            Dim strWORK1 As String() = Nothing
            ' Data of the companion REC 06 record; DIV 26 and 27 use its blocks starting at
            ' indexes 0 and 9.
            Dim strWORK2 As String() = Nothing
            ' Data of the companion REC 07 record; DIV 28 to 34 use its seven blocks starting at
            ' indexes 0 through 54.
            Dim strWORK3 As String() = Nothing

            ' Data of the companion REC 08 record; DIV 35 and 36 use its blocks starting at
            ' indexes 0 and 9.
            Dim 複数ｶﾞｻ As String() = Nothing
            ' Eight-character yyyyMMdd text built from the record's year field plus 2000, always
            ' with month and day 0101. It is then split to build the parsed date.
            Dim w_年度 As String = ""

            'DIV 
            DIV区分 = 19
            ' DIV is the outer loop, so the whole record list is scanned once per DIV, 18 passes
            ' in all. Each qualifying record therefore yields up to 18 rows, told apart by the
            ' last two digits of CHKKEY. The inner loop stops at the first record whose field 0 is
            ' Nothing or empty, so records after such a gap are never read.
            For DIV区分 = 19 To 36
                '給付実績 19(1)～25（7 )  主な | (1)～(6) (グループ１,2,3,4,5,6|
                '        26(1)～27（2 )  主な | (11)～(12)  (グループ１,7|
                '        28(1)～29（2 )          (11)～(12)  (グループ１,7
                '        30(1)～34（5 )  主な | (21)～(25)  (グループ１,22,23,24,25
                '        35～36（2 )  主な | (41)～(42)  (グループ１,27
                'max36   14

                '新規追加
                'FROM JISYFDW2  
                '様式 REC NENDO TCD HCD KEY1 … 

                'TO JISY08F31C
                'NENDO  TUKI   TCD  HCD DIV  CHKKEY  J0001 … 
                For i = 0 To JISYFDW2.GetLength(1) - 1

                    'データが無い場合は終了
                    If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For

                    '年月日変換.② 年月日の設定
                    w_年度 = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                    年度 = DateTime.Parse(w_年度.Substring(0, 4) & "/" & w_年度.Substring(4, 2) & "/" & w_年度.Substring(6, 2))

                    ' 年度 is a String holding the parsed date converted back to text, so these
                    ' range checks compare strings with the parameters rather than dates; the
                    ' parameters must be in the same text form for the range to select the
                    ' intended years. For example, field 0 "23" gives w_年度 "20230101", and 年度
                    ' becomes the text of 1 January 2023. Field 7 must be Y07033F and field 3 must
                    ' be REC 05; any other record is skipped for this DIV.
                    If JISYFDW2(7, i) = "Y07033F" And
                       JISYFDW2(3, i) = "05" And
                       年度 >= g開始年度 And
                       年度 <= g終了年度 Then

                        月 = "000000"
                        都道府県番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        事業種別名 = DIV区分
                        ＣＨＫＫＥＹ = DateTime.Parse(年度).ToString("yyyy") & 月 & 都道府県番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(事業種別名).ToString("00")

                        '内容のセット
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then

                            ' CHKKEY, set above, for year 2023, prefecture 13, HCD 5 and DIV 21 is
                            ' 2023 + 000000 + 13 + 005 + 21 = 20230000001300521. Content is
                            ' written only when ワーク有 finds this HCD in 保険者マスタ with SEL=1. This
                            ' array copies fields 8 to 87 in order, so strWORK1(k) is JISYFDW2(k +
                            ' 8, i); for DIV 21 the block starts at strWORK1(18), which is field
                            ' 26.
                            strWORK1 = New String() {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i), JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i), JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i), JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i), JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i), JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i), JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)
                                                    }
                            ' Fetches the REC 06 record that shares this record's NENDO, TCD and
                            ' HCD, passing i + 1 as the last argument. The next two calls use the
                            ' same filter with REC 07 and REC 08. All three lookups run for every
                            ' DIV, although each result is read only by its own DIV range.
                            strWORK2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07033F" & " AND REC=" & "06" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            ' The REC 07 result serves seven DIV values (28 to 34), whereas the
                            ' REC 06 and REC 08 results serve two each.
                            strWORK3 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07033F" & " AND REC=" & "07" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                            複数ｶﾞｻ = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & "Y07033F" & " AND REC=" & "08" & " AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                            事業名 = If(CDbl(事業種別名) = 19, strWORK1(0),
                                     If(CDbl(事業種別名) = 20, strWORK1(9),
                                     If(CDbl(事業種別名) = 21, strWORK1(18),
                                     If(CDbl(事業種別名) = 22, strWORK1(27),
                                     If(CDbl(事業種別名) = 23, strWORK1(36),
                                     If(CDbl(事業種別名) = 24, strWORK1(45),
                                     If(CDbl(事業種別名) = 25, strWORK1(54),
                                     If(CDbl(事業種別名) = 26, strWORK2(0),
                                     If(CDbl(事業種別名) = 27, strWORK2(9),
                                     If(CDbl(事業種別名) = 28, strWORK3(0),
                                     If(CDbl(事業種別名) = 29, strWORK3(9),
                                     If(CDbl(事業種別名) = 30, strWORK3(18),
                                     If(CDbl(事業種別名) = 31, strWORK3(27),
                                     If(CDbl(事業種別名) = 32, strWORK3(36),
                                     If(CDbl(事業種別名) = 33, strWORK3(45),
                                     If(CDbl(事業種別名) = 34, strWORK3(54),
                                     If(CDbl(事業種別名) = 35, 複数ｶﾞｻ(0),
                                     If(CDbl(事業種別名) = 36, 複数ｶﾞｻ(9), " "))))))))))))))))))

                            ' 事業名, chosen just above, maps DIV to the first field of its block.
                            ' DIV 19 to 25 take strWORK1 at (DIV − 19) × 9, 26 and 27 take
                            ' strWORK2 at 0 and 9, 28 to 34 take strWORK3 at (DIV − 28) × 9, and
                            ' 35 and 36 take 複数ｶﾞｻ at 0 and 9. The UPDATE runs first so that an
                            ' existing row with the same CHKKEY is overwritten instead of
                            ' duplicated.
                            sSql = ""
                            sSql = sSql & "UPDATE JISY08F31C"
                            sSql = sSql & "   SET "
                            ' NENDO receives the date text held in 年度, not the two-digit year
                            ' field; the 附表事業名 lookup below uses the same text.
                            sSql = sSql & "NENDO = '" & 年度 & "'"
                            ' TUKI is always cleared to null, even though CHKKEY carries six zeros
                            ' in the month position.
                            sSql = sSql & ",TUKI = null"
                            ' TCD and HCD are written unquoted. HCD is first formatted to three
                            ' digits, so 5 becomes 005.
                            sSql = sSql & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            sSql = sSql & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            ' DIV is the loop value itself, matching the last two digits of
                            ' CHKKEY.
                            sSql = sSql & ",DIV = " & CStr(DIV区分)
                            ' Setting CHKKEY to the same value that the WHERE clause matches
                            ' leaves the key of the updated row unchanged.
                            sSql = sSql & ",CHKKEY = '" & ＣＨＫＫＥＹ & "'"
                            ' J0001 repeats the block's first field, trimmed, using the same
                            ' DIV-to-index table as 事業名. A blank field leaves J0001 as an empty
                            ' string.
                            sSql = sSql & ",J0001 = '" & If(CDbl(事業種別名) = 19, strWORK1(0),
                                         If(CDbl(事業種別名) = 20, strWORK1(9),
                                         If(CDbl(事業種別名) = 21, strWORK1(18),
                                         If(CDbl(事業種別名) = 22, strWORK1(27),
                                         If(CDbl(事業種別名) = 23, strWORK1(36),
                                         If(CDbl(事業種別名) = 24, strWORK1(45),
                                         If(CDbl(事業種別名) = 25, strWORK1(54),
                                         If(CDbl(事業種別名) = 26, strWORK2(0),
                                         If(CDbl(事業種別名) = 27, strWORK2(9),
                                         If(CDbl(事業種別名) = 28, strWORK3(0),
                                         If(CDbl(事業種別名) = 29, strWORK3(9),
                                         If(CDbl(事業種別名) = 30, strWORK3(18),
                                         If(CDbl(事業種別名) = 31, strWORK3(27),
                                         If(CDbl(事業種別名) = 32, strWORK3(36),
                                         If(CDbl(事業種別名) = 33, strWORK3(45),
                                         If(CDbl(事業種別名) = 34, strWORK3(54),
                                         If(CDbl(事業種別名) = 35, 複数ｶﾞｻ(0),
                                         If(CDbl(事業種別名) = 36, 複数ｶﾞｻ(9), " ")))))))))))))))))).Trim & "'"
                            ' The untrimmed code is cut into three two-character parts at offsets
                            ' 0, 2 and 4, and each part is trimmed; for example, 事業名 "010203"
                            ' gives J0002 "01", J0003 "02" and J0004 "03". A non-blank 事業名 shorter
                            ' than six characters makes Substring throw, which ends the whole run
                            ' through the Catch.
                            sSql = sSql & ",J0002 = '" & If(事業名.Trim <> "", 事業名.Substring(0, 2).Trim, "") & "'"
                            sSql = sSql & ",J0003 = '" & If(事業名.Trim <> "", 事業名.Substring(2, 2).Trim, "") & "'"
                            sSql = sSql & ",J0004 = '" & If(事業名.Trim <> "", 事業名.Substring(4, 2).Trim, "") & "'"
                            ' J0010 is looked up only when there is a code. Refer reads 中名称 from
                            ' 附表事業名 where NENDO equals the date text, 区分 is 2 and CD is the
                            ' trimmed code with single quotes doubled. Single quotes in the
                            ' returned name are doubled again before it is placed inside the
                            ' string literal.
                            If w_年度.Trim <> "" And 事業名.Trim <> "" Then
                                sSql = sSql & ",J0010 = '" & Replace(Me.Refer("附表事業名", "中名称",
                                                                      "NENDO='" & 年度 & "' " &
                                                                       "AND 区分=2 " &
                                                                       "AND CD='" & 事業名.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                            Else
                                ' Without a code, J0010 is written as an empty string rather than
                                ' null.
                                sSql = sSql & ",J0010 = ''"
                            End If
                            ' J0011 to J0015 take block offsets 1 to 5 through Val, so blank or
                            ' non-numeric text becomes 0 instead of raising an error. For example,
                            ' for DIV 27, J0011 reads strWORK2(10).
                            sSql = sSql & ",J0011 = " & If(CDbl(事業種別名) = 19, Val(strWORK1(1)),
                                                    If(CDbl(事業種別名) = 20, Val(strWORK1(10)),
                                                    If(CDbl(事業種別名) = 21, Val(strWORK1(19)),
                                                    If(CDbl(事業種別名) = 22, Val(strWORK1(28)),
                                                    If(CDbl(事業種別名) = 23, Val(strWORK1(37)),
                                                    If(CDbl(事業種別名) = 24, Val(strWORK1(46)),
                                                    If(CDbl(事業種別名) = 25, Val(strWORK1(55)),
                                                    If(CDbl(事業種別名) = 26, Val(strWORK2(1)),
                                                    If(CDbl(事業種別名) = 27, Val(strWORK2(10)),
                                                    If(CDbl(事業種別名) = 28, Val(strWORK3(1)),
                                                    If(CDbl(事業種別名) = 29, Val(strWORK3(10)),
                                                    If(CDbl(事業種別名) = 30, Val(strWORK3(19)),
                                                    If(CDbl(事業種別名) = 31, Val(strWORK3(28)),
                                                    If(CDbl(事業種別名) = 32, Val(strWORK3(37)),
                                                    If(CDbl(事業種別名) = 33, Val(strWORK3(46)),
                                                    If(CDbl(事業種別名) = 34, Val(strWORK3(55)),
                                                    If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(1)),
                                                    If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(10)), 0))))))))))))))))))
                            ' Offset 2 of the block: DIV 19 reads strWORK1(2), DIV 26 reads
                            ' strWORK2(2), and DIV 36 reads 複数ｶﾞｻ(11).
                            sSql = sSql & ",J0012 = " & If(CDbl(事業種別名) = 19, Val(strWORK1(2)),
                                                    If(CDbl(事業種別名) = 20, Val(strWORK1(11)),
                                                    If(CDbl(事業種別名) = 21, Val(strWORK1(20)),
                                                    If(CDbl(事業種別名) = 22, Val(strWORK1(29)),
                                                    If(CDbl(事業種別名) = 23, Val(strWORK1(38)),
                                                    If(CDbl(事業種別名) = 24, Val(strWORK1(47)),
                                                    If(CDbl(事業種別名) = 25, Val(strWORK1(56)),
                                                    If(CDbl(事業種別名) = 26, Val(strWORK2(2)),
                                                    If(CDbl(事業種別名) = 27, Val(strWORK2(11)),
                                                    If(CDbl(事業種別名) = 28, Val(strWORK3(2)),
                                                    If(CDbl(事業種別名) = 29, Val(strWORK3(11)),
                                                    If(CDbl(事業種別名) = 30, Val(strWORK3(20)),
                                                    If(CDbl(事業種別名) = 31, Val(strWORK3(29)),
                                                    If(CDbl(事業種別名) = 32, Val(strWORK3(38)),
                                                    If(CDbl(事業種別名) = 33, Val(strWORK3(47)),
                                                    If(CDbl(事業種別名) = 34, Val(strWORK3(56)),
                                                    If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(2)),
                                                    If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(11)), 0))))))))))))))))))
                            ' Offset 3 of the block, following the same base-index-plus-offset
                            ' pattern.
                            sSql = sSql & ",J0013 = " & If(CDbl(事業種別名) = 19, Val(strWORK1(3)),
                                                    If(CDbl(事業種別名) = 20, Val(strWORK1(12)),
                                                    If(CDbl(事業種別名) = 21, Val(strWORK1(21)),
                                                    If(CDbl(事業種別名) = 22, Val(strWORK1(30)),
                                                    If(CDbl(事業種別名) = 23, Val(strWORK1(39)),
                                                    If(CDbl(事業種別名) = 24, Val(strWORK1(48)),
                                                    If(CDbl(事業種別名) = 25, Val(strWORK1(57)),
                                                    If(CDbl(事業種別名) = 26, Val(strWORK2(3)),
                                                    If(CDbl(事業種別名) = 27, Val(strWORK2(12)),
                                                    If(CDbl(事業種別名) = 28, Val(strWORK3(3)),
                                                    If(CDbl(事業種別名) = 29, Val(strWORK3(12)),
                                                    If(CDbl(事業種別名) = 30, Val(strWORK3(21)),
                                                    If(CDbl(事業種別名) = 31, Val(strWORK3(30)),
                                                    If(CDbl(事業種別名) = 32, Val(strWORK3(39)),
                                                    If(CDbl(事業種別名) = 33, Val(strWORK3(48)),
                                                    If(CDbl(事業種別名) = 34, Val(strWORK3(57)),
                                                    If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(3)),
                                                    If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(12)), 0))))))))))))))))))
                            ' Offset 4 of the block; for DIV 33, for instance, this is
                            ' strWORK3(49).
                            sSql = sSql & ",J0014 = " & If(CDbl(事業種別名) = 19, Val(strWORK1(4)),
                                                    If(CDbl(事業種別名) = 20, Val(strWORK1(13)),
                                                    If(CDbl(事業種別名) = 21, Val(strWORK1(22)),
                                                    If(CDbl(事業種別名) = 22, Val(strWORK1(31)),
                                                    If(CDbl(事業種別名) = 23, Val(strWORK1(40)),
                                                    If(CDbl(事業種別名) = 24, Val(strWORK1(49)),
                                                    If(CDbl(事業種別名) = 25, Val(strWORK1(58)),
                                                    If(CDbl(事業種別名) = 26, Val(strWORK2(4)),
                                                    If(CDbl(事業種別名) = 27, Val(strWORK2(13)),
                                                    If(CDbl(事業種別名) = 28, Val(strWORK3(4)),
                                                    If(CDbl(事業種別名) = 29, Val(strWORK3(13)),
                                                    If(CDbl(事業種別名) = 30, Val(strWORK3(22)),
                                                    If(CDbl(事業種別名) = 31, Val(strWORK3(31)),
                                                    If(CDbl(事業種別名) = 32, Val(strWORK3(40)),
                                                    If(CDbl(事業種別名) = 33, Val(strWORK3(49)),
                                                    If(CDbl(事業種別名) = 34, Val(strWORK3(58)),
                                                    If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(4)),
                                                    If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(13)), 0))))))))))))))))))
                            ' Offset 5, the last of the five unscaled counts that precede J0016.
                            sSql = sSql & ",J0015 = " & If(CDbl(事業種別名) = 19, Val(strWORK1(5)),
                                                    If(CDbl(事業種別名) = 20, Val(strWORK1(14)),
                                                    If(CDbl(事業種別名) = 21, Val(strWORK1(23)),
                                                    If(CDbl(事業種別名) = 22, Val(strWORK1(32)),
                                                    If(CDbl(事業種別名) = 23, Val(strWORK1(41)),
                                                    If(CDbl(事業種別名) = 24, Val(strWORK1(50)),
                                                    If(CDbl(事業種別名) = 25, Val(strWORK1(59)),
                                                    If(CDbl(事業種別名) = 26, Val(strWORK2(5)),
                                                    If(CDbl(事業種別名) = 27, Val(strWORK2(14)),
                                                    If(CDbl(事業種別名) = 28, Val(strWORK3(5)),
                                                    If(CDbl(事業種別名) = 29, Val(strWORK3(14)),
                                                    If(CDbl(事業種別名) = 30, Val(strWORK3(23)),
                                                    If(CDbl(事業種別名) = 31, Val(strWORK3(32)),
                                                    If(CDbl(事業種別名) = 32, Val(strWORK3(41)),
                                                    If(CDbl(事業種別名) = 33, Val(strWORK3(50)),
                                                    If(CDbl(事業種別名) = 34, Val(strWORK3(59)),
                                                    If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(5)),
                                                    If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(14)), 0))))))))))))))))))
                            ' J0016 is the constant 0 in both the UPDATE and the INSERT. No block
                            ' field feeds it, so offset 6 goes to J0017.
                            sSql = sSql & ",J0016 = " & 0
                            ' Offset 6 is divided by 100000 before it is written; for example, a
                            ' source value of 1234567 becomes 12.34567. The resulting Double is
                            ' turned into text by concatenation, so its number format follows the
                            ' current culture.
                            sSql = sSql & ",J0017 = " & If(CDbl(事業種別名) = 19, Val(strWORK1(6)) / 100000,
                                                    If(CDbl(事業種別名) = 20, Val(strWORK1(15)) / 100000,
                                                    If(CDbl(事業種別名) = 21, Val(strWORK1(24)) / 100000,
                                                    If(CDbl(事業種別名) = 22, Val(strWORK1(33)) / 100000,
                                                    If(CDbl(事業種別名) = 23, Val(strWORK1(42)) / 100000,
                                                    If(CDbl(事業種別名) = 24, Val(strWORK1(51)) / 100000,
                                                    If(CDbl(事業種別名) = 25, Val(strWORK1(60)) / 100000,
                                                    If(CDbl(事業種別名) = 26, Val(strWORK2(6)) / 100000,
                                                    If(CDbl(事業種別名) = 27, Val(strWORK2(15)) / 100000,
                                                    If(CDbl(事業種別名) = 28, Val(strWORK3(6)) / 100000,
                                                    If(CDbl(事業種別名) = 29, Val(strWORK3(15)) / 100000,
                                                    If(CDbl(事業種別名) = 30, Val(strWORK3(24)) / 100000,
                                                    If(CDbl(事業種別名) = 31, Val(strWORK3(33)) / 100000,
                                                    If(CDbl(事業種別名) = 32, Val(strWORK3(42)) / 100000,
                                                    If(CDbl(事業種別名) = 33, Val(strWORK3(51)) / 100000,
                                                    If(CDbl(事業種別名) = 34, Val(strWORK3(60)) / 100000,
                                                    If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(6)) / 100000,
                                                    If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(15)) / 100000, 0))))))))))))))))))
                            ' Offsets 7 and 8 go to J0018 and J0019 unscaled; for DIV 30 these are
                            ' strWORK3(25) and strWORK3(26).
                            sSql = sSql & ",J0018 = " & If(CDbl(事業種別名) = 19, Val(strWORK1(7)),
                                                    If(CDbl(事業種別名) = 20, Val(strWORK1(16)),
                                                    If(CDbl(事業種別名) = 21, Val(strWORK1(25)),
                                                    If(CDbl(事業種別名) = 22, Val(strWORK1(34)),
                                                    If(CDbl(事業種別名) = 23, Val(strWORK1(43)),
                                                    If(CDbl(事業種別名) = 24, Val(strWORK1(52)),
                                                    If(CDbl(事業種別名) = 25, Val(strWORK1(61)),
                                                    If(CDbl(事業種別名) = 26, Val(strWORK2(7)),
                                                    If(CDbl(事業種別名) = 27, Val(strWORK2(16)),
                                                    If(CDbl(事業種別名) = 28, Val(strWORK3(7)),
                                                    If(CDbl(事業種別名) = 29, Val(strWORK3(16)),
                                                    If(CDbl(事業種別名) = 30, Val(strWORK3(25)),
                                                    If(CDbl(事業種別名) = 31, Val(strWORK3(34)),
                                                    If(CDbl(事業種別名) = 32, Val(strWORK3(43)),
                                                    If(CDbl(事業種別名) = 33, Val(strWORK3(52)),
                                                    If(CDbl(事業種別名) = 34, Val(strWORK3(61)),
                                                    If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(7)),
                                                    If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(16)), 0))))))))))))))))))
                            ' Offset 8 is the last field of the nine-field block; the next DIV's
                            ' block starts at the following index.
                            sSql = sSql & ",J0019 = " & If(CDbl(事業種別名) = 19, Val(strWORK1(8)),
                                                    If(CDbl(事業種別名) = 20, Val(strWORK1(17)),
                                                    If(CDbl(事業種別名) = 21, Val(strWORK1(26)),
                                                    If(CDbl(事業種別名) = 22, Val(strWORK1(35)),
                                                    If(CDbl(事業種別名) = 23, Val(strWORK1(44)),
                                                    If(CDbl(事業種別名) = 24, Val(strWORK1(53)),
                                                    If(CDbl(事業種別名) = 25, Val(strWORK1(62)),
                                                    If(CDbl(事業種別名) = 26, Val(strWORK2(8)),
                                                    If(CDbl(事業種別名) = 27, Val(strWORK2(17)),
                                                    If(CDbl(事業種別名) = 28, Val(strWORK3(8)),
                                                    If(CDbl(事業種別名) = 29, Val(strWORK3(17)),
                                                    If(CDbl(事業種別名) = 30, Val(strWORK3(26)),
                                                    If(CDbl(事業種別名) = 31, Val(strWORK3(35)),
                                                    If(CDbl(事業種別名) = 32, Val(strWORK3(44)),
                                                    If(CDbl(事業種別名) = 33, Val(strWORK3(53)),
                                                    If(CDbl(事業種別名) = 34, Val(strWORK3(62)),
                                                    If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(8)),
                                                    If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(17)), 0))))))))))))))))))
                            ' SEL is reset to 0 on every UPDATE.
                            sSql = sSql & ",SEL = 0"
                            ' CDATE is today's date turned into text by string concatenation, so
                            ' its format follows the current culture.
                            sSql = sSql & ",CDATE = '" & DateTime.Today & "'"
                            sSql = sSql & " WHERE "
                            ' The UPDATE matches rows by CHKKEY alone, so each year, prefecture,
                            ' HCD and DIV combination must map to a single CHKKEY for the upsert
                            ' to affect only one row.
                            sSql = sSql & "CHKKEY = '" & ＣＨＫＫＥＹ & "'"
                            ' The result of ExecuteSql5 is converted with CInt. A value of zero or
                            ' less is treated as "no row had this CHKKEY", and only then is the
                            ' INSERT built.
                            If CInt(dbj.ExecuteSql5(sSql)) <= 0 Then

                                ' The INSERT lists the same columns as the UPDATE, and its VALUES
                                ' must stay in the same order as this column list. A column added
                                ' to one statement must also be added to the other, or new rows
                                ' and updated rows will differ.
                                sSql = ""
                                sSql = sSql & "Insert Into JISY08F31C"
                                sSql = sSql & "  ("
                                sSql = sSql & "NENDO"
                                sSql = sSql & ",TUKI"
                                sSql = sSql & ",TCD"
                                sSql = sSql & ",HCD"
                                sSql = sSql & ",DIV"
                                sSql = sSql & ",CHKKEY"
                                sSql = sSql & ",J0001"
                                sSql = sSql & ",J0002"
                                sSql = sSql & ",J0003"
                                sSql = sSql & ",J0004"
                                sSql = sSql & ",J0010"
                                sSql = sSql & ",J0011"
                                sSql = sSql & ",J0012"
                                sSql = sSql & ",J0013"
                                sSql = sSql & ",J0014"
                                sSql = sSql & ",J0015"
                                sSql = sSql & ",J0016"
                                sSql = sSql & ",J0017"
                                sSql = sSql & ",J0018"
                                sSql = sSql & ",J0019"
                                sSql = sSql & ",SEL"
                                sSql = sSql & ",CDATE"
                                sSql = sSql & ") Values  ("
                                ' Values follow the column-list order: NENDO as the date text,
                                ' then null for TUKI.
                                sSql = sSql & " '" & 年度 & "'"
                                sSql = sSql & ", null"
                                ' TCD, HCD, DIV and CHKKEY take the same values as in the UPDATE.
                                sSql = sSql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                sSql = sSql & "," & Val(JISYFDW2(2, i)).ToString("000")
                                sSql = sSql & "," & CStr(DIV区分)
                                sSql = sSql & ",'" & ＣＨＫＫＥＹ & "'"
                                ' J0001 is the trimmed first field of the DIV's block, chosen by
                                ' the same index table as 事業名.
                                sSql = sSql & ", '" & If(CDbl(事業種別名) = 19, strWORK1(0),
                                             If(CDbl(事業種別名) = 20, strWORK1(9),
                                             If(CDbl(事業種別名) = 21, strWORK1(18),
                                             If(CDbl(事業種別名) = 22, strWORK1(27),
                                             If(CDbl(事業種別名) = 23, strWORK1(36),
                                             If(CDbl(事業種別名) = 24, strWORK1(45),
                                             If(CDbl(事業種別名) = 25, strWORK1(54),
                                             If(CDbl(事業種別名) = 26, strWORK2(0),
                                             If(CDbl(事業種別名) = 27, strWORK2(9),
                                             If(CDbl(事業種別名) = 28, strWORK3(0),
                                             If(CDbl(事業種別名) = 29, strWORK3(9),
                                             If(CDbl(事業種別名) = 30, strWORK3(18),
                                             If(CDbl(事業種別名) = 31, strWORK3(27),
                                             If(CDbl(事業種別名) = 32, strWORK3(36),
                                             If(CDbl(事業種別名) = 33, strWORK3(45),
                                             If(CDbl(事業種別名) = 34, strWORK3(54),
                                             If(CDbl(事業種別名) = 35, 複数ｶﾞｻ(0),
                                             If(CDbl(事業種別名) = 36, 複数ｶﾞｻ(9), " ")))))))))))))))))).Trim & "'"
                                ' J0002 to J0004 are the two-character parts of the code, with the
                                ' same six-character requirement as in the UPDATE.
                                sSql = sSql & ",'" & If(事業名.Trim <> "", 事業名.Substring(0, 2).Trim, "") & "'"
                                sSql = sSql & ",'" & If(事業名.Trim <> "", 事業名.Substring(2, 2).Trim, "") & "'"
                                sSql = sSql & ",'" & If(事業名.Trim <> "", 事業名.Substring(4, 2).Trim, "") & "'"
                                ' J0010 uses the same 附表事業名 lookup and the same quote doubling as
                                ' in the UPDATE.
                                If w_年度.Trim <> "" And 事業名.Trim <> "" Then
                                    sSql = sSql & ", '" & Replace(Me.Refer("附表事業名", "中名称",
                                                                   "NENDO='" & 年度 & "' " &
                                                                   "AND 区分=2 " &
                                                                   "AND CD='" & 事業名.Trim.Replace("'", "''") & "'"), "'", "''") & "'"
                                Else
                                    ' J0010 is an empty string when there is no code.
                                    sSql = sSql & ",''"
                                End If
                                ' J0011, offset 1 of the block, read through Val.
                                sSql = sSql & "," & If(CDbl(事業種別名) = 19, Val(strWORK1(1)),
                                                     If(CDbl(事業種別名) = 20, Val(strWORK1(10)),
                                                     If(CDbl(事業種別名) = 21, Val(strWORK1(19)),
                                                     If(CDbl(事業種別名) = 22, Val(strWORK1(28)),
                                                     If(CDbl(事業種別名) = 23, Val(strWORK1(37)),
                                                     If(CDbl(事業種別名) = 24, Val(strWORK1(46)),
                                                     If(CDbl(事業種別名) = 25, Val(strWORK1(55)),
                                                     If(CDbl(事業種別名) = 26, Val(strWORK2(1)),
                                                     If(CDbl(事業種別名) = 27, Val(strWORK2(10)),
                                                     If(CDbl(事業種別名) = 28, Val(strWORK3(1)),
                                                     If(CDbl(事業種別名) = 29, Val(strWORK3(10)),
                                                     If(CDbl(事業種別名) = 30, Val(strWORK3(19)),
                                                     If(CDbl(事業種別名) = 31, Val(strWORK3(28)),
                                                     If(CDbl(事業種別名) = 32, Val(strWORK3(37)),
                                                     If(CDbl(事業種別名) = 33, Val(strWORK3(46)),
                                                     If(CDbl(事業種別名) = 34, Val(strWORK3(55)),
                                                     If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(1)),
                                                     If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(10)), 0))))))))))))))))))
                                ' J0012, offset 2 of the block.
                                sSql = sSql & "," & If(CDbl(事業種別名) = 19, Val(strWORK1(2)),
                                                     If(CDbl(事業種別名) = 20, Val(strWORK1(11)),
                                                     If(CDbl(事業種別名) = 21, Val(strWORK1(20)),
                                                     If(CDbl(事業種別名) = 22, Val(strWORK1(29)),
                                                     If(CDbl(事業種別名) = 23, Val(strWORK1(38)),
                                                     If(CDbl(事業種別名) = 24, Val(strWORK1(47)),
                                                     If(CDbl(事業種別名) = 25, Val(strWORK1(56)),
                                                     If(CDbl(事業種別名) = 26, Val(strWORK2(2)),
                                                     If(CDbl(事業種別名) = 27, Val(strWORK2(11)),
                                                     If(CDbl(事業種別名) = 28, Val(strWORK3(2)),
                                                     If(CDbl(事業種別名) = 29, Val(strWORK3(11)),
                                                     If(CDbl(事業種別名) = 30, Val(strWORK3(20)),
                                                     If(CDbl(事業種別名) = 31, Val(strWORK3(29)),
                                                     If(CDbl(事業種別名) = 32, Val(strWORK3(38)),
                                                     If(CDbl(事業種別名) = 33, Val(strWORK3(47)),
                                                     If(CDbl(事業種別名) = 34, Val(strWORK3(56)),
                                                     If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(2)),
                                                     If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(11)), 0))))))))))))))))))
                                ' J0013, offset 3 of the block.
                                sSql = sSql & "," & If(CDbl(事業種別名) = 19, Val(strWORK1(3)),
                                                     If(CDbl(事業種別名) = 20, Val(strWORK1(12)),
                                                     If(CDbl(事業種別名) = 21, Val(strWORK1(21)),
                                                     If(CDbl(事業種別名) = 22, Val(strWORK1(30)),
                                                     If(CDbl(事業種別名) = 23, Val(strWORK1(39)),
                                                     If(CDbl(事業種別名) = 24, Val(strWORK1(48)),
                                                     If(CDbl(事業種別名) = 25, Val(strWORK1(57)),
                                                     If(CDbl(事業種別名) = 26, Val(strWORK2(3)),
                                                     If(CDbl(事業種別名) = 27, Val(strWORK2(12)),
                                                     If(CDbl(事業種別名) = 28, Val(strWORK3(3)),
                                                     If(CDbl(事業種別名) = 29, Val(strWORK3(12)),
                                                     If(CDbl(事業種別名) = 30, Val(strWORK3(21)),
                                                     If(CDbl(事業種別名) = 31, Val(strWORK3(30)),
                                                     If(CDbl(事業種別名) = 32, Val(strWORK3(39)),
                                                     If(CDbl(事業種別名) = 33, Val(strWORK3(48)),
                                                     If(CDbl(事業種別名) = 34, Val(strWORK3(57)),
                                                     If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(3)),
                                                     If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(12)), 0))))))))))))))))))
                                ' J0014, offset 4 of the block.
                                sSql = sSql & "," & If(CDbl(事業種別名) = 19, Val(strWORK1(4)),
                                                     If(CDbl(事業種別名) = 20, Val(strWORK1(13)),
                                                     If(CDbl(事業種別名) = 21, Val(strWORK1(22)),
                                                     If(CDbl(事業種別名) = 22, Val(strWORK1(31)),
                                                     If(CDbl(事業種別名) = 23, Val(strWORK1(40)),
                                                     If(CDbl(事業種別名) = 24, Val(strWORK1(49)),
                                                     If(CDbl(事業種別名) = 25, Val(strWORK1(58)),
                                                     If(CDbl(事業種別名) = 26, Val(strWORK2(4)),
                                                     If(CDbl(事業種別名) = 27, Val(strWORK2(13)),
                                                     If(CDbl(事業種別名) = 28, Val(strWORK3(4)),
                                                     If(CDbl(事業種別名) = 29, Val(strWORK3(13)),
                                                     If(CDbl(事業種別名) = 30, Val(strWORK3(22)),
                                                     If(CDbl(事業種別名) = 31, Val(strWORK3(31)),
                                                     If(CDbl(事業種別名) = 32, Val(strWORK3(40)),
                                                     If(CDbl(事業種別名) = 33, Val(strWORK3(49)),
                                                     If(CDbl(事業種別名) = 34, Val(strWORK3(58)),
                                                     If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(4)),
                                                     If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(13)), 0))))))))))))))))))
                                ' J0015, offset 5 of the block.
                                sSql = sSql & "," & If(CDbl(事業種別名) = 19, Val(strWORK1(5)),
                                                     If(CDbl(事業種別名) = 20, Val(strWORK1(14)),
                                                     If(CDbl(事業種別名) = 21, Val(strWORK1(23)),
                                                     If(CDbl(事業種別名) = 22, Val(strWORK1(32)),
                                                     If(CDbl(事業種別名) = 23, Val(strWORK1(41)),
                                                     If(CDbl(事業種別名) = 24, Val(strWORK1(50)),
                                                     If(CDbl(事業種別名) = 25, Val(strWORK1(59)),
                                                     If(CDbl(事業種別名) = 26, Val(strWORK2(5)),
                                                     If(CDbl(事業種別名) = 27, Val(strWORK2(14)),
                                                     If(CDbl(事業種別名) = 28, Val(strWORK3(5)),
                                                     If(CDbl(事業種別名) = 29, Val(strWORK3(14)),
                                                     If(CDbl(事業種別名) = 30, Val(strWORK3(23)),
                                                     If(CDbl(事業種別名) = 31, Val(strWORK3(32)),
                                                     If(CDbl(事業種別名) = 32, Val(strWORK3(41)),
                                                     If(CDbl(事業種別名) = 33, Val(strWORK3(50)),
                                                     If(CDbl(事業種別名) = 34, Val(strWORK3(59)),
                                                     If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(5)),
                                                     If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(14)), 0))))))))))))))))))
                                ' J0016 is the constant 0, matching the UPDATE.
                                sSql = sSql & "," & 0
                                ' J0017 is offset 6 divided by 100000, as in the UPDATE.
                                sSql = sSql & "," & If(CDbl(事業種別名) = 19, Val(strWORK1(6)) / 100000,
                                                     If(CDbl(事業種別名) = 20, Val(strWORK1(15)) / 100000,
                                                     If(CDbl(事業種別名) = 21, Val(strWORK1(24)) / 100000,
                                                     If(CDbl(事業種別名) = 22, Val(strWORK1(33)) / 100000,
                                                     If(CDbl(事業種別名) = 23, Val(strWORK1(42)) / 100000,
                                                     If(CDbl(事業種別名) = 24, Val(strWORK1(51)) / 100000,
                                                     If(CDbl(事業種別名) = 25, Val(strWORK1(60)) / 100000,
                                                     If(CDbl(事業種別名) = 26, Val(strWORK2(6)) / 100000,
                                                     If(CDbl(事業種別名) = 27, Val(strWORK2(15)) / 100000,
                                                     If(CDbl(事業種別名) = 28, Val(strWORK3(6)) / 100000,
                                                     If(CDbl(事業種別名) = 29, Val(strWORK3(15)) / 100000,
                                                     If(CDbl(事業種別名) = 30, Val(strWORK3(24)) / 100000,
                                                     If(CDbl(事業種別名) = 31, Val(strWORK3(33)) / 100000,
                                                     If(CDbl(事業種別名) = 32, Val(strWORK3(42)) / 100000,
                                                     If(CDbl(事業種別名) = 33, Val(strWORK3(51)) / 100000,
                                                     If(CDbl(事業種別名) = 34, Val(strWORK3(60)) / 100000,
                                                     If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(6)) / 100000,
                                                     If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(15)) / 100000, 0))))))))))))))))))
                                ' J0018, offset 7 of the block.
                                sSql = sSql & "," & If(CDbl(事業種別名) = 19, Val(strWORK1(7)),
                                                     If(CDbl(事業種別名) = 20, Val(strWORK1(16)),
                                                     If(CDbl(事業種別名) = 21, Val(strWORK1(25)),
                                                     If(CDbl(事業種別名) = 22, Val(strWORK1(34)),
                                                     If(CDbl(事業種別名) = 23, Val(strWORK1(43)),
                                                     If(CDbl(事業種別名) = 24, Val(strWORK1(52)),
                                                     If(CDbl(事業種別名) = 25, Val(strWORK1(61)),
                                                     If(CDbl(事業種別名) = 26, Val(strWORK2(7)),
                                                     If(CDbl(事業種別名) = 27, Val(strWORK2(16)),
                                                     If(CDbl(事業種別名) = 28, Val(strWORK3(7)),
                                                     If(CDbl(事業種別名) = 29, Val(strWORK3(16)),
                                                     If(CDbl(事業種別名) = 30, Val(strWORK3(25)),
                                                     If(CDbl(事業種別名) = 31, Val(strWORK3(34)),
                                                     If(CDbl(事業種別名) = 32, Val(strWORK3(43)),
                                                     If(CDbl(事業種別名) = 33, Val(strWORK3(52)),
                                                     If(CDbl(事業種別名) = 34, Val(strWORK3(61)),
                                                     If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(7)),
                                                     If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(16)), 0))))))))))))))))))
                                ' J0019, offset 8 of the block.
                                sSql = sSql & "," & If(CDbl(事業種別名) = 19, Val(strWORK1(8)),
                                                     If(CDbl(事業種別名) = 20, Val(strWORK1(17)),
                                                     If(CDbl(事業種別名) = 21, Val(strWORK1(26)),
                                                     If(CDbl(事業種別名) = 22, Val(strWORK1(35)),
                                                     If(CDbl(事業種別名) = 23, Val(strWORK1(44)),
                                                     If(CDbl(事業種別名) = 24, Val(strWORK1(53)),
                                                     If(CDbl(事業種別名) = 25, Val(strWORK1(62)),
                                                     If(CDbl(事業種別名) = 26, Val(strWORK2(8)),
                                                     If(CDbl(事業種別名) = 27, Val(strWORK2(17)),
                                                     If(CDbl(事業種別名) = 28, Val(strWORK3(8)),
                                                     If(CDbl(事業種別名) = 29, Val(strWORK3(17)),
                                                     If(CDbl(事業種別名) = 30, Val(strWORK3(26)),
                                                     If(CDbl(事業種別名) = 31, Val(strWORK3(35)),
                                                     If(CDbl(事業種別名) = 32, Val(strWORK3(44)),
                                                     If(CDbl(事業種別名) = 33, Val(strWORK3(53)),
                                                     If(CDbl(事業種別名) = 34, Val(strWORK3(62)),
                                                     If(CDbl(事業種別名) = 35, Val(複数ｶﾞｻ(8)),
                                                     If(CDbl(事業種別名) = 36, Val(複数ｶﾞｻ(17)), 0))))))))))))))))))
                                ' SEL is 0 for new rows, the same as for updated ones.
                                sSql = sSql & "," & 0
                                ' CDATE is today's date in culture-dependent text, as in the
                                ' UPDATE.
                                sSql = sSql & ", '" & DateTime.Today & "'"
                                sSql = sSql & ")"

                                ' The INSERT's return value is ignored; the loop moves on to the
                                ' next record regardless of it.
                                dbj.ExecuteSql5(sSql)

                            End If

                        End If

                    End If

                Next

            Next

        Catch ex As Exception
            ' Rewraps any exception, including SQL or indexing errors from any DIV or record, with
            ' the method name in front of the message and the original exception as its inner
            ' exception. Nothing in this method rolls back statements already executed.
            Throw New Exception("DJIY07033F12 " & ex.Message, ex)
        End Try

        ' Reached only when both loops complete, including the case where no record qualifies, so
        ' True does not mean that any row was written.
        rtn = True

        Return rtn

    End Function

End Class
