' Fills the page's display controls from one database row read through an ODBC data reader:
' columns prefixed tb1_ feed the first two blocks of controls, and columns prefixed tb2_ feed the
' later blocks and the J1191 to J5191 fields. Each amount is shown with comma grouping, each ratio
' with four decimal places and each text column as read. A null becomes "0" for numeric fields or
' an empty string for text fields. The period captions are built from gﾈﾝﾄﾞ through cm.GetWareki,
' and the 割合区分 labels are derived from text already placed in the J2001xx controls, so those
' assignments must run first. Last, the row's two update-check values go into an array kept in
' session state under "UpdChk".
Partial Public Class J06011画
    Inherits System.Web.UI.Page

    '******************************************************************************
    '処理名：画面項目設定
    '関数名：Gamen_Set
    '
    '<<返り値>>
    '   画面項目設定
    '機能：　
    '　　　　画面編集集計データを該当NOの該当項目へ設定（仮決定を省く）
    '   
    '************************************************************************************************
    Private Function Gamen_Set(ByVal Rd As Odbc.OdbcDataReader) As Boolean

        'Start 項目数増加 2023/06/20
        ' 収入　1行目　事業区分（視力障害）
        J1021.Text = IIf(IsDBNull(Rd("tb1_J1021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1021")), "0")
        ' Gamen_Set expects the caller to have already placed Rd on a row; it reads columns by
        ' name and never advances the reader, and a column name the query does not return raises
        ' an exception. Each statement follows one pattern: IsDBNull tests the column, a non-null
        ' value is formatted, and a null gives a fixed fallback. Because IIf is an ordinary
        ' function, both branches are evaluated before the choice is made, so the format call runs
        ' even for a null column; only the chosen result reaches the control.
        J1031.Text = IIf(IsDBNull(Rd("tb1_J1031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1031")), "0")
        ' 収入　1行目　事業区分（聴覚障害）
        J104001.Text = IIf(IsDBNull(Rd("tb1_J104001")) = False, Rd("tb1_J104001"), "")
        ' Each 聴覚障害 row n is built from four tb1_ columns with the two-digit suffix n: J10400n is
        ' text copied as read, with an empty string for null, J10410n and J10450n are amounts, and
        ' J10440n is a ratio. Rows 1 to 9 repeat this shape, so a new row needs four controls plus
        ' four matching columns in the reader.
        J104101.Text = IIf(IsDBNull(Rd("tb1_J104101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104101")), "0")
        ' The ratio pattern "##0.0000" always prints four decimals and at least one integer digit:
        ' 0.5 becomes "0.5000" and 12.34567 is rounded to "12.3457". A null falls back to the
        ' plain "0" shared with the amount fields, not "0.0000".
        J104401.Text = IIf(IsDBNull(Rd("tb1_J104401")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104401")), "0")
        ' The amount pattern "###,###,###,##0" groups digits in threes and keeps one digit for
        ' zero: 1234567 gives "1,234,567" under a culture that groups with commas, 0 gives "0",
        ' and -5000 gives "-5,000".
        J104501.Text = IIf(IsDBNull(Rd("tb1_J104501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104501")), "0")
        ' 収入　2行目　事業区分（聴覚障害）
        J104002.Text = IIf(IsDBNull(Rd("tb1_J104002")) = False, Rd("tb1_J104002"), "")
        J104102.Text = IIf(IsDBNull(Rd("tb1_J104102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104102")), "0")
        J104402.Text = IIf(IsDBNull(Rd("tb1_J104402")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104402")), "0")
        J104502.Text = IIf(IsDBNull(Rd("tb1_J104502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104502")), "0")
        ' 収入　3行目　事業区分（聴覚障害）
        J104003.Text = IIf(IsDBNull(Rd("tb1_J104003")) = False, Rd("tb1_J104003"), "")
        J104103.Text = IIf(IsDBNull(Rd("tb1_J104103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104103")), "0")
        J104403.Text = IIf(IsDBNull(Rd("tb1_J104403")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104403")), "0")
        J104503.Text = IIf(IsDBNull(Rd("tb1_J104503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104503")), "0")
        ' 収入　4行目　事業区分（聴覚障害）
        J104004.Text = IIf(IsDBNull(Rd("tb1_J104004")) = False, Rd("tb1_J104004"), "")
        J104104.Text = IIf(IsDBNull(Rd("tb1_J104104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104104")), "0")
        J104404.Text = IIf(IsDBNull(Rd("tb1_J104404")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104404")), "0")
        J104504.Text = IIf(IsDBNull(Rd("tb1_J104504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104504")), "0")
        ' 収入　5行目　事業区分（聴覚障害）
        J104005.Text = IIf(IsDBNull(Rd("tb1_J104005")) = False, Rd("tb1_J104005"), "")
        J104105.Text = IIf(IsDBNull(Rd("tb1_J104105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104105")), "0")
        J104405.Text = IIf(IsDBNull(Rd("tb1_J104405")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104405")), "0")
        J104505.Text = IIf(IsDBNull(Rd("tb1_J104505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104505")), "0")
        ' 収入　6行目　事業区分（聴覚障害）
        J104006.Text = IIf(IsDBNull(Rd("tb1_J104006")) = False, Rd("tb1_J104006"), "")
        J104106.Text = IIf(IsDBNull(Rd("tb1_J104106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104106")), "0")
        J104406.Text = IIf(IsDBNull(Rd("tb1_J104406")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104406")), "0")
        J104506.Text = IIf(IsDBNull(Rd("tb1_J104506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104506")), "0")
        ' 収入　7行目　事業区分（聴覚障害）
        J104007.Text = IIf(IsDBNull(Rd("tb1_J104007")) = False, Rd("tb1_J104007"), "")
        J104107.Text = IIf(IsDBNull(Rd("tb1_J104107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104107")), "0")
        J104407.Text = IIf(IsDBNull(Rd("tb1_J104407")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104407")), "0")
        J104507.Text = IIf(IsDBNull(Rd("tb1_J104507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104507")), "0")
        ' 収入　8行目　事業区分（聴覚障害）
        J104008.Text = IIf(IsDBNull(Rd("tb1_J104008")) = False, Rd("tb1_J104008"), "")
        J104108.Text = IIf(IsDBNull(Rd("tb1_J104108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104108")), "0")
        J104408.Text = IIf(IsDBNull(Rd("tb1_J104408")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104408")), "0")
        J104508.Text = IIf(IsDBNull(Rd("tb1_J104508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104508")), "0")
        ' 収入　9行目　事業区分（聴覚障害）
        J104009.Text = IIf(IsDBNull(Rd("tb1_J104009")) = False, Rd("tb1_J104009"), "")
        J104109.Text = IIf(IsDBNull(Rd("tb1_J104109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104109")), "0")
        J104409.Text = IIf(IsDBNull(Rd("tb1_J104409")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104409")), "0")
        J104509.Text = IIf(IsDBNull(Rd("tb1_J104509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104509")), "0")

        ' 収入　10行目　事業区分（合計）
        J1201.Text = IIf(IsDBNull(Rd("tb1_J1201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1201")), "0")
        ' The 合計 row values are read from the row as stored; nothing in this method adds up the
        ' detail rows above, so the totals shown are exactly what the query returned.
        J1205.Text = IIf(IsDBNull(Rd("tb1_J1205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1205")), "0")
        J1211.Text = IIf(IsDBNull(Rd("tb1_J1211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1211")), "0")
        J1215.Text = IIf(IsDBNull(Rd("tb1_J1215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1215")), "0")
        ' End 項目数増加 2023/06/20

        '収入 事業区分（視力障害）
        J2021.Text = IIf(IsDBNull(Rd("tb1_J2021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0")
        ' This second block still reads tb1_ columns. The tb2_ prefix only begins with the third
        ' block.
        J2031.Text = IIf(IsDBNull(Rd("tb1_J2031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2031")), "0")
        '1行目  事業区分（聴覚障害）
        J204001.Text = IIf(IsDBNull(Rd("tb1_J204001")) = False, Rd("tb1_J204001"), "")
        J204101.Text = IIf(IsDBNull(Rd("tb1_J204101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")
        ' J2001xx is the one extra column per row that only this block has. It is copied as raw
        ' text because its Text is later passed to cm.割合区分表示 to fill the matching 割合区分 label.
        J200101.Text = IIf(IsDBNull(Rd("tb1_J200101")) = False, Rd("tb1_J200101"), "")
        ' The ratio and amount columns in this block use the same patterns and null fallbacks as
        ' the first block, so the same worked values apply: 0.5 shows as "0.5000" and 1234567 as
        ' "1,234,567".
        J204401.Text = IIf(IsDBNull(Rd("tb1_J204401")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
        J204501.Text = IIf(IsDBNull(Rd("tb1_J204501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")
        '2行目  事業区分（聴覚障害）
        J204002.Text = IIf(IsDBNull(Rd("tb1_J204002")) = False, Rd("tb1_J204002"), "")
        J204102.Text = IIf(IsDBNull(Rd("tb1_J204102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")
        J200102.Text = IIf(IsDBNull(Rd("tb1_J200102")) = False, Rd("tb1_J200102"), "")
        J204402.Text = IIf(IsDBNull(Rd("tb1_J204402")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")
        J204502.Text = IIf(IsDBNull(Rd("tb1_J204502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")
        '3行目  事業区分（聴覚障害）
        J204003.Text = IIf(IsDBNull(Rd("tb1_J204003")) = False, Rd("tb1_J204003"), "")
        J204103.Text = IIf(IsDBNull(Rd("tb1_J204103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")
        J200103.Text = IIf(IsDBNull(Rd("tb1_J200103")) = False, Rd("tb1_J200103"), "")
        J204403.Text = IIf(IsDBNull(Rd("tb1_J204403")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")
        J204503.Text = IIf(IsDBNull(Rd("tb1_J204503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")
        '4行目  事業区分（聴覚障害）
        J204004.Text = IIf(IsDBNull(Rd("tb1_J204004")) = False, Rd("tb1_J204004"), "")
        J204104.Text = IIf(IsDBNull(Rd("tb1_J204104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")
        J200104.Text = IIf(IsDBNull(Rd("tb1_J200104")) = False, Rd("tb1_J200104"), "")
        J204404.Text = IIf(IsDBNull(Rd("tb1_J204404")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")
        J204504.Text = IIf(IsDBNull(Rd("tb1_J204504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")
        '5行目  事業区分（聴覚障害）
        J204005.Text = IIf(IsDBNull(Rd("tb1_J204005")) = False, Rd("tb1_J204005"), "")
        J204105.Text = IIf(IsDBNull(Rd("tb1_J204105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")
        J200105.Text = IIf(IsDBNull(Rd("tb1_J200105")) = False, Rd("tb1_J200105"), "")
        J204405.Text = IIf(IsDBNull(Rd("tb1_J204405")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")
        J204505.Text = IIf(IsDBNull(Rd("tb1_J204505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")
        '6行目  事業区分（聴覚障害）
        J204006.Text = IIf(IsDBNull(Rd("tb1_J204006")) = False, Rd("tb1_J204006"), "")
        J204106.Text = IIf(IsDBNull(Rd("tb1_J204106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")
        J200106.Text = IIf(IsDBNull(Rd("tb1_J200106")) = False, Rd("tb1_J200106"), "")
        J204406.Text = IIf(IsDBNull(Rd("tb1_J204406")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")
        J204506.Text = IIf(IsDBNull(Rd("tb1_J204506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")
        '7行目  事業区分（聴覚障害）
        J204007.Text = IIf(IsDBNull(Rd("tb1_J204007")) = False, Rd("tb1_J204007"), "")
        J204107.Text = IIf(IsDBNull(Rd("tb1_J204107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")
        J200107.Text = IIf(IsDBNull(Rd("tb1_J200107")) = False, Rd("tb1_J200107"), "")
        J204407.Text = IIf(IsDBNull(Rd("tb1_J204407")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")
        J204507.Text = IIf(IsDBNull(Rd("tb1_J204507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")
        '8行目  事業区分（聴覚障害）
        J204008.Text = IIf(IsDBNull(Rd("tb1_J204008")) = False, Rd("tb1_J204008"), "")
        J204108.Text = IIf(IsDBNull(Rd("tb1_J204108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204108")), "0")
        J200108.Text = IIf(IsDBNull(Rd("tb1_J200108")) = False, Rd("tb1_J200108"), "")
        J204408.Text = IIf(IsDBNull(Rd("tb1_J204408")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204408")), "0")
        J204508.Text = IIf(IsDBNull(Rd("tb1_J204508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204508")), "0")
        '9行目  事業区分（聴覚障害）
        J204009.Text = IIf(IsDBNull(Rd("tb1_J204009")) = False, Rd("tb1_J204009"), "")
        J204109.Text = IIf(IsDBNull(Rd("tb1_J204109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204109")), "0")
        J200109.Text = IIf(IsDBNull(Rd("tb1_J200109")) = False, Rd("tb1_J200109"), "")
        J204409.Text = IIf(IsDBNull(Rd("tb1_J204409")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204409")), "0")
        J204509.Text = IIf(IsDBNull(Rd("tb1_J204509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204509")), "0")
        '10行目  事業区分（合計）
        J2201.Text = IIf(IsDBNull(Rd("tb1_J2201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        ' Like the first block's total row, these four totals come straight from tb1_ columns and
        ' are not recomputed from rows 1 to 9.
        J2205.Text = IIf(IsDBNull(Rd("tb1_J2205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")
        J2211.Text = IIf(IsDBNull(Rd("tb1_J2211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2211")), "0")
        J2215.Text = IIf(IsDBNull(Rd("tb1_J2215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2215")), "0")

        '支出　事業区分（視力障害）
        J3021.Text = IIf(IsDBNull(Rd("tb2_J3021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3021")), "0")
        ' From here on, every column name carries the tb2_ prefix, so the values come from the
        ' second set of columns in the same reader row. The 支出 blocks have 7 detail rows before
        ' their totals, not 9.
        J3031.Text = IIf(IsDBNull(Rd("tb2_J3031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3031")), "0")
        '1行目　事業区分（聴覚障害）
        J304001.Text = IIf(IsDBNull(Rd("tb2_J304001")) = False, Rd("tb2_J304001"), "")
        ' Rows in this block have no J3001xx text column, so no 割合区分 label depends on them.
        J304101.Text = IIf(IsDBNull(Rd("tb2_J304101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304101")), "0")
        ' The ratio here shares the four-decimal pattern; a null still shows "0", so a zero ratio
        ' and a missing ratio can look different ("0.0000" versus "0").
        J304401.Text = IIf(IsDBNull(Rd("tb2_J304401")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304401")), "0")
        J304501.Text = IIf(IsDBNull(Rd("tb2_J304501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304501")), "0")
        '2行目　事業区分（聴覚障害）
        J304002.Text = IIf(IsDBNull(Rd("tb2_J304002")) = False, Rd("tb2_J304002"), "")
        J304102.Text = IIf(IsDBNull(Rd("tb2_J304102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304102")), "0")
        J304402.Text = IIf(IsDBNull(Rd("tb2_J304402")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304402")), "0")
        J304502.Text = IIf(IsDBNull(Rd("tb2_J304502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304502")), "0")
        '3行目　事業区分（聴覚障害）
        J304003.Text = IIf(IsDBNull(Rd("tb2_J304003")) = False, Rd("tb2_J304003"), "")
        J304103.Text = IIf(IsDBNull(Rd("tb2_J304103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304103")), "0")
        J304403.Text = IIf(IsDBNull(Rd("tb2_J304403")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304403")), "0")
        J304503.Text = IIf(IsDBNull(Rd("tb2_J304503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304503")), "0")
        '4行目　事業区分（聴覚障害）
        J304004.Text = IIf(IsDBNull(Rd("tb2_J304004")) = False, Rd("tb2_J304004"), "")
        J304104.Text = IIf(IsDBNull(Rd("tb2_J304104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304104")), "0")
        J304404.Text = IIf(IsDBNull(Rd("tb2_J304404")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304404")), "0")
        J304504.Text = IIf(IsDBNull(Rd("tb2_J304504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304504")), "0")
        '5行目　事業区分（聴覚障害）
        J304005.Text = IIf(IsDBNull(Rd("tb2_J304005")) = False, Rd("tb2_J304005"), "")
        J304105.Text = IIf(IsDBNull(Rd("tb2_J304105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304105")), "0")
        J304405.Text = IIf(IsDBNull(Rd("tb2_J304405")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304405")), "0")
        J304505.Text = IIf(IsDBNull(Rd("tb2_J304505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304505")), "0")
        '6行目　事業区分（聴覚障害）
        J304006.Text = IIf(IsDBNull(Rd("tb2_J304006")) = False, Rd("tb2_J304006"), "")
        J304106.Text = IIf(IsDBNull(Rd("tb2_J304106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304106")), "0")
        J304406.Text = IIf(IsDBNull(Rd("tb2_J304406")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304406")), "0")
        J304506.Text = IIf(IsDBNull(Rd("tb2_J304506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304506")), "0")
        '7行目　事業区分（聴覚障害）
        J304007.Text = IIf(IsDBNull(Rd("tb2_J304007")) = False, Rd("tb2_J304007"), "")
        J304107.Text = IIf(IsDBNull(Rd("tb2_J304107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304107")), "0")
        J304407.Text = IIf(IsDBNull(Rd("tb2_J304407")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304407")), "0")
        J304507.Text = IIf(IsDBNull(Rd("tb2_J304507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304507")), "0")
        '8行目　事業区分（合計）
        J3201.Text = IIf(IsDBNull(Rd("tb2_J3201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3201")), "0")
        J3205.Text = IIf(IsDBNull(Rd("tb2_J3205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3205")), "0")
        J3211.Text = IIf(IsDBNull(Rd("tb2_J3211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3211")), "0")
        J3215.Text = IIf(IsDBNull(Rd("tb2_J3215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3215")), "0")

        ' The fourth block mirrors the third row for row: two amounts, seven detail rows with one
        ' text, two amount and one ratio column each, and a four-column total row.
        J4021.Text = IIf(IsDBNull(Rd("tb2_J4021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4021")), "0")
        J4031.Text = IIf(IsDBNull(Rd("tb2_J4031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4031")), "0")
        '1行目　事業区分（聴覚障害）
        J404001.Text = IIf(IsDBNull(Rd("tb2_J404001")) = False, Rd("tb2_J404001"), "")
        ' The detail rows pair control J4041xx with column tb2_J4041xx. Renaming either side
        ' breaks the pairing: a wrong column name raises an exception, and a wrong control name
        ' stops the page from compiling.
        J404101.Text = IIf(IsDBNull(Rd("tb2_J404101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404101")), "0")
        J404401.Text = IIf(IsDBNull(Rd("tb2_J404401")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404401")), "0")
        J404501.Text = IIf(IsDBNull(Rd("tb2_J404501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404501")), "0")
        '2行目　事業区分（聴覚障害）
        J404002.Text = IIf(IsDBNull(Rd("tb2_J404002")) = False, Rd("tb2_J404002"), "")
        J404102.Text = IIf(IsDBNull(Rd("tb2_J404102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404102")), "0")
        J404402.Text = IIf(IsDBNull(Rd("tb2_J404402")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404402")), "0")
        J404502.Text = IIf(IsDBNull(Rd("tb2_J404502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404502")), "0")
        '3行目　事業区分（聴覚障害）
        J404003.Text = IIf(IsDBNull(Rd("tb2_J404003")) = False, Rd("tb2_J404003"), "")
        J404103.Text = IIf(IsDBNull(Rd("tb2_J404103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404103")), "0")
        J404403.Text = IIf(IsDBNull(Rd("tb2_J404403")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404403")), "0")
        J404503.Text = IIf(IsDBNull(Rd("tb2_J404503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404503")), "0")
        '4行目　事業区分（聴覚障害）
        J404004.Text = IIf(IsDBNull(Rd("tb2_J404004")) = False, Rd("tb2_J404004"), "")
        J404104.Text = IIf(IsDBNull(Rd("tb2_J404104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404104")), "0")
        J404404.Text = IIf(IsDBNull(Rd("tb2_J404404")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404404")), "0")
        J404504.Text = IIf(IsDBNull(Rd("tb2_J404504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404504")), "0")
        '5行目　事業区分（聴覚障害）
        J404005.Text = IIf(IsDBNull(Rd("tb2_J404005")) = False, Rd("tb2_J404005"), "")
        J404105.Text = IIf(IsDBNull(Rd("tb2_J404105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404105")), "0")
        J404405.Text = IIf(IsDBNull(Rd("tb2_J404405")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404405")), "0")
        J404505.Text = IIf(IsDBNull(Rd("tb2_J404505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404505")), "0")
        '6行目　事業区分（聴覚障害）
        J404006.Text = IIf(IsDBNull(Rd("tb2_J404006")) = False, Rd("tb2_J404006"), "")
        J404106.Text = IIf(IsDBNull(Rd("tb2_J404106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404106")), "0")
        J404406.Text = IIf(IsDBNull(Rd("tb2_J404406")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404406")), "0")
        J404506.Text = IIf(IsDBNull(Rd("tb2_J404506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404506")), "0")
        '7行目　事業区分（聴覚障害）
        J404007.Text = IIf(IsDBNull(Rd("tb2_J404007")) = False, Rd("tb2_J404007"), "")
        J404107.Text = IIf(IsDBNull(Rd("tb2_J404107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404107")), "0")
        J404407.Text = IIf(IsDBNull(Rd("tb2_J404407")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404407")), "0")
        J404507.Text = IIf(IsDBNull(Rd("tb2_J404507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404507")), "0")
        '8行目　事業区分（合計）
        J4201.Text = IIf(IsDBNull(Rd("tb2_J4201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4201")), "0")
        J4205.Text = IIf(IsDBNull(Rd("tb2_J4205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4205")), "0")
        J4211.Text = IIf(IsDBNull(Rd("tb2_J4211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4211")), "0")
        J4215.Text = IIf(IsDBNull(Rd("tb2_J4215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4215")), "0")
        '8行目　事業区分（合計）
        J5211.Text = IIf(IsDBNull(Rd("tb2_J5211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5211")), "0")
        ' J5211, J5215 and J5191 are the only J5 fields this method fills; the J5 block has no
        ' detail rows here.
        J5215.Text = IIf(IsDBNull(Rd("tb2_J5215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5215")), "0")

        ' All five J?191 fields are read from tb2_ columns, including J1191 and J2191, whose other
        ' fields come from tb1_.
        J1191.Text = IIf(IsDBNull(Rd("tb2_J1191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1191")), "0")
        J2191.Text = IIf(IsDBNull(Rd("tb2_J2191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2191")), "0")
        J3191.Text = IIf(IsDBNull(Rd("tb2_J3191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3191")), "0")
        J4191.Text = IIf(IsDBNull(Rd("tb2_J4191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4191")), "0")
        J5191.Text = IIf(IsDBNull(Rd("tb2_J5191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5191")), "0")


        ' gﾈﾝﾄﾞ is turned into an eight-digit yyyyMMdd string before it is passed to cm.GetWareki,
        ' and the month wording is appended to the text that call returns.
        Text002.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月から"
        ' Text003 uses the same year as the start caption with a fixed 4月 1日 suffix, so gﾈﾝﾄﾞ's
        ' own month and day do not show up in this caption.
        Text003.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 4月 1日"
        ' DateAdd with "yyyy" moves gﾈﾝﾄﾞ forward one calendar year, so the period runs from March
        ' of gﾈﾝﾄﾞ's year to February of the next. For example, with gﾈﾝﾄﾞ in 2023, Text002 is
        ' built from a 2023 date and Text004 from a 2024 date. A 29 February input becomes 28
        ' February after the shift.
        Text004.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月まで"
        ' Text001 and Text006 carry the same start and end text as Text002 and Text004, built by
        ' the same calls.
        Text001.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年 3月から"
        Text006.Text = cm.GetWareki(DateAdd("yyyy", 1, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) & "年 2月まで"
        ' Text005 takes no value from data: it is a fixed blank date of full-width spaces with the
        ' 年, 月 and 日 markers. The 割合区分 assignments below read J200101 to J200109's Text, so they
        ' depend on the earlier assignments in this method. Moved above them, they would see
        ' whatever text those controls held before this call.
        Text005.Text = "　　" & "年　" & "月　" & "日"

        ' 割合区分
        割合区分01.Text = cm.割合区分表示(J200101.Text)
        割合区分02.Text = cm.割合区分表示(J200102.Text)
        割合区分03.Text = cm.割合区分表示(J200103.Text)
        割合区分04.Text = cm.割合区分表示(J200104.Text)
        割合区分05.Text = cm.割合区分表示(J200105.Text)
        割合区分06.Text = cm.割合区分表示(J200106.Text)
        割合区分07.Text = cm.割合区分表示(J200107.Text)
        割合区分08.Text = cm.割合区分表示(J200108.Text)
        割合区分09.Text = cm.割合区分表示(J200109.Text)

        ' The update-check array is filled on each call, so Session ends up with the values from
        ' the row just displayed; element 0 is always an empty string here.
        gupdchk(0) = ""
        ' Unlike the display fields, the two update-check columns are read without an IsDBNull
        ' test or formatting, so the array receives the reader's value as returned.
        gupdchk(1) = Rd("tb1_UPDCHK") '2017/05/30　途中から復元(1算目)
        ' Element 2 pairs with the tb2_ columns, just as element 1 pairs with tb1_; the index
        ' order has to stay in step with any code that reads this array back from Session.
        gupdchk(2) = Rd("tb2_UPDCHK") '2017/05/30　途中から復元(2算目)
        ' Session keeps the array under the key "UpdChk" across requests of the same session,
        ' replacing any value stored there under that key.
        Session("UpdChk") = gupdchk

        ' Assigning to the function name sets the return value. True is the only value set here,
        ' so a failure, such as a missing column or a reader not on a row, shows up as an
        ' exception to the caller rather than as False.
        Gamen_Set = True

    End Function
End Class
