' Fills the page's controls from one ODBC result row per call. Gamen_Set reads tb1_DIV to pick
' which of 36 numbered line groups gets the tb1 columns. The row whose DIV is 1 also carries the
' tb2 totals and the two update markers. The caller owns the reader and moves it between rows, so
' a full screen needs one call per row. At the end of each call, the gupdchk array, which is held
' outside this method, is written to the session under UpdChk. Formatting stays inside each
' assignment: a column is read, null-checked, formatted and put in a control's Text in one
' statement.
Imports System.Data.Odbc
Imports System.Math
Imports jlib.db
Imports jlib.db.Jdb

Partial Public Class J070311F画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills the form from the reader's current row. The tb1_DIV value of that row picks which of
    ''' the 36 line groups gets the tb1 values. This method never calls Read, so the caller moves
    ''' the reader between rows. There is no Try here, so a reader or conversion exception goes back
    ''' to the caller. Otherwise the result is always True.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        'テキストボックスへの表示を行う
        'タブ１−１
        If Rd("tb1_DIV") = 1 Then
            ' Only the row whose DIV is 1 fills the tb2 totals and the version markers below. For
            ' the tax figures and UpdChk to be set, that row has to come back in the result. Rows
            ' 2 to 36 fill their own line only. The DIV text is two digits, so 1 shows as "01".
            DIV01.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            ' Text columns such as this one fall back to an empty string when null. Numeric
            ' columns fall back to "0". IIf evaluates both branches, so the value is read and
            ' formatted even for a null column. The null check only decides which result is kept.
            J000101.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            ' This is shown as stored, with no formatting. Length or content limits are left to
            ' the control and the database.
            J001001.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            ' This is the whole-number group format used for most amounts. 1234567 shows as
            ' "1,234,567". Grouping repeats beyond the nine digits in the pattern, so
            ' 1234567890123 shows as "1,234,567,890,123". A fraction is rounded off, so 1234.6
            ' shows as "1,235". A negative keeps its sign, so -1500 shows as "-1,500". The
            ' separator follows the current culture.
            J001101.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            ' The group format ends in a 0 placeholder, so a stored zero still shows as "0" and
            ' not as an empty box. 999 shows with no separator, and 1000 shows as "1,000".
            J001201.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            ' Each column here is looked up by name on the reader twice, once for the null test
            ' and once for the value. A column name the row does not have raises an exception
            ' instead of falling back to "0".
            J001301.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            ' Even this per-unit column goes through the whole-number format, so 250.75 shows as
            ' "251" and its stored decimals are not visible on screen.
            J001401.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            ' A null amount and a stored zero both end up as "0", so the text alone does not tell
            ' the two apart for this column.
            J001501.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            ' IIf returns an Object, and it is assigned to Text by implicit conversion, so the
            ' string built by String.Format goes into the box as it is.
            J001601.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            ' This column uses four fixed decimals and no grouping. 12.5 shows as "12.5000" and
            ' 1234.5 as "1234.5000". The "##0" part keeps one integer digit, so 0.25 shows as
            ' "0.2500". The null fallback is plain "0", not "0.0000".
            J001701.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            ' Every line from 1 to 36 reads this same column set, J0001 and J0010 to J0019. Only
            ' the control suffix changes, from 01 to 36.
            J001801.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001901.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
            '項目

            J0151.Text = IIf(Not IsDBNull(Rd("tb2_J0151")), String.Format("{0:0.00000000}", Rd("tb2_J0151")), "0") '関連銘柄への投資額
            ' J0151 above uses eight fixed decimals, so 0.5 shows as "0.50000000". From here on,
            ' every tb2 total uses the whole-number group format. These tb2 values are read only
            ' in the DIV 1 block, so other rows never overwrite them.
            J1501.Text = IIf(Not IsDBNull(Rd("tb2_J1501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1501")), "0") '課税される所得金額　15-1
            ' The 15 group has no suffix 7, so there is no J1507 control here and no tb2_J1507
            ' column is read.
            J1502.Text = IIf(Not IsDBNull(Rd("tb2_J1502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1502")), "0") '課税される所得金額　15-2
            ' Each total is formatted on its own, with no sum or check across the group, so the
            ' screen shows just what the row holds for 15-3.
            J1503.Text = IIf(Not IsDBNull(Rd("tb2_J1503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1503")), "0") '課税される所得金額　15-3
            ' A total of 12345678 shows as "12,345,678", and a total of 42 shows as "42".
            J1504.Text = IIf(Not IsDBNull(Rd("tb2_J1504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1504")), "0") '課税される所得金額　15-4
            J1505.Text = IIf(Not IsDBNull(Rd("tb2_J1505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1505")), "0") '課税される所得金額　15-5
            ' If more than one row has DIV 1, each call overwrites these Text values, so the last
            ' such row read is the one left on screen.
            J1506.Text = IIf(Not IsDBNull(Rd("tb2_J1506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1506")), "0") '課税される所得金額　15-6
            ' The tb2 columns carry the tb2_ prefix and the tb1 columns the tb1_ prefix, so the
            ' query has to return both sets under these exact names for the lookups to work.
            J1508.Text = IIf(Not IsDBNull(Rd("tb2_J1508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1508")), "0") '課税される所得金額　15-8
            J1509.Text = IIf(Not IsDBNull(Rd("tb2_J1509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1509")), "0") '課税される所得金額　15-9
            ' This group has the same suffix set as the 15 group, 1 to 6 plus 8 and 9, with the
            ' same null fallback of "0".
            J2501.Text = IIf(Not IsDBNull(Rd("tb2_J2501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2501")), "0") '先行取得資産に係る取得価格及び譲渡価格の差額　25-1
            ' Values in this group lose any fraction on screen, so a difference of 1234.4 shows as
            ' "1,234" and 1234.7 as "1,235".
            J2502.Text = IIf(Not IsDBNull(Rd("tb2_J2502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2502")), "0") '先行取得資産に係る取得価格及び譲渡価格の差額　25-2
            J2503.Text = IIf(Not IsDBNull(Rd("tb2_J2503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2503")), "0") '先行取得資産に係る取得価格及び譲渡価格の差額　25-3
            J2504.Text = IIf(Not IsDBNull(Rd("tb2_J2504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2504")), "0") '先行取得資産に係る取得価格及び譲渡価格の差額　25-4
            J2505.Text = IIf(Not IsDBNull(Rd("tb2_J2505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2505")), "0") '先行取得資産に係る取得価格及び譲渡価格の差額　25-5
            J2506.Text = IIf(Not IsDBNull(Rd("tb2_J2506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2506")), "0") '先行取得資産に係る取得価格及び譲渡価格の差額　25-6
            J2508.Text = IIf(Not IsDBNull(Rd("tb2_J2508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2508")), "0") '先行取得資産に係る取得価格及び譲渡価格の差額　25-8
            J2509.Text = IIf(Not IsDBNull(Rd("tb2_J2509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2509")), "0") '先行取得資産に係る取得価格及び譲渡価格の差額　25-9
            ' This group skips suffix 6 as well, so it fills 1 to 5 plus 8 and 9. The 45 group
            ' below follows the same set.
            J3501.Text = IIf(Not IsDBNull(Rd("tb2_J3501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3501")), "0") '資産評定損　35-1
            ' Each total is read from the column named tb2_J35 plus the suffix and goes to the
            ' control named J35 plus the same suffix. Adding a suffix needs both a control and a
            ' line here.
            J3502.Text = IIf(Not IsDBNull(Rd("tb2_J3502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3502")), "0") '資産評定損　35-2
            J3503.Text = IIf(Not IsDBNull(Rd("tb2_J3503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3503")), "0") '資産評定損　35-3
            J3504.Text = IIf(Not IsDBNull(Rd("tb2_J3504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3504")), "0") '資産評定損　35-4
            J3505.Text = IIf(Not IsDBNull(Rd("tb2_J3505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3505")), "0") '資産評定損　35-5
            J3508.Text = IIf(Not IsDBNull(Rd("tb2_J3508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3508")), "0") '資産評定損　35-8
            J3509.Text = IIf(Not IsDBNull(Rd("tb2_J3509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3509")), "0") '資産評定損　35-9
            ' The 45 group is the last set of tb2 totals taken from the row. After it, only the
            ' update markers are read.
            J4501.Text = IIf(Not IsDBNull(Rd("tb2_J4501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4501")), "0") '更生損失金　45-1
            J4502.Text = IIf(Not IsDBNull(Rd("tb2_J4502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4502")), "0") '更生損失金　45-2
            J4503.Text = IIf(Not IsDBNull(Rd("tb2_J4503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4503")), "0") '更生損失金　45-3
            J4504.Text = IIf(Not IsDBNull(Rd("tb2_J4504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4504")), "0") '更生損失金　45-4
            J4505.Text = IIf(Not IsDBNull(Rd("tb2_J4505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4505")), "0") '更生損失金　45-5
            J4508.Text = IIf(Not IsDBNull(Rd("tb2_J4508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4508")), "0") '更生損失金　45-8
            ' No further tb2 column is read after J4509, so any total not listed in these groups
            ' keeps whatever Text the page already had.
            J4509.Text = IIf(Not IsDBNull(Rd("tb2_J4509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4509")), "0") '更生損失金　45-9

            'タブ３
            gupdchk(0) = ""
            ' Index 1 takes the tb1 row marker and index 2 the tb2 marker, with index 0 left
            ' blank. These are set only in the DIV 1 block. Rows with any other DIV leave gupdchk
            ' as it already was.
            gupdchk(1) = Rd("tb1_UPDCHK")
            ' Both markers reach the session entry written at the end of this method, so code that
            ' later reads UpdChk from the session sees these values.
            gupdchk(2) = Rd("tb2_UPDCHK")
        End If

        ' Each block is a separate If, not ElseIf, and reads tb1_DIV again. Every row is tested
        ' against all 36 numbers but can match at most one. A DIV outside 1 to 36 changes no
        ' control.
        If Rd("tb1_DIV") = 2 Then
            ' Inside this block the DIV has already matched 2, so it is not null here and the "0"
            ' fallback is never taken. The format turns 2 into "02".
            DIV02.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000102.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001002.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001102.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001202.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001302.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001402.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001502.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001602.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            ' A stored zero here shows as "0.0000", but a null shows "0". Unlike the amount
            ' columns, this one lets the two cases be told apart on screen.
            J001702.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001802.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001902.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 3 Then
            DIV03.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000103.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001003.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001103.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001203.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001303.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001403.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001503.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001603.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001703.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001803.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001903.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        ' Row 4 fills the suffix-04 controls only, and the DIV text shows "04". A null amount here
        ' shows "0", and a null name shows empty.
        If Rd("tb1_DIV") = 4 Then
            DIV04.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000104.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001004.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001104.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001204.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001304.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001404.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001504.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001604.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001704.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001804.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001904.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        ' Row 5 fills the suffix-05 controls only, and the DIV text shows "05". The tb2 totals and
        ' version markers are left untouched.
        If Rd("tb1_DIV") = 5 Then
            DIV05.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000105.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001005.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001105.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001205.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001305.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001405.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001505.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001605.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001705.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001805.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001905.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        ' Row 6 fills the suffix-06 controls only, and the DIV text shows "06". Amounts are whole
        ' numbers with group separators.
        If Rd("tb1_DIV") = 6 Then
            ' Even with a DIV of 6, the "00" format pads to two digits, so the box shows "06".
            DIV06.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000106.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001006.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001106.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001206.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001306.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001406.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001506.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001606.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001706.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001806.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001906.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        ' Because at most one block can match a given row, the order in which these blocks appear
        ' does not change which controls are filled.
        If Rd("tb1_DIV") = 7 Then
            ' The comparison and the format both depend on the column's type at run time. With
            ' late binding, a DIV that arrives as the text "7" still matches 7, but String.Format
            ' does not pad a string, so the box would show "7" and not "07".
            DIV07.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000107.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001007.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001107.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001207.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001307.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001407.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001507.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001607.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001707.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001807.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001907.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 8 Then
            DIV08.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000108.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001008.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001108.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001208.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001308.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001408.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001508.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001608.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001708.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001808.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001908.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        ' Row 9 fills the suffix-09 controls only. This is the last DIV text shown with a leading
        ' zero, "09".
        If Rd("tb1_DIV") = 9 Then
            DIV09.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000109.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001009.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001109.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001209.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001309.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001409.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001509.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001609.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001709.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001809.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001909.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        ' Row 10 fills the suffix-10 controls only. From here the "00" format adds no padding, so
        ' 10 shows as "10".
        If Rd("tb1_DIV") = 10 Then
            DIV10.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000110.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001010.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001110.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001210.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001310.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001410.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001510.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001610.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001710.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001810.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001910.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 11 Then
            DIV11.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000111.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001011.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001111.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001211.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001311.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001411.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001511.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001611.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001711.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001811.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001911.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 12 Then
            DIV12.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000112.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001012.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001112.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001212.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001312.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001412.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001512.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001612.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001712.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001812.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001912.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 13 Then
            DIV13.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000113.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001013.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001113.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001213.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001313.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001413.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001513.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001613.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001713.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001813.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001913.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 14 Then
            DIV14.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000114.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001014.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001114.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001214.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001314.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001414.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001514.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001614.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001714.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001814.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001914.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 15 Then
            DIV15.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000115.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001015.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001115.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001215.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001315.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001415.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001515.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001615.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001715.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001815.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001915.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 16 Then
            DIV16.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000116.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001016.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001116.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001216.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001316.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001416.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001516.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001616.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001716.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001816.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001916.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 17 Then
            DIV17.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000117.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001017.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001117.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001217.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001317.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001417.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001517.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001617.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001717.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001817.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001917.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 18 Then
            DIV18.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000118.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001018.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001118.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001218.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001318.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001418.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001518.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001618.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001718.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001818.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001918.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 19 Then
            DIV19.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000119.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001019.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001119.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001219.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001319.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001419.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001519.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001619.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001719.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001819.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001919.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 20 Then
            DIV20.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000120.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001020.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001120.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001220.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001320.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001420.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001520.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001620.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001720.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001820.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001920.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 21 Then
            DIV21.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000121.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001021.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001121.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001221.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001321.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001421.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001521.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001621.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001721.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001821.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001921.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 22 Then
            DIV22.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000122.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001022.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001122.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001222.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001322.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001422.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001522.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001622.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001722.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001822.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001922.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 23 Then
            DIV23.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000123.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001023.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001123.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001223.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001323.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001423.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001523.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001623.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001723.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001823.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001923.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 24 Then
            DIV24.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000124.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001024.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001124.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001224.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001324.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001424.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001524.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001624.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001724.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001824.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001924.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        ' Row 25 fills the suffix-25 controls only, and the DIV text shows "25". These are
        ' separate from the J2501 to J2509 tb2 totals filled in the DIV 1 block.
        If Rd("tb1_DIV") = 25 Then
            DIV25.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000125.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001025.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001125.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001225.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001325.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001425.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001525.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001625.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001725.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001825.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001925.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 26 Then
            DIV26.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000126.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001026.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001126.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001226.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001326.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001426.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001526.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001626.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001726.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001826.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001926.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 27 Then
            DIV27.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000127.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001027.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001127.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001227.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001327.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001427.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001527.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001627.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001727.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001827.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001927.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 28 Then
            DIV28.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000128.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001028.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001128.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001228.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001328.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001428.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001528.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001628.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001728.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001828.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001928.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 29 Then
            DIV29.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000129.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001029.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001129.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001229.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001329.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001429.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001529.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001629.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001729.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001829.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001929.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 30 Then
            DIV30.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000130.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001030.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001130.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001230.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001330.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001430.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001530.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001630.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001730.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001830.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001930.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 31 Then
            DIV31.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000131.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001031.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001131.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001231.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001331.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001431.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001531.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001631.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001731.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001831.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001931.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 32 Then
            DIV32.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000132.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001032.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001132.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001232.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001332.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001432.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001532.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001632.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001732.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001832.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001932.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 33 Then
            DIV33.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000133.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001033.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001133.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001233.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001333.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001433.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001533.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001633.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001733.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001833.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001933.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 34 Then
            DIV34.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000134.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001034.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001134.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001234.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001334.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001434.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001534.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001634.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001734.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001834.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001934.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        If Rd("tb1_DIV") = 35 Then
            DIV35.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000135.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001035.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001135.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001235.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001335.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001435.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001535.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001635.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001735.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001835.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001935.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        ' Row 36 is the highest line. A DIV of 37 or more, or of 0 or less, matches no block, so
        ' the row is skipped on screen and only the session store below runs.
        If Rd("tb1_DIV") = 36 Then
            ' The DIV box for the last line shows "36".
            DIV36.Text = IIf(Not IsDBNull(Rd("tb1_DIV")), String.Format("{0:00}", Rd("tb1_DIV")), "0") '項目
            J000136.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), Rd("tb1_J0001"), "") '項目
            J001036.Text = IIf(Not IsDBNull(Rd("tb1_J0010")), Rd("tb1_J0010"), "") '銘柄
            J001136.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '数量
            J001236.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '簿価
            J001336.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '時価
            J001436.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '基準単価
            J001536.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '回収見込額
            J001636.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '更生漁事業で請求する資産の種類
            J001736.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '権利確定年月日
            J001836.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '株価変動額による損益額
            J001936.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '株価変動額による損益額調整額
        End If

        ' This runs for every row, whatever its DIV, so the session entry is written again each
        ' time. It holds whatever gupdchk has at that point, which is the markers from the last
        ' DIV 1 row read, or the earlier contents if no such row came yet.
        Session.Item("UpdChk") = gupdchk

        '戻り値をセットして終了
        Return True

    End Function

End Class
