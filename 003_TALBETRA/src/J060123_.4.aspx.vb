' Fills a web page's controls from one row of an OdbcDataReader and saves two update-check values
' from that row in session state. Gamen_Set does all the work. Each statement reads a column named
' after the target control's ID with a tb1_ or tb2_ prefix, tests it for DBNull, and writes a
' string to that control's Text. Whole-number columns get thousands grouping, the J2044nn and
' J3044nn columns get four decimal places, and the J2040nn and J3040nn columns are copied as they
' are. The caller must have moved the reader onto a row before calling, because every read here
' targets the current row.
Imports System.Data.Odbc

Partial Public Class J060123画

    Inherits System.Web.UI.Page

    ''****************************************************************************************
    ''*** 事業の状況　　                                                                 ***
    ''****************************************************************************************
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ''J合計
        J2021.Text = IIf(Not IsDBNull(Rd("tb1_J2021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0")
        ' IIf always evaluates both branches, so String.Format also runs when the value is DBNull.
        ' That does no harm, because DBNull formats to an empty string, and the Not IsDBNull test
        ' then picks "0" instead.
        J2321.Text = IIf(Not IsDBNull(Rd("tb1_J2321")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2321")), "0")
        ' With the ###,###,###,##0 pattern, 9876543 shows as "9,876,543", 0 shows as "0" because
        ' of the final 0 placeholder, and -1500 shows as "-1,500". The separator comes from the
        ' current thread culture.
        J2621.Text = IIf(Not IsDBNull(Rd("tb1_J2621")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2621")), "0")
        ' The pattern has no decimal places, so fractional values are rounded for display: 1234.6
        ' shows as "1,235". The value in the reader is not changed.
        J2031.Text = IIf(Not IsDBNull(Rd("tb1_J2031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2031")), "0")
        J2331.Text = IIf(Not IsDBNull(Rd("tb1_J2331")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2331")), "0")
        J2631.Text = IIf(Not IsDBNull(Rd("tb1_J2631")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2631")), "0")

        ' Columns of the form J2040nn get no formatting. IIf returns Object, so this assignment
        ' relies on implicit conversion to String, and a NULL becomes an empty string rather than
        ' "0".
        J204001.Text = IIf(Not IsDBNull(Rd("tb1_J204001")), Rd("tb1_J204001"), "")
        ' The ##0.0000 pattern always prints exactly four decimals and never groups thousands. For
        ' example, 1.5 gives "1.5000", 0.12346 gives "0.1235" and 1234.5 gives "1234.5000". A NULL
        ' shows as plain "0", not "0.0000", so the two cases differ in width on the page.
        J204401.Text = IIf(Not IsDBNull(Rd("tb1_J204401")), String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
        ' Each numbered group nn, from 01 to 07, repeats this layout: J2040nn, J2044nn, J2041nn
        ' and J2045nn, then J2341nn, J2345nn, J2641nn and J2645nn. Only the two-digit suffix
        ' changes from group to group.
        J204101.Text = IIf(Not IsDBNull(Rd("tb1_J204101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")
        J204501.Text = IIf(Not IsDBNull(Rd("tb1_J204501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")

        ' The J23 and J26 members of every group use only the integer pattern. No group has a text
        ' or four-decimal column for them.
        J234101.Text = IIf(Not IsDBNull(Rd("tb1_J234101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234101")), "0")
        J234501.Text = IIf(Not IsDBNull(Rd("tb1_J234501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234501")), "0")
        J264101.Text = IIf(Not IsDBNull(Rd("tb1_J264101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264101")), "0")
        J264501.Text = IIf(Not IsDBNull(Rd("tb1_J264501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264501")), "0")

        ' Group 02. Each column is looked up by name twice per statement, once for the test and
        ' once for the value. A misspelt column name raises IndexOutOfRangeException from the
        ' reader's indexer instead of leaving the control blank.
        J204002.Text = IIf(Not IsDBNull(Rd("tb1_J204002")), Rd("tb1_J204002"), "")
        J204402.Text = IIf(Not IsDBNull(Rd("tb1_J204402")), String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")
        J204102.Text = IIf(Not IsDBNull(Rd("tb1_J204102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")
        J204502.Text = IIf(Not IsDBNull(Rd("tb1_J204502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")

        J234102.Text = IIf(Not IsDBNull(Rd("tb1_J234102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234102")), "0")
        J234502.Text = IIf(Not IsDBNull(Rd("tb1_J234502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234502")), "0")
        J264102.Text = IIf(Not IsDBNull(Rd("tb1_J264102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264102")), "0")
        J264502.Text = IIf(Not IsDBNull(Rd("tb1_J264502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264502")), "0")

        ' Group 03. A NULL in one column affects only its own control; the other columns in the
        ' group are read and formatted independently.
        J204003.Text = IIf(Not IsDBNull(Rd("tb1_J204003")), Rd("tb1_J204003"), "")
        J204403.Text = IIf(Not IsDBNull(Rd("tb1_J204403")), String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")
        J204103.Text = IIf(Not IsDBNull(Rd("tb1_J204103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")
        J204503.Text = IIf(Not IsDBNull(Rd("tb1_J204503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")

        J234103.Text = IIf(Not IsDBNull(Rd("tb1_J234103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234103")), "0")
        J234503.Text = IIf(Not IsDBNull(Rd("tb1_J234503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234503")), "0")
        J264103.Text = IIf(Not IsDBNull(Rd("tb1_J264103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264103")), "0")
        J264503.Text = IIf(Not IsDBNull(Rd("tb1_J264503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264503")), "0")

        ' Group 04. If a formatted column holds a string rather than a number, String.Format
        ' prints it unchanged, because custom numeric patterns apply only to numeric types.
        J204004.Text = IIf(Not IsDBNull(Rd("tb1_J204004")), Rd("tb1_J204004"), "")
        J204404.Text = IIf(Not IsDBNull(Rd("tb1_J204404")), String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")
        J204104.Text = IIf(Not IsDBNull(Rd("tb1_J204104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")
        J204504.Text = IIf(Not IsDBNull(Rd("tb1_J204504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")

        J234104.Text = IIf(Not IsDBNull(Rd("tb1_J234104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234104")), "0")
        J234504.Text = IIf(Not IsDBNull(Rd("tb1_J234504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234504")), "0")
        J264104.Text = IIf(Not IsDBNull(Rd("tb1_J264104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264104")), "0")
        J264504.Text = IIf(Not IsDBNull(Rd("tb1_J264504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264504")), "0")

        ' Group 05, as an example: J204405 = 12.3 shows "12.3000", J204105 = 1000000 shows
        ' "1,000,000", and a NULL J204505 shows "0".
        J204005.Text = IIf(Not IsDBNull(Rd("tb1_J204005")), Rd("tb1_J204005"), "")
        J204405.Text = IIf(Not IsDBNull(Rd("tb1_J204405")), String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")
        J204105.Text = IIf(Not IsDBNull(Rd("tb1_J204105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")
        J204505.Text = IIf(Not IsDBNull(Rd("tb1_J204505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")

        J234105.Text = IIf(Not IsDBNull(Rd("tb1_J234105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234105")), "0")
        J234505.Text = IIf(Not IsDBNull(Rd("tb1_J234505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234505")), "0")
        J264105.Text = IIf(Not IsDBNull(Rd("tb1_J264105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264105")), "0")
        J264505.Text = IIf(Not IsDBNull(Rd("tb1_J264505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264505")), "0")

        ' Group 06. Values longer than the eleven digit places in the pattern still print in full.
        ' The culture's group size repeats the separators, so 123456789012 shows
        ' "123,456,789,012".
        J204006.Text = IIf(Not IsDBNull(Rd("tb1_J204006")), Rd("tb1_J204006"), "")
        J204406.Text = IIf(Not IsDBNull(Rd("tb1_J204406")), String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")
        J204106.Text = IIf(Not IsDBNull(Rd("tb1_J204106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")
        J204506.Text = IIf(Not IsDBNull(Rd("tb1_J204506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")

        J234106.Text = IIf(Not IsDBNull(Rd("tb1_J234106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234106")), "0")
        J234506.Text = IIf(Not IsDBNull(Rd("tb1_J234506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234506")), "0")
        J264106.Text = IIf(Not IsDBNull(Rd("tb1_J264106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264106")), "0")
        J264506.Text = IIf(Not IsDBNull(Rd("tb1_J264506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264506")), "0")

        ' Group 07 is the last tb1_ numbered group. Every control and column name is hard-coded,
        ' so a further group needs its own statements here.
        J204007.Text = IIf(Not IsDBNull(Rd("tb1_J204007")), Rd("tb1_J204007"), "")
        J204407.Text = IIf(Not IsDBNull(Rd("tb1_J204407")), String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")
        J204107.Text = IIf(Not IsDBNull(Rd("tb1_J204107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")
        J204507.Text = IIf(Not IsDBNull(Rd("tb1_J204507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")

        J234107.Text = IIf(Not IsDBNull(Rd("tb1_J234107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234107")), "0")
        J234507.Text = IIf(Not IsDBNull(Rd("tb1_J234507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J234507")), "0")
        J264107.Text = IIf(Not IsDBNull(Rd("tb1_J264107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264107")), "0")
        J264507.Text = IIf(Not IsDBNull(Rd("tb1_J264507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J264507")), "0")

        '行
        J2201.Text = IIf(Not IsDBNull(Rd("tb1_J2201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        ' J2201 through J2815 are whole-number columns read from tb1_. They use the suffixes 01
        ' and 05 for J22, J25 and J28, in that order.
        J2205.Text = IIf(Not IsDBNull(Rd("tb1_J2205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")
        J2501.Text = IIf(Not IsDBNull(Rd("tb1_J2501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2501")), "0")
        J2505.Text = IIf(Not IsDBNull(Rd("tb1_J2505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2505")), "0")
        J2801.Text = IIf(Not IsDBNull(Rd("tb1_J2801")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2801")), "0")
        J2805.Text = IIf(Not IsDBNull(Rd("tb1_J2805")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2805")), "0")

        ' The second set uses the suffixes 11 and 15, again for J22, J25 and J28 in the same order
        ' as the 01 and 05 set.
        J2211.Text = IIf(Not IsDBNull(Rd("tb1_J2211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2211")), "0")
        J2215.Text = IIf(Not IsDBNull(Rd("tb1_J2215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2215")), "0")
        J2511.Text = IIf(Not IsDBNull(Rd("tb1_J2511")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2511")), "0")
        J2515.Text = IIf(Not IsDBNull(Rd("tb1_J2515")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2515")), "0")
        J2811.Text = IIf(Not IsDBNull(Rd("tb1_J2811")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2811")), "0")
        J2815.Text = IIf(Not IsDBNull(Rd("tb1_J2815")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2815")), "0")

        ' From here on the columns carry the tb2_ prefix. The J3 controls follow the J2 layout
        ' with the leading 2 replaced by 3: J2021 becomes J3021, J204401 becomes J304401, and so
        ' on.
        J3021.Text = IIf(Not IsDBNull(Rd("tb2_J3021")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3021")), "0")
        J3321.Text = IIf(Not IsDBNull(Rd("tb2_J3321")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3321")), "0")
        J3621.Text = IIf(Not IsDBNull(Rd("tb2_J3621")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3621")), "0")

        ' J3031, J3331 and J3631 match J2031, J2331 and J2631 in format and NULL default, reading
        ' tb2_ instead of tb1_.
        J3031.Text = IIf(Not IsDBNull(Rd("tb2_J3031")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3031")), "0")
        J3331.Text = IIf(Not IsDBNull(Rd("tb2_J3331")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3331")), "0")
        J3631.Text = IIf(Not IsDBNull(Rd("tb2_J3631")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3631")), "0")

        ' This is the text column of tb2_ group 01. Like J204001, it is copied without formatting,
        ' and a NULL shows as an empty string.
        J304001.Text = IIf(Not IsDBNull(Rd("tb2_J304001")), Rd("tb2_J304001"), "")
        ' Four-decimal value for tb2_ group 01. For example, 100 shows "100.0000" and -0.5 shows
        ' "-0.5000".
        J304401.Text = IIf(Not IsDBNull(Rd("tb2_J304401")), String.Format("{0:##0.0000}", Rd("tb2_J304401")), "0")
        J304101.Text = IIf(Not IsDBNull(Rd("tb2_J304101")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304101")), "0")
        J304501.Text = IIf(Not IsDBNull(Rd("tb2_J304501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304501")), "0")

        ' The J33 and J36 members of tb2_ group 01 use only the integer pattern, as the J23 and
        ' J26 members do on the tb1_ side.
        J334101.Text = IIf(Not IsDBNull(Rd("tb2_J334101")), String.Format("{0:###,###,###,##0}", Rd("tb2_J334101")), "0")
        J334501.Text = IIf(Not IsDBNull(Rd("tb2_J334501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J334501")), "0")
        J364101.Text = IIf(Not IsDBNull(Rd("tb2_J364101")), String.Format("{0:###,###,###,##0}", Rd("tb2_J364101")), "0")
        J364501.Text = IIf(Not IsDBNull(Rd("tb2_J364501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J364501")), "0")

        ' Both reads in a statement return the current row's value, so within one statement the
        ' DBNull test and the formatted value always refer to the same data.
        J304002.Text = IIf(Not IsDBNull(Rd("tb2_J304002")), Rd("tb2_J304002"), "")
        J304402.Text = IIf(Not IsDBNull(Rd("tb2_J304402")), String.Format("{0:##0.0000}", Rd("tb2_J304402")), "0")
        J304102.Text = IIf(Not IsDBNull(Rd("tb2_J304102")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304102")), "0")
        J304502.Text = IIf(Not IsDBNull(Rd("tb2_J304502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304502")), "0")

        J334102.Text = IIf(Not IsDBNull(Rd("tb2_J334102")), String.Format("{0:###,###,###,##0}", Rd("tb2_J334102")), "0")
        J334502.Text = IIf(Not IsDBNull(Rd("tb2_J334502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J334502")), "0")
        J364102.Text = IIf(Not IsDBNull(Rd("tb2_J364102")), String.Format("{0:###,###,###,##0}", Rd("tb2_J364102")), "0")
        J364502.Text = IIf(Not IsDBNull(Rd("tb2_J364502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J364502")), "0")

        ' Text values such as J304003 are not trimmed or otherwise changed here. Text receives
        ' exactly what the column holds.
        J304003.Text = IIf(Not IsDBNull(Rd("tb2_J304003")), Rd("tb2_J304003"), "")
        J304403.Text = IIf(Not IsDBNull(Rd("tb2_J304403")), String.Format("{0:##0.0000}", Rd("tb2_J304403")), "0")
        J304103.Text = IIf(Not IsDBNull(Rd("tb2_J304103")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304103")), "0")
        J304503.Text = IIf(Not IsDBNull(Rd("tb2_J304503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304503")), "0")

        J334103.Text = IIf(Not IsDBNull(Rd("tb2_J334103")), String.Format("{0:###,###,###,##0}", Rd("tb2_J334103")), "0")
        J334503.Text = IIf(Not IsDBNull(Rd("tb2_J334503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J334503")), "0")
        J364103.Text = IIf(Not IsDBNull(Rd("tb2_J364103")), String.Format("{0:###,###,###,##0}", Rd("tb2_J364103")), "0")
        J364503.Text = IIf(Not IsDBNull(Rd("tb2_J364503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J364503")), "0")

        ' Group 04 of tb2_. A zero and a NULL both show "0" in the integer columns, so the page
        ' cannot tell them apart.
        J304004.Text = IIf(Not IsDBNull(Rd("tb2_J304004")), Rd("tb2_J304004"), "")
        J304404.Text = IIf(Not IsDBNull(Rd("tb2_J304404")), String.Format("{0:##0.0000}", Rd("tb2_J304404")), "0")
        J304104.Text = IIf(Not IsDBNull(Rd("tb2_J304104")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304104")), "0")
        J304504.Text = IIf(Not IsDBNull(Rd("tb2_J304504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304504")), "0")

        J334104.Text = IIf(Not IsDBNull(Rd("tb2_J334104")), String.Format("{0:###,###,###,##0}", Rd("tb2_J334104")), "0")
        J334504.Text = IIf(Not IsDBNull(Rd("tb2_J334504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J334504")), "0")
        J364104.Text = IIf(Not IsDBNull(Rd("tb2_J364104")), String.Format("{0:###,###,###,##0}", Rd("tb2_J364104")), "0")
        J364504.Text = IIf(Not IsDBNull(Rd("tb2_J364504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J364504")), "0")

        ' The four-decimal column can tell zero from NULL: J304405 = 0 shows "0.0000", while a
        ' NULL shows "0".
        J304005.Text = IIf(Not IsDBNull(Rd("tb2_J304005")), Rd("tb2_J304005"), "")
        J304405.Text = IIf(Not IsDBNull(Rd("tb2_J304405")), String.Format("{0:##0.0000}", Rd("tb2_J304405")), "0")
        J304105.Text = IIf(Not IsDBNull(Rd("tb2_J304105")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304105")), "0")
        J304505.Text = IIf(Not IsDBNull(Rd("tb2_J304505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304505")), "0")

        J334105.Text = IIf(Not IsDBNull(Rd("tb2_J334105")), String.Format("{0:###,###,###,##0}", Rd("tb2_J334105")), "0")
        J334505.Text = IIf(Not IsDBNull(Rd("tb2_J334505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J334505")), "0")
        J364105.Text = IIf(Not IsDBNull(Rd("tb2_J364105")), String.Format("{0:###,###,###,##0}", Rd("tb2_J364105")), "0")
        J364505.Text = IIf(Not IsDBNull(Rd("tb2_J364505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J364505")), "0")

        ' Group 06 of tb2_. The group-size rule applies here too, so long numbers are grouped
        ' across their whole length.
        J304006.Text = IIf(Not IsDBNull(Rd("tb2_J304006")), Rd("tb2_J304006"), "")
        J304406.Text = IIf(Not IsDBNull(Rd("tb2_J304406")), String.Format("{0:##0.0000}", Rd("tb2_J304406")), "0")
        J304106.Text = IIf(Not IsDBNull(Rd("tb2_J304106")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304106")), "0")
        J304506.Text = IIf(Not IsDBNull(Rd("tb2_J304506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304506")), "0")

        J334106.Text = IIf(Not IsDBNull(Rd("tb2_J334106")), String.Format("{0:###,###,###,##0}", Rd("tb2_J334106")), "0")
        J334506.Text = IIf(Not IsDBNull(Rd("tb2_J334506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J334506")), "0")
        J364106.Text = IIf(Not IsDBNull(Rd("tb2_J364106")), String.Format("{0:###,###,###,##0}", Rd("tb2_J364106")), "0")
        J364506.Text = IIf(Not IsDBNull(Rd("tb2_J364506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J364506")), "0")

        ' Group 07 of tb2_ closes the numbered groups, matching the seven groups on the tb1_ side.
        J304007.Text = IIf(Not IsDBNull(Rd("tb2_J304007")), Rd("tb2_J304007"), "")
        J304407.Text = IIf(Not IsDBNull(Rd("tb2_J304407")), String.Format("{0:##0.0000}", Rd("tb2_J304407")), "0")
        J304107.Text = IIf(Not IsDBNull(Rd("tb2_J304107")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304107")), "0")
        J304507.Text = IIf(Not IsDBNull(Rd("tb2_J304507")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304507")), "0")

        J334107.Text = IIf(Not IsDBNull(Rd("tb2_J334107")), String.Format("{0:###,###,###,##0}", Rd("tb2_J334107")), "0")
        J334507.Text = IIf(Not IsDBNull(Rd("tb2_J334507")), String.Format("{0:###,###,###,##0}", Rd("tb2_J334507")), "0")
        J364107.Text = IIf(Not IsDBNull(Rd("tb2_J364107")), String.Format("{0:###,###,###,##0}", Rd("tb2_J364107")), "0")
        J364507.Text = IIf(Not IsDBNull(Rd("tb2_J364507")), String.Format("{0:###,###,###,##0}", Rd("tb2_J364507")), "0")

        ''行
        J3201.Text = IIf(Not IsDBNull(Rd("tb2_J3201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3201")), "0")
        ' J3205 through J3815 follow the same suffix order as the J22, J25 and J28 set. They read
        ' J32, J35 and J38 from tb2_: first 01 and 05, then 11 and 15.
        J3205.Text = IIf(Not IsDBNull(Rd("tb2_J3205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3205")), "0")
        J3501.Text = IIf(Not IsDBNull(Rd("tb2_J3501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3501")), "0")
        J3505.Text = IIf(Not IsDBNull(Rd("tb2_J3505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3505")), "0")
        J3801.Text = IIf(Not IsDBNull(Rd("tb2_J3801")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3801")), "0")
        J3805.Text = IIf(Not IsDBNull(Rd("tb2_J3805")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3805")), "0")

        ' This is the 11 and 15 set for J32, J35 and J38, in the same order as the tb1_ version.
        J3211.Text = IIf(Not IsDBNull(Rd("tb2_J3211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3211")), "0")
        J3215.Text = IIf(Not IsDBNull(Rd("tb2_J3215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3215")), "0")
        J3511.Text = IIf(Not IsDBNull(Rd("tb2_J3511")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3511")), "0")
        J3515.Text = IIf(Not IsDBNull(Rd("tb2_J3515")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3515")), "0")
        J3811.Text = IIf(Not IsDBNull(Rd("tb2_J3811")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3811")), "0")
        J3815.Text = IIf(Not IsDBNull(Rd("tb2_J3815")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3815")), "0")

        ' J52, J55 and J58 appear only with the suffixes 11 and 15. This method has no 01 or 05
        ' set for them.
        J5211.Text = IIf(Not IsDBNull(Rd("tb2_J5211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5211")), "0")
        J5215.Text = IIf(Not IsDBNull(Rd("tb2_J5215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5215")), "0")
        J5511.Text = IIf(Not IsDBNull(Rd("tb2_J5511")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5511")), "0")
        J5515.Text = IIf(Not IsDBNull(Rd("tb2_J5515")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5515")), "0")
        J5811.Text = IIf(Not IsDBNull(Rd("tb2_J5811")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5811")), "0")
        J5815.Text = IIf(Not IsDBNull(Rd("tb2_J5815")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5815")), "0")

        ' These nine controls combine the J2, J3 and J5 prefixes with the endings 191, 491 and
        ' 791. All of them read tb2_ columns, including the J2 ones, even though every other J2
        ' control here reads tb1_.
        J2191.Text = IIf(Not IsDBNull(Rd("tb2_J2191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2191")), "0")
        J3191.Text = IIf(Not IsDBNull(Rd("tb2_J3191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3191")), "0")
        J5191.Text = IIf(Not IsDBNull(Rd("tb2_J5191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5191")), "0")

        ' The 491 set follows the same J2, J3, J5 order and tb2_ source as the 191 set.
        J2491.Text = IIf(Not IsDBNull(Rd("tb2_J2491")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2491")), "0")
        J3491.Text = IIf(Not IsDBNull(Rd("tb2_J3491")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3491")), "0")
        J5491.Text = IIf(Not IsDBNull(Rd("tb2_J5491")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5491")), "0")

        ' The 791 set is the last display column set. After it, no control on the page is written
        ' by this method.
        J2791.Text = IIf(Not IsDBNull(Rd("tb2_J2791")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2791")), "0")
        J3791.Text = IIf(Not IsDBNull(Rd("tb2_J3791")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3791")), "0")
        J5791.Text = IIf(Not IsDBNull(Rd("tb2_J5791")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5791")), "0")

        ''更新チェック
        gupdchk(0) = ""
        ' The gupdchk slots are filled by index: slot 0 is set to an empty string, and slot 1
        ' takes tb1_UPDCHK. These two UPDCHK reads have no DBNull test, unlike every display
        ' column.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Slot 2 takes tb2_UPDCHK, so the tb1_ and tb2_ values sit at indexes 1 and 2 in that
        ' fixed order.
        gupdchk(2) = Rd("tb2_UPDCHK")

        ' The array goes into session under "UpdChk" only after every control and all three slots
        ' are set. If an earlier statement throws, the session entry is not updated. The method
        ' has no path that returns False, so failure shows up only as an exception.
        Session("UpdChk") = gupdchk

        '正常
        Return True

    End Function

End Class
