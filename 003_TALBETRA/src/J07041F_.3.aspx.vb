' Copies one row of an ODBC result set into the page's controls on each call, picking the set of
' controls by the row's tb1_DIV value from 1 to 36 and filling none of them for any other value.
' Each set shares a two-digit suffix equal to that value, so a row with tb1_DIV 7 lands in DIV07,
' J000107 and J001007 through J001907. Only the row with tb1_DIV 1 also fills the tb2 controls,
' which exist once on the page and carry no suffix, and copies the two UPDCHK values into gupdchk.
' Every call ends by storing gupdchk in Session under "UpdChk", whatever the row's value. The
' reader must already be positioned on a row, so a caller advances it and calls once per row.
Imports System.Data.Odbc

Partial Public Class J07041F画
    Inherits System.Web.UI.Page
    '****************************************************
    '　処理名：画面展開
    '
    '　機能説明：画面に値をセットする
    '　備考　　：
    '　作成日　：
    '****************************************************
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' Each of the 36 blocks below is a separate If rather than ElseIf, so the reader's tb1_DIV
        ' value is fetched and compared again for every block on every call. Because a row has one
        ' value, at most one block runs. The comparison is late-bound between an Object and an
        ' Integer, which needs Option Strict Off. VB converts the operands before comparing, so a
        ' numeric 1.0 matches the same as an integer 1. Block 1 does more than the others: besides
        ' its twelve tb1 fields it fills every tb2 control and the gupdchk slots.
        If Rd("tb1_DIV") = 1 Then
            ' IIf evaluates both value arguments before it chooses one, so String.Format always
            ' runs on the raw column value. For DBNull the format call returns an empty string
            ' without throwing, and IIf then picks the literal instead. The "00" pattern pads to
            ' two digits, so the value 1 in this block is shown as "01".
            DIV01.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            ' A non-null text column is handed over as the raw Object and turned into the Text
            ' string by late-bound conversion. The IIf fallback is what keeps a null from reaching
            ' that conversion, because converting DBNull to String throws an InvalidCastException.
            J000101.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            ' This is the same pass-through as the classification column, with no Trim or format
            ' applied. Any leading or trailing spaces stored in the column reach the page as they
            ' are.
            J001001.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            ' The pattern ###,###,###,##0 prints a whole number with group separators from the
            ' current culture and forces at least one digit. For example, 1234567 becomes
            ' "1,234,567", 0 becomes "0", and a fractional 1234.4 is rounded to "1,234". A number
            ' with more digits than the pattern's twelve placeholders is still printed in full and
            ' grouped the same way.
            J001101.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            ' tb1_J0012 to tb1_J0016, tb1_J0018 and tb1_J0019 all share this whole-number pattern
            ' in every suffix set. Only tb1_J0017 is ever shown with decimals.
            J001201.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            ' A negative value keeps its minus sign ahead of the digits, so -45000 is shown as
            ' "-45,000". The pattern has no separate section for negatives.
            J001301.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001401.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            ' Because this column also uses the whole-number pattern, a stored 105.6 is shown as
            ' "106" with no decimals at all.
            J001501.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001601.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            ' The pattern ##0.0000 gives four fixed decimals, no grouping and at least one integer
            ' digit. So 12.3456789 shows as "12.3457", 0.5 as "0.5000" and 1234.5 as "1234.5000".
            ' The null fallback "0" has none of those decimals, so a null reads "0" while a stored
            ' zero reads "0.0000".
            J001701.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            ' A null here falls back to the text "0", which on screen cannot be told apart from a
            ' stored zero.
            J001801.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001901.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
            ' From here to the end of block 1 the values come from tb2 columns, and they are
            ' filled only when the row's tb1_DIV is 1. The reader must expose those tb2 columns on
            ' that same row for them to show. The rate uses eight fixed decimals, so 0.5 becomes
            ' "0.50000000" and 0.333333333 becomes "0.33333333".
            J0151.Text = IIf(IsDBNull(Rd("tb2_J0151")) = False, String.Format("{0:0.00000000}", Rd("tb2_J0151")), "0") '14:国庫負担金(補助金)率
            ' The J15xx group holds codes 01 to 06, 08 and 09, with no 07. The J25xx group repeats
            ' that same set of codes. The J35xx and J45xx groups also lack 06.
            J1501.Text = IIf(IsDBNull(Rd("tb2_J1501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1501")), "0") '15:国庫負担金(補助金)
            ' Like every tb2 amount, a null here gives "0", and a value such as 4200000 gives
            ' "4,200,000".
            J1502.Text = IIf(IsDBNull(Rd("tb2_J1502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1502")), "0") '16:都道府県負担金(補助金)
            J1503.Text = IIf(IsDBNull(Rd("tb2_J1503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1503")), "0") '17:費用負担金
            J1504.Text = IIf(IsDBNull(Rd("tb2_J1504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1504")), "0") '18:都道府県委託金
            J1505.Text = IIf(IsDBNull(Rd("tb2_J1505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1505")), "0") '19:分担金
            J1506.Text = IIf(IsDBNull(Rd("tb2_J1506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1506")), "0") '20:雑入
            J1508.Text = IIf(IsDBNull(Rd("tb2_J1508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1508")), "0") '21:地方交付税
            ' Each control here is filled from the tb2 column carrying the same code. Adding a
            ' code therefore means adding a control, a column that the reader exposes, and a
            ' matching line in this block.
            J1509.Text = IIf(IsDBNull(Rd("tb2_J1509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1509")), "0") '22:一般財源
            ' The second tb2 group is laid out code for code like the J15xx group and uses the
            ' same grouping pattern, so 98765 shows as "98,765".
            J2501.Text = IIf(IsDBNull(Rd("tb2_J2501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2501")), "0") '24:国庫負担金(補助金)
            J2502.Text = IIf(IsDBNull(Rd("tb2_J2502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2502")), "0") '25:都道府県負担金(補助金)
            J2503.Text = IIf(IsDBNull(Rd("tb2_J2503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2503")), "0") '26:費用負担金
            J2504.Text = IIf(IsDBNull(Rd("tb2_J2504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2504")), "0") '27:都道府県委託金
            J2505.Text = IIf(IsDBNull(Rd("tb2_J2505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2505")), "0") '28:分担金
            J2506.Text = IIf(IsDBNull(Rd("tb2_J2506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2506")), "0") '29:雑入
            J2508.Text = IIf(IsDBNull(Rd("tb2_J2508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2508")), "0") '30:地方交付税
            J2509.Text = IIf(IsDBNull(Rd("tb2_J2509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2509")), "0") '31:一般財源
            ' The third tb2 group holds codes 01 to 05, 08 and 09 only, so no J3506 control is set
            ' anywhere in this method.
            J3501.Text = IIf(IsDBNull(Rd("tb2_J3501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3501")), "0") '33:国庫負担金(補助金)
            J3502.Text = IIf(IsDBNull(Rd("tb2_J3502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3502")), "0") '34:都道府県負担金(補助金)
            J3503.Text = IIf(IsDBNull(Rd("tb2_J3503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3503")), "0") '35:費用負担金
            J3504.Text = IIf(IsDBNull(Rd("tb2_J3504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3504")), "0") '36:都道府県委託金
            J3505.Text = IIf(IsDBNull(Rd("tb2_J3505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3505")), "0") '37:分担金
            J3508.Text = IIf(IsDBNull(Rd("tb2_J3508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3508")), "0") '38:雑入
            J3509.Text = IIf(IsDBNull(Rd("tb2_J3509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3509")), "0") '39:一般財源
            ' The fourth tb2 group holds the same seven codes as the third. Here too a null reads
            ' as "0", the same text a stored zero produces.
            J4501.Text = IIf(IsDBNull(Rd("tb2_J4501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4501")), "0") '41:国庫負担金(補助金)
            J4502.Text = IIf(IsDBNull(Rd("tb2_J4502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4502")), "0") '42:都道府県負担金(補助金)
            J4503.Text = IIf(IsDBNull(Rd("tb2_J4503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4503")), "0") '43:費用負担金
            J4504.Text = IIf(IsDBNull(Rd("tb2_J4504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4504")), "0") '44:都道府県委託金
            J4505.Text = IIf(IsDBNull(Rd("tb2_J4505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4505")), "0") '45:分担金
            J4508.Text = IIf(IsDBNull(Rd("tb2_J4508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4508")), "0") '46:雑入
            J4509.Text = IIf(IsDBNull(Rd("tb2_J4509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4509")), "0") '47:一般財源
            ' gupdchk slot 0 is set to an empty string, and slots 1 and 2 take the UPDCHK values
            ' of the tb1 and tb2 columns of this row. These three writes happen only for the
            ' tb1_DIV 1 row. A call for any other row leaves whatever gupdchk already held.
            gupdchk(0) = ""
            gupdchk(1) = Rd("tb1_UPDCHK")
            ' Both tokens are read from the same reader row, so slots 1 and 2 always come from the
            ' one record that had tb1_DIV 1.
            gupdchk(2) = Rd("tb2_UPDCHK")
        End If
        ' Rows with tb1_DIV 2 fill the controls ending in 02, and the value shows as "02" in
        ' DIV02. From here on each block sets only the twelve tb1 fields. The tb2 controls and
        ' gupdchk therefore keep what the DIV 1 row wrote, or their earlier contents if that row
        ' has not been read.
        If Rd("tb1_DIV") = 2 Then
            DIV02.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000102.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001002.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001102.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001202.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001302.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001402.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001502.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001602.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001702.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001802.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001902.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 03. A current-year value of 1500000 in tb1_J0011 shows in J001103 as
        ' "1,500,000", and a null there shows as "0".
        If Rd("tb1_DIV") = 3 Then
            DIV03.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000103.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001003.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001103.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001203.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001303.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001403.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001503.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001603.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001703.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001803.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001903.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 04. A stored -300 in tb1_J0013 keeps its sign and shows as "-300" in
        ' J001304.
        If Rd("tb1_DIV") = 4 Then
            DIV04.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000104.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001004.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001104.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001204.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001304.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001404.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001504.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001604.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001704.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001804.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001904.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 05. A tb1_J0017 value of 3.14159 shows in J001705 as "3.1416",
        ' rounded at the fourth decimal.
        If Rd("tb1_DIV") = 5 Then
            DIV05.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000105.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001005.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001105.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001205.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001305.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001405.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001505.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001605.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001705.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001805.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001905.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 06. A null item name in tb1_J0010 leaves J001006 empty rather than
        ' showing "0", because the two text columns fall back to an empty string while the amounts
        ' fall back to "0".
        If Rd("tb1_DIV") = 6 Then
            DIV06.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000106.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001006.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001106.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001206.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001306.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001406.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001506.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001606.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001706.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001806.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001906.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 07. DIV07 receives "07" because the "00" pattern pads a single digit
        ' with a leading zero.
        If Rd("tb1_DIV") = 7 Then
            DIV07.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000107.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001007.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001107.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001207.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001307.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001407.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001507.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001607.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001707.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001807.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001907.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 08. A value of 999 in tb1_J0012 needs no separator and shows as "999"
        ' in J001208.
        If Rd("tb1_DIV") = 8 Then
            DIV08.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000108.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001008.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001108.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001208.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001308.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001408.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001508.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001608.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001708.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001808.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001908.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 09. This is the last set whose value has one digit, so DIV09 still
        ' relies on the zero padding to read "09".
        If Rd("tb1_DIV") = 9 Then
            DIV09.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000109.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001009.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001109.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001209.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001309.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001409.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001509.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001609.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001709.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001809.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001909.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 10. From here on the values already have two digits, so DIV10 gets
        ' "10" and the padding adds nothing.
        If Rd("tb1_DIV") = 10 Then
            DIV10.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000110.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001010.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001110.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001210.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001310.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001410.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001510.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001610.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001710.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001810.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001910.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 11. A fractional 2500.6 in tb1_J0016 is rounded to the whole number
        ' "2,501" in J001611.
        If Rd("tb1_DIV") = 11 Then
            DIV11.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000111.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001011.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001111.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001211.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001311.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001411.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001511.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001611.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001711.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001811.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001911.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 12. A null in tb1_J0018 shows as "0" in J001812, the same text a
        ' stored zero produces.
        If Rd("tb1_DIV") = 12 Then
            DIV12.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000112.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001012.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001112.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001212.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001312.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001412.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001512.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001612.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001712.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001812.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001912.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 13. These are written only when a row's value is exactly 13. If no
        ' such row is read, these controls keep whatever text the page already held for them on
        ' this request.
        If Rd("tb1_DIV") = 13 Then
            DIV13.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000113.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001013.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001113.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001213.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001313.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001413.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001513.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001613.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001713.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001813.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001913.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 14. A tb1_J0017 value of 100 shows as "100.0000" in J001714, and its
        ' integer part is never grouped.
        If Rd("tb1_DIV") = 14 Then
            DIV14.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000114.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001014.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001114.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001214.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001314.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001414.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001514.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001614.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001714.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001814.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001914.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 15. An amount of 1000 in tb1_J0019 shows as "1,000" in J001915. The
        ' commas in the pattern decide where groups fall, and the current culture supplies the
        ' separator character.
        If Rd("tb1_DIV") = 15 Then
            DIV15.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000115.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001015.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001115.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001215.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001315.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001415.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001515.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001615.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001715.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001815.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001915.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 16. Two rows that both carry tb1_DIV 16 land in this same set when
        ' read in turn. The later call overwrites every control the earlier one set.
        If Rd("tb1_DIV") = 16 Then
            DIV16.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000116.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001016.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001116.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001216.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001316.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001416.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001516.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001616.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001716.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001816.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001916.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 17. A stored 0.4 in tb1_J0014 rounds down to "0" in J001417, which is
        ' the same text a null gives.
        If Rd("tb1_DIV") = 17 Then
            DIV17.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000117.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001017.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001117.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001217.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001317.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001417.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001517.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001617.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001717.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001817.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001917.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 18. A stored 12345678 in tb1_J0013 shows as "12,345,678" in J001318.
        If Rd("tb1_DIV") = 18 Then
            DIV18.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000118.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001018.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001118.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001218.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001318.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001418.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001518.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001618.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001718.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001818.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001918.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 19. The classification in tb1_J0001 reaches J000119 unformatted, in
        ' whatever form the late-bound String conversion gives for the column's type.
        If Rd("tb1_DIV") = 19 Then
            DIV19.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000119.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001019.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001119.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001219.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001319.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001419.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001519.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001619.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001719.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001819.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001919.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 20. A negative tb1_J0017 such as -0.25 shows as "-0.2500" in J001720.
        If Rd("tb1_DIV") = 20 Then
            DIV20.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000120.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001020.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001120.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001220.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001320.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001420.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001520.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001620.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001720.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001820.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001920.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 21. Because the comparison converts numerically, a tb1_DIV stored as
        ' 21.0 still selects this set, and DIV21 shows "21".
        If Rd("tb1_DIV") = 21 Then
            DIV21.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000121.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001021.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001121.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001221.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001321.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001421.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001521.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001621.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001721.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001821.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001921.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 22. Every control in this set is given text even when its column is
        ' null. Once a tb1_DIV 22 row is read, no control here is left with text from an earlier
        ' request.
        If Rd("tb1_DIV") = 22 Then
            DIV22.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000122.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001022.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001122.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001222.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001322.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001422.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001522.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001622.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001722.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001822.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001922.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 23. An amount of 7 in tb1_J0011 shows simply as "7", because only the
        ' final 0 placeholder forces a digit.
        If Rd("tb1_DIV") = 23 Then
            DIV23.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000123.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001023.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001123.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001223.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001323.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001423.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001523.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001623.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001723.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001823.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001923.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 24. tb1_J0015 also uses the whole-number pattern, so a stored 98.7
        ' shows as "99" in J001524.
        If Rd("tb1_DIV") = 24 Then
            DIV24.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000124.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001024.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001124.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001224.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001324.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001424.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001524.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001624.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001724.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001824.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001924.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 25. tb1_J0016 is treated the same way, so a stored 101.25 shows as
        ' "101" in J001625.
        If Rd("tb1_DIV") = 25 Then
            DIV25.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000125.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001025.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001125.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001225.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001325.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001425.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001525.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001625.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001725.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001825.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001925.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 26. Values are read by column name, so the reader must expose each
        ' tb1_ column under exactly these names. An absent name makes the indexer throw
        ' IndexOutOfRangeException, and the controls set before it on this row keep their new
        ' text.
        If Rd("tb1_DIV") = 26 Then
            DIV26.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000126.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001026.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001126.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001226.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001326.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001426.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001526.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001626.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001726.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001826.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001926.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 27. A stored 123456789012 in tb1_J0012 fills every one of the
        ' pattern's twelve placeholders and shows as "123,456,789,012".
        If Rd("tb1_DIV") = 27 Then
            DIV27.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000127.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001027.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001127.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001227.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001327.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001427.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001527.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001627.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001727.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001827.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001927.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 28. A stored 1234567890123 in tb1_J0018 has one digit more than the
        ' pattern's placeholders and still prints in full as "1,234,567,890,123".
        If Rd("tb1_DIV") = 28 Then
            DIV28.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000128.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001028.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001128.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001228.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001328.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001428.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001528.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001628.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001728.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001828.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001928.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 29. A tb1_J0017 value of 0.00004 rounds away at the fourth decimal to
        ' "0.0000", while 0.00006 gives "0.0001".
        If Rd("tb1_DIV") = 29 Then
            DIV29.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000129.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001029.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001129.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001229.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001329.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001429.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001529.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001629.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001729.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001829.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001929.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 30. A row with all columns null shows empty text in the two label
        ' controls and "0" in every amount control, including the "0" fallback in J001730.
        If Rd("tb1_DIV") = 30 Then
            DIV30.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000130.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001030.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001130.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001230.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001330.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001430.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001530.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001630.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001730.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001830.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001930.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 31. A value of -1 in tb1_J0019 shows as "-1" in J001931, with the
        ' minus sign placed before the single forced digit.
        If Rd("tb1_DIV") = 31 Then
            DIV31.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000131.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001031.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001131.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001231.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001331.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001431.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001531.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001631.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001731.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001831.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001931.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 32. Like every block from 2 upward, this one never writes gupdchk, so
        ' reading this row leaves the UPDCHK slots exactly as they were.
        If Rd("tb1_DIV") = 32 Then
            DIV32.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000132.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001032.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001132.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001232.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001332.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001432.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001532.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001632.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001732.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001832.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001932.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 33. An amount of 5000000 in tb1_J0011 shows as "5,000,000" in
        ' J001133.
        If Rd("tb1_DIV") = 33 Then
            DIV33.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000133.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001033.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001133.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001233.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001333.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001433.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001533.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001633.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001733.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001833.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001933.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 34. A stored 250.49 in tb1_J0012 rounds to "250" in J001234.
        If Rd("tb1_DIV") = 34 Then
            DIV34.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000134.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001034.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001134.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001234.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001334.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001434.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001534.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001634.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001734.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001834.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001934.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 35. J000135 and J001035 take whatever string the text columns hold,
        ' with no length limit applied by this method.
        If Rd("tb1_DIV") = 35 Then
            DIV35.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000135.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001035.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001135.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001235.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001335.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001435.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001535.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001635.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001735.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001835.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001935.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If
        ' Controls ending in 36, the highest suffix handled here. A row with tb1_DIV 0, 37 or any
        ' other value outside 1 to 36 matches no block. Its fields appear nowhere, and only the
        ' session write below runs.
        If Rd("tb1_DIV") = 36 Then
            DIV36.Text = IIf(IsDBNull(Rd("tb1_DIV")) = False, String.Format("{0:00}", Rd("tb1_DIV")), "0") '1:基本分類
            J000136.Text = IIf(IsDBNull(Rd("tb1_J0001")) = False, Rd("tb1_J0001"), "") '2:分類
            J001036.Text = IIf(IsDBNull(Rd("tb1_J0010")) = False, Rd("tb1_J0010"), "") '3:項目名
            J001136.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") '4:当年度
            J001236.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") '5:前年度（累計）
            J001336.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") '6:増減
            J001436.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0") '7:前年度（実績）11年数値
            J001536.Text = IIf(IsDBNull(Rd("tb1_J0015")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0") '8:対前年度比1（累計）
            J001636.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") '9:対前年度比2（実績）
            J001736.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:##0.0000}", Rd("tb1_J0017")), "0") '10:構成比
            J001836.Text = IIf(IsDBNull(Rd("tb1_J0018")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0") '11:参事会補正予算
            J001936.Text = IIf(IsDBNull(Rd("tb1_J0019")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0") '12:議会補正予算
        End If

        ' This write runs on every call, whatever the row's tb1_DIV, so Session("UpdChk") is
        ' refreshed from gupdchk each time. After the DIV 1 row has been read, later calls keep
        ' storing the tokens captured from that row. Before it is read, the entry receives
        ' whatever gupdchk held on entry.
        Session("UpdChk") = gupdchk
        ' This is the only return, so the result is always True. A row-less reader, an absent
        ' column or a failed conversion leaves the method through an exception instead. In that
        ' case the controls already set keep their new text and the session write is skipped.
        Return True

    End Function

End Class
