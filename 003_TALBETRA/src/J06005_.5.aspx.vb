' Fills the page's labels or text boxes from one database row read through an ODBC data reader,
' then keeps the row's two update-check values in session state. The single function reads every
' column by name from the reader it is given, so the caller must already have run the query and
' moved the reader onto a row. Columns prefixed tb1_ and tb2_ come from the same row, and each
' column feeds exactly one control whose ID is the column name without its prefix. Numbers are
' shown with group separators or four decimals, and null columns fall back to "0" or an empty
' string, so every control gets text even when the row is incomplete.
Imports System.Data.Odbc

Partial Public Class J06005画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面設定処理　メイン
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' Whole-number columns use the pattern ###,###,###,##0, which inserts group separators and
        ' always keeps at least one digit; for example 1234567 becomes "1,234,567" and 0 becomes
        ' "0", with the separator taken from the thread's current culture. A null column shows "0"
        ' instead. IIf is an ordinary function, so both branches are evaluated and the column is
        ' read twice; the null test only decides which result is kept.
        J1021.Text = IIf(Not IsDBNull(Rd("tb1_J1021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1021")), "0")
        ' Uses the same whole-number format and the same "0" fallback as the line above.
        J1031.Text = IIf(Not IsDBNull(Rd("tb1_J1031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1031")), "0")

        ' The first column of each numbered row is copied without formatting, so whatever the
        ' reader returns is converted to text as it is. A null gives an empty string rather than
        ' "0", which leaves the box blank.
        J104001.Text = IIf(Not IsDBNull(Rd("tb1_J104001")), Rd("tb1_J104001"), "")
        ' Each numbered row in this block has four columns that end in the same two digits: a raw
        ' value (…0xx), a whole number (…1xx), a four-decimal value (…4xx) and another whole
        ' number (…5xx). Rows 01 to 15 all follow this layout.
        J104101.Text = IIf(Not IsDBNull(Rd("tb1_J104101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104101")), "0")
        ' The pattern ##0.0000 always shows four decimal places and at least one integer digit,
        ' and it rounds any further digits; for example 12.5 becomes "12.5000" and 0.12345 becomes
        ' "0.1235". It has no group separator, so 1234.5 shows as "1234.5000". A null shows "0"
        ' without decimals, so it does not look the same as a real zero value.
        J104401.Text = IIf(Not IsDBNull(Rd("tb1_J104401")), String.Format("{0:##0.0000}", Rd("tb1_J104401")), "0")
        ' The last column of the row uses the same separator format as the …1xx column.
        J104501.Text = IIf(Not IsDBNull(Rd("tb1_J104501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104501")), "0")

        ' Row 02 repeats row 01 with the column numbers ending in 02; each later row in this block
        ' only changes that suffix.
        J104002.Text = IIf(Not IsDBNull(Rd("tb1_J104002")), Rd("tb1_J104002"), "")
        J104102.Text = IIf(Not IsDBNull(Rd("tb1_J104102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104102")), "0")
        J104402.Text = IIf(Not IsDBNull(Rd("tb1_J104402")), String.Format("{0:##0.0000}", Rd("tb1_J104402")), "0")
        J104502.Text = IIf(Not IsDBNull(Rd("tb1_J104502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104502")), "0")

        J104003.Text = IIf(Not IsDBNull(Rd("tb1_J104003")), Rd("tb1_J104003"), "")
        J104103.Text = IIf(Not IsDBNull(Rd("tb1_J104103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104103")), "0")
        J104403.Text = IIf(Not IsDBNull(Rd("tb1_J104403")), String.Format("{0:##0.0000}", Rd("tb1_J104403")), "0")
        J104503.Text = IIf(Not IsDBNull(Rd("tb1_J104503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104503")), "0")

        J104004.Text = IIf(Not IsDBNull(Rd("tb1_J104004")), Rd("tb1_J104004"), "")
        J104104.Text = IIf(Not IsDBNull(Rd("tb1_J104104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104104")), "0")
        J104404.Text = IIf(Not IsDBNull(Rd("tb1_J104404")), String.Format("{0:##0.0000}", Rd("tb1_J104404")), "0")
        J104504.Text = IIf(Not IsDBNull(Rd("tb1_J104504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104504")), "0")

        J104005.Text = IIf(Not IsDBNull(Rd("tb1_J104005")), Rd("tb1_J104005"), "")
        J104105.Text = IIf(Not IsDBNull(Rd("tb1_J104105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104105")), "0")
        J104405.Text = IIf(Not IsDBNull(Rd("tb1_J104405")), String.Format("{0:##0.0000}", Rd("tb1_J104405")), "0")
        J104505.Text = IIf(Not IsDBNull(Rd("tb1_J104505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104505")), "0")

        J104006.Text = IIf(Not IsDBNull(Rd("tb1_J104006")), Rd("tb1_J104006"), "")
        J104106.Text = IIf(Not IsDBNull(Rd("tb1_J104106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104106")), "0")
        J104406.Text = IIf(Not IsDBNull(Rd("tb1_J104406")), String.Format("{0:##0.0000}", Rd("tb1_J104406")), "0")
        J104506.Text = IIf(Not IsDBNull(Rd("tb1_J104506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104506")), "0")

        J104007.Text = IIf(Not IsDBNull(Rd("tb1_J104007")), Rd("tb1_J104007"), "")
        J104107.Text = IIf(Not IsDBNull(Rd("tb1_J104107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104107")), "0")
        J104407.Text = IIf(Not IsDBNull(Rd("tb1_J104407")), String.Format("{0:##0.0000}", Rd("tb1_J104407")), "0")
        J104507.Text = IIf(Not IsDBNull(Rd("tb1_J104507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104507")), "0")

        J104008.Text = IIf(Not IsDBNull(Rd("tb1_J104008")), Rd("tb1_J104008"), "")
        J104108.Text = IIf(Not IsDBNull(Rd("tb1_J104108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104108")), "0")
        J104408.Text = IIf(Not IsDBNull(Rd("tb1_J104408")), String.Format("{0:##0.0000}", Rd("tb1_J104408")), "0")
        J104508.Text = IIf(Not IsDBNull(Rd("tb1_J104508")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104508")), "0")

        J104009.Text = IIf(Not IsDBNull(Rd("tb1_J104009")), Rd("tb1_J104009"), "")
        J104109.Text = IIf(Not IsDBNull(Rd("tb1_J104109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104109")), "0")
        J104409.Text = IIf(Not IsDBNull(Rd("tb1_J104409")), String.Format("{0:##0.0000}", Rd("tb1_J104409")), "0")
        J104509.Text = IIf(Not IsDBNull(Rd("tb1_J104509")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104509")), "0")

        J104010.Text = IIf(Not IsDBNull(Rd("tb1_J104010")), Rd("tb1_J104010"), "")
        J104110.Text = IIf(Not IsDBNull(Rd("tb1_J104110")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104110")), "0")
        J104410.Text = IIf(Not IsDBNull(Rd("tb1_J104410")), String.Format("{0:##0.0000}", Rd("tb1_J104410")), "0")
        J104510.Text = IIf(Not IsDBNull(Rd("tb1_J104510")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104510")), "0")

        J104011.Text = IIf(Not IsDBNull(Rd("tb1_J104011")), Rd("tb1_J104011"), "")
        J104111.Text = IIf(Not IsDBNull(Rd("tb1_J104111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104111")), "0")
        J104411.Text = IIf(Not IsDBNull(Rd("tb1_J104411")), String.Format("{0:##0.0000}", Rd("tb1_J104411")), "0")
        J104511.Text = IIf(Not IsDBNull(Rd("tb1_J104511")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104511")), "0")

        J104012.Text = IIf(Not IsDBNull(Rd("tb1_J104012")), Rd("tb1_J104012"), "")
        J104112.Text = IIf(Not IsDBNull(Rd("tb1_J104112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104112")), "0")
        J104412.Text = IIf(Not IsDBNull(Rd("tb1_J104412")), String.Format("{0:##0.0000}", Rd("tb1_J104412")), "0")
        J104512.Text = IIf(Not IsDBNull(Rd("tb1_J104512")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104512")), "0")

        J104013.Text = IIf(Not IsDBNull(Rd("tb1_J104013")), Rd("tb1_J104013"), "")
        J104113.Text = IIf(Not IsDBNull(Rd("tb1_J104113")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104113")), "0")
        J104413.Text = IIf(Not IsDBNull(Rd("tb1_J104413")), String.Format("{0:##0.0000}", Rd("tb1_J104413")), "0")
        J104513.Text = IIf(Not IsDBNull(Rd("tb1_J104513")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104513")), "0")

        J104014.Text = IIf(Not IsDBNull(Rd("tb1_J104014")), Rd("tb1_J104014"), "")
        J104114.Text = IIf(Not IsDBNull(Rd("tb1_J104114")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104114")), "0")
        J104414.Text = IIf(Not IsDBNull(Rd("tb1_J104414")), String.Format("{0:##0.0000}", Rd("tb1_J104414")), "0")
        J104514.Text = IIf(Not IsDBNull(Rd("tb1_J104514")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104514")), "0")

        ' Row 15 is the last row of the J104 block. The J204, J304 and J404 blocks below stop at
        ' row 09.
        J104015.Text = IIf(Not IsDBNull(Rd("tb1_J104015")), Rd("tb1_J104015"), "")
        J104115.Text = IIf(Not IsDBNull(Rd("tb1_J104115")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104115")), "0")
        J104415.Text = IIf(Not IsDBNull(Rd("tb1_J104415")), String.Format("{0:##0.0000}", Rd("tb1_J104415")), "0")
        J104515.Text = IIf(Not IsDBNull(Rd("tb1_J104515")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104515")), "0")

        ' These single values come after the fifteen-row block and use the whole-number format.
        ' The J2xxx, J3xxx and J4xxx groups further down repeat the same four suffixes, 201, 205,
        ' 211 and 215.
        J1201.Text = IIf(Not IsDBNull(Rd("tb1_J1201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1201")), "0")
        J1205.Text = IIf(Not IsDBNull(Rd("tb1_J1205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1205")), "0")
        J1211.Text = IIf(Not IsDBNull(Rd("tb1_J1211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1211")), "0")
        J1215.Text = IIf(Not IsDBNull(Rd("tb1_J1215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1215")), "0")
        ' The J2 group starts here with the same pair of leading totals, 021 and 031, that opened
        ' the J1 group, and it still reads tb1_ columns.
        J2021.Text = IIf(Not IsDBNull(Rd("tb1_J2021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0")
        J2031.Text = IIf(Not IsDBNull(Rd("tb1_J2031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2031")), "0")

        ' The J204 rows use the same four-column layout as the J104 rows: a raw value, a whole
        ' number, four decimals and a whole number. There are only nine rows, 01 to 09.
        J204001.Text = IIf(Not IsDBNull(Rd("tb1_J204001")), Rd("tb1_J204001"), "")
        J204101.Text = IIf(Not IsDBNull(Rd("tb1_J204101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")
        J204401.Text = IIf(Not IsDBNull(Rd("tb1_J204401")), String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
        J204501.Text = IIf(Not IsDBNull(Rd("tb1_J204501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")

        J204002.Text = IIf(Not IsDBNull(Rd("tb1_J204002")), Rd("tb1_J204002"), "")
        J204102.Text = IIf(Not IsDBNull(Rd("tb1_J204102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")
        J204402.Text = IIf(Not IsDBNull(Rd("tb1_J204402")), String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")
        J204502.Text = IIf(Not IsDBNull(Rd("tb1_J204502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")

        J204003.Text = IIf(Not IsDBNull(Rd("tb1_J204003")), Rd("tb1_J204003"), "")
        J204103.Text = IIf(Not IsDBNull(Rd("tb1_J204103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")
        J204403.Text = IIf(Not IsDBNull(Rd("tb1_J204403")), String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")
        J204503.Text = IIf(Not IsDBNull(Rd("tb1_J204503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")

        J204004.Text = IIf(Not IsDBNull(Rd("tb1_J204004")), Rd("tb1_J204004"), "")
        J204104.Text = IIf(Not IsDBNull(Rd("tb1_J204104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")
        J204404.Text = IIf(Not IsDBNull(Rd("tb1_J204404")), String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")
        J204504.Text = IIf(Not IsDBNull(Rd("tb1_J204504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")

        J204005.Text = IIf(Not IsDBNull(Rd("tb1_J204005")), Rd("tb1_J204005"), "")
        J204105.Text = IIf(Not IsDBNull(Rd("tb1_J204105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")
        J204405.Text = IIf(Not IsDBNull(Rd("tb1_J204405")), String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")
        J204505.Text = IIf(Not IsDBNull(Rd("tb1_J204505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")

        J204006.Text = IIf(Not IsDBNull(Rd("tb1_J204006")), Rd("tb1_J204006"), "")
        J204106.Text = IIf(Not IsDBNull(Rd("tb1_J204106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")
        J204406.Text = IIf(Not IsDBNull(Rd("tb1_J204406")), String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")
        J204506.Text = IIf(Not IsDBNull(Rd("tb1_J204506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")

        J204007.Text = IIf(Not IsDBNull(Rd("tb1_J204007")), Rd("tb1_J204007"), "")
        J204107.Text = IIf(Not IsDBNull(Rd("tb1_J204107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")
        J204407.Text = IIf(Not IsDBNull(Rd("tb1_J204407")), String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")
        J204507.Text = IIf(Not IsDBNull(Rd("tb1_J204507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")

        J204008.Text = IIf(Not IsDBNull(Rd("tb1_J204008")), Rd("tb1_J204008"), "")
        J204108.Text = IIf(Not IsDBNull(Rd("tb1_J204108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204108")), "0")
        J204408.Text = IIf(Not IsDBNull(Rd("tb1_J204408")), String.Format("{0:##0.0000}", Rd("tb1_J204408")), "0")
        J204508.Text = IIf(Not IsDBNull(Rd("tb1_J204508")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204508")), "0")

        ' Row 09 is the last J204 row. Its controls are filled the same way as in every earlier
        ' row.
        J204009.Text = IIf(Not IsDBNull(Rd("tb1_J204009")), Rd("tb1_J204009"), "")
        J204109.Text = IIf(Not IsDBNull(Rd("tb1_J204109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204109")), "0")
        J204409.Text = IIf(Not IsDBNull(Rd("tb1_J204409")), String.Format("{0:##0.0000}", Rd("tb1_J204409")), "0")
        J204509.Text = IIf(Not IsDBNull(Rd("tb1_J204509")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204509")), "0")

        ' These are the J2 trailing values, matching the J1 values at 201 to 215 and still taken
        ' from tb1_ columns.
        J2201.Text = IIf(Not IsDBNull(Rd("tb1_J2201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        J2205.Text = IIf(Not IsDBNull(Rd("tb1_J2205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")
        J2211.Text = IIf(Not IsDBNull(Rd("tb1_J2211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2211")), "0")
        J2215.Text = IIf(Not IsDBNull(Rd("tb1_J2215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2215")), "0")

        ' From here on, every column comes from the tb2_ side of the row, while the control IDs
        ' keep the same J-prefixed scheme. The J3 group begins with the same 021 and 031 pair as
        ' J1 and J2.
        J3021.Text = IIf(Not IsDBNull(Rd("tb2_J3021")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3021")), "0")
        J3031.Text = IIf(Not IsDBNull(Rd("tb2_J3031")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3031")), "0")

        ' The J304 rows repeat the nine-row, four-column layout, reading tb2_ columns instead of
        ' tb1_.
        J304001.Text = IIf(Not IsDBNull(Rd("tb2_J304001")), Rd("tb2_J304001"), "")
        J304101.Text = IIf(Not IsDBNull(Rd("tb2_J304101")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304101")), "0")
        J304401.Text = IIf(Not IsDBNull(Rd("tb2_J304401")), String.Format("{0:##0.0000}", Rd("tb2_J304401")), "0")
        J304501.Text = IIf(Not IsDBNull(Rd("tb2_J304501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304501")), "0")

        J304002.Text = IIf(Not IsDBNull(Rd("tb2_J304002")), Rd("tb2_J304002"), "")
        J304102.Text = IIf(Not IsDBNull(Rd("tb2_J304102")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304102")), "0")
        J304402.Text = IIf(Not IsDBNull(Rd("tb2_J304402")), String.Format("{0:##0.0000}", Rd("tb2_J304402")), "0")
        J304502.Text = IIf(Not IsDBNull(Rd("tb2_J304502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304502")), "0")

        J304003.Text = IIf(Not IsDBNull(Rd("tb2_J304003")), Rd("tb2_J304003"), "")
        J304103.Text = IIf(Not IsDBNull(Rd("tb2_J304103")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304103")), "0")
        J304403.Text = IIf(Not IsDBNull(Rd("tb2_J304403")), String.Format("{0:##0.0000}", Rd("tb2_J304403")), "0")
        J304503.Text = IIf(Not IsDBNull(Rd("tb2_J304503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304503")), "0")

        J304004.Text = IIf(Not IsDBNull(Rd("tb2_J304004")), Rd("tb2_J304004"), "")
        J304104.Text = IIf(Not IsDBNull(Rd("tb2_J304104")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304104")), "0")
        J304404.Text = IIf(Not IsDBNull(Rd("tb2_J304404")), String.Format("{0:##0.0000}", Rd("tb2_J304404")), "0")
        J304504.Text = IIf(Not IsDBNull(Rd("tb2_J304504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304504")), "0")

        J304005.Text = IIf(Not IsDBNull(Rd("tb2_J304005")), Rd("tb2_J304005"), "")
        J304105.Text = IIf(Not IsDBNull(Rd("tb2_J304105")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304105")), "0")
        J304405.Text = IIf(Not IsDBNull(Rd("tb2_J304405")), String.Format("{0:##0.0000}", Rd("tb2_J304405")), "0")
        J304505.Text = IIf(Not IsDBNull(Rd("tb2_J304505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304505")), "0")

        J304006.Text = IIf(Not IsDBNull(Rd("tb2_J304006")), Rd("tb2_J304006"), "")
        J304106.Text = IIf(Not IsDBNull(Rd("tb2_J304106")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304106")), "0")
        J304406.Text = IIf(Not IsDBNull(Rd("tb2_J304406")), String.Format("{0:##0.0000}", Rd("tb2_J304406")), "0")
        J304506.Text = IIf(Not IsDBNull(Rd("tb2_J304506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304506")), "0")

        J304007.Text = IIf(Not IsDBNull(Rd("tb2_J304007")), Rd("tb2_J304007"), "")
        J304107.Text = IIf(Not IsDBNull(Rd("tb2_J304107")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304107")), "0")
        J304407.Text = IIf(Not IsDBNull(Rd("tb2_J304407")), String.Format("{0:##0.0000}", Rd("tb2_J304407")), "0")
        J304507.Text = IIf(Not IsDBNull(Rd("tb2_J304507")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304507")), "0")

        J304008.Text = IIf(Not IsDBNull(Rd("tb2_J304008")), Rd("tb2_J304008"), "")
        J304108.Text = IIf(Not IsDBNull(Rd("tb2_J304108")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304108")), "0")
        J304408.Text = IIf(Not IsDBNull(Rd("tb2_J304408")), String.Format("{0:##0.0000}", Rd("tb2_J304408")), "0")
        J304508.Text = IIf(Not IsDBNull(Rd("tb2_J304508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304508")), "0")

        J304009.Text = IIf(Not IsDBNull(Rd("tb2_J304009")), Rd("tb2_J304009"), "")
        J304109.Text = IIf(Not IsDBNull(Rd("tb2_J304109")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304109")), "0")
        J304409.Text = IIf(Not IsDBNull(Rd("tb2_J304409")), String.Format("{0:##0.0000}", Rd("tb2_J304409")), "0")
        J304509.Text = IIf(Not IsDBNull(Rd("tb2_J304509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304509")), "0")

        ' These are the J3 trailing values in whole-number format, with "0" for null.
        J3201.Text = IIf(Not IsDBNull(Rd("tb2_J3201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3201")), "0")
        J3205.Text = IIf(Not IsDBNull(Rd("tb2_J3205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3205")), "0")
        J3211.Text = IIf(Not IsDBNull(Rd("tb2_J3211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3211")), "0")
        J3215.Text = IIf(Not IsDBNull(Rd("tb2_J3215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3215")), "0")
        ' The J4 group opens with its own 021 and 031 pair, also read from tb2_.
        J4021.Text = IIf(Not IsDBNull(Rd("tb2_J4021")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4021")), "0")
        J4031.Text = IIf(Not IsDBNull(Rd("tb2_J4031")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4031")), "0")

        ' The J404 rows are the last nine-row block, with the same four-column formats as the
        ' other blocks.
        J404001.Text = IIf(Not IsDBNull(Rd("tb2_J404001")), Rd("tb2_J404001"), "")
        J404101.Text = IIf(Not IsDBNull(Rd("tb2_J404101")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404101")), "0")
        J404401.Text = IIf(Not IsDBNull(Rd("tb2_J404401")), String.Format("{0:##0.0000}", Rd("tb2_J404401")), "0")
        J404501.Text = IIf(Not IsDBNull(Rd("tb2_J404501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404501")), "0")

        J404002.Text = IIf(Not IsDBNull(Rd("tb2_J404002")), Rd("tb2_J404002"), "")
        J404102.Text = IIf(Not IsDBNull(Rd("tb2_J404102")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404102")), "0")
        J404402.Text = IIf(Not IsDBNull(Rd("tb2_J404402")), String.Format("{0:##0.0000}", Rd("tb2_J404402")), "0")
        J404502.Text = IIf(Not IsDBNull(Rd("tb2_J404502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404502")), "0")

        J404003.Text = IIf(Not IsDBNull(Rd("tb2_J404003")), Rd("tb2_J404003"), "")
        J404103.Text = IIf(Not IsDBNull(Rd("tb2_J404103")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404103")), "0")
        J404403.Text = IIf(Not IsDBNull(Rd("tb2_J404403")), String.Format("{0:##0.0000}", Rd("tb2_J404403")), "0")
        J404503.Text = IIf(Not IsDBNull(Rd("tb2_J404503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404503")), "0")

        J404004.Text = IIf(Not IsDBNull(Rd("tb2_J404004")), Rd("tb2_J404004"), "")
        J404104.Text = IIf(Not IsDBNull(Rd("tb2_J404104")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404104")), "0")
        J404404.Text = IIf(Not IsDBNull(Rd("tb2_J404404")), String.Format("{0:##0.0000}", Rd("tb2_J404404")), "0")
        J404504.Text = IIf(Not IsDBNull(Rd("tb2_J404504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404504")), "0")

        J404005.Text = IIf(Not IsDBNull(Rd("tb2_J404005")), Rd("tb2_J404005"), "")
        J404105.Text = IIf(Not IsDBNull(Rd("tb2_J404105")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404105")), "0")
        J404405.Text = IIf(Not IsDBNull(Rd("tb2_J404405")), String.Format("{0:##0.0000}", Rd("tb2_J404405")), "0")
        J404505.Text = IIf(Not IsDBNull(Rd("tb2_J404505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404505")), "0")

        J404006.Text = IIf(Not IsDBNull(Rd("tb2_J404006")), Rd("tb2_J404006"), "")
        J404106.Text = IIf(Not IsDBNull(Rd("tb2_J404106")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404106")), "0")
        J404406.Text = IIf(Not IsDBNull(Rd("tb2_J404406")), String.Format("{0:##0.0000}", Rd("tb2_J404406")), "0")
        J404506.Text = IIf(Not IsDBNull(Rd("tb2_J404506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404506")), "0")

        J404007.Text = IIf(Not IsDBNull(Rd("tb2_J404007")), Rd("tb2_J404007"), "")
        J404107.Text = IIf(Not IsDBNull(Rd("tb2_J404107")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404107")), "0")
        J404407.Text = IIf(Not IsDBNull(Rd("tb2_J404407")), String.Format("{0:##0.0000}", Rd("tb2_J404407")), "0")
        J404507.Text = IIf(Not IsDBNull(Rd("tb2_J404507")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404507")), "0")

        J404008.Text = IIf(Not IsDBNull(Rd("tb2_J404008")), Rd("tb2_J404008"), "")
        J404108.Text = IIf(Not IsDBNull(Rd("tb2_J404108")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404108")), "0")
        J404408.Text = IIf(Not IsDBNull(Rd("tb2_J404408")), String.Format("{0:##0.0000}", Rd("tb2_J404408")), "0")
        J404508.Text = IIf(Not IsDBNull(Rd("tb2_J404508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404508")), "0")

        J404009.Text = IIf(Not IsDBNull(Rd("tb2_J404009")), Rd("tb2_J404009"), "")
        J404109.Text = IIf(Not IsDBNull(Rd("tb2_J404109")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404109")), "0")
        J404409.Text = IIf(Not IsDBNull(Rd("tb2_J404409")), String.Format("{0:##0.0000}", Rd("tb2_J404409")), "0")
        J404509.Text = IIf(Not IsDBNull(Rd("tb2_J404509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404509")), "0")

        ' These are the J4 trailing values, the same four suffixes as in the J1 to J3 groups.
        J4201.Text = IIf(Not IsDBNull(Rd("tb2_J4201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4201")), "0")
        J4205.Text = IIf(Not IsDBNull(Rd("tb2_J4205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4205")), "0")
        J4211.Text = IIf(Not IsDBNull(Rd("tb2_J4211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4211")), "0")
        J4215.Text = IIf(Not IsDBNull(Rd("tb2_J4215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4215")), "0")

        ' The J5 group has only the 211 and 215 values. It has no leading pair, no row block, and
        ' no 201 or 205 values.
        J5211.Text = IIf(Not IsDBNull(Rd("tb2_J5211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5211")), "0")
        J5215.Text = IIf(Not IsDBNull(Rd("tb2_J5215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5215")), "0")

        ' The 191 values for groups J1 to J5 are all read from tb2_ columns, even the J1 and J2
        ' ones, whose other values came from tb1_. Each is shown as a whole number with "0" for
        ' null.
        J1191.Text = IIf(Not IsDBNull(Rd("tb2_J1191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1191")), "0")
        J2191.Text = IIf(Not IsDBNull(Rd("tb2_J2191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2191")), "0")
        J3191.Text = IIf(Not IsDBNull(Rd("tb2_J3191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3191")), "0")
        J4191.Text = IIf(Not IsDBNull(Rd("tb2_J4191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4191")), "0")
        J5191.Text = IIf(Not IsDBNull(Rd("tb2_J5191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5191")), "0")


        ' Element 0 is always set to an empty string here. Only elements 1 and 2 carry values from
        ' the row, so the array must have room for at least three entries.
        gupdchk(0) = ""
        ' Unlike the display columns, the update-check columns are converted with no null check.
        ' The query must return a value for both, because CType cannot turn DBNull into a String
        ' and would throw instead.
        gupdchk(1) = CType(Rd("tb1_UPDCHK"), String)
        ' The tb2_ update-check value goes in element 2, matching the tb2_ columns that fill the
        ' J3, J4 and J5 controls above.
        gupdchk(2) = CType(Rd("tb2_UPDCHK"), String)
        ' The array is stored under the key "UpdChk" after all three elements are set. A later
        ' request in the same session can then read the values that were current when this row was
        ' displayed.
        Session("UpdChk") = gupdchk

        ' This is the function's only return, so it always returns True when it finishes. Any
        ' failure, such as a missing column or a null update-check value, surfaces as an exception
        ' to the caller rather than as False.
        Return (True)

    End Function

End Class
