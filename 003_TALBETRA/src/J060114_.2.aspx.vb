' Fills the controls of a web form from one ODBC result row whose columns carry tb1_ and tb2_
' prefixes, writing each column into the text control named like the column without its prefix.
' Counts and amounts are shown with thousands separators, ratios with four decimals, and basis and
' category columns are copied unformatted. Null columns become "0" for formatted values and an
' empty string for copied ones. Nine category codes copied from the row are then passed through
' cm.割合区分表示 into the 割合区分 labels, so those codes must be set first. Finally the row's two
' update-check values are kept in the gupdchk array and stored in Session under "UpdChk" for later
' requests of the same session.
Imports Microsoft.Reporting.WebForms

Imports System
Imports System.Web
Imports System.Data.Odbc
Imports System.Drawing.Printing

Imports [CLASS]
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class J060114画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Expects Rd to be positioned on a row, meaning Read has already returned True; otherwise the
    ''' first column access throws. Every column named below must exist in the result set, because
    ''' the OdbcDataReader indexer throws IndexOutOfRangeException for an unknown name, and the
    ''' method then stops part way with the earlier controls already filled.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' IIf is an ordinary function, so both branches are evaluated before the choice is made:
        ' String.Format runs even on a null column, and the IsDBNull test only decides which
        ' string is kept. The pattern ###,###,###,##0 groups by thousands and keeps one digit for
        ' zero, so 1234567 shows as 1,234,567 and 0 shows as 0, the same text as the null default.
        J1021.Text = IIf(IsDBNull(Rd("tb1_J1021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1021")), "0") 'P.①　病床
        ' Counts use the same integer pattern as amounts, so any decimal part in the stored value
        ' is rounded away in the display, for example 12.6 shows as 13.
        J1031.Text = IIf(IsDBNull(Rd("tb1_J1031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1031")), "0") 'P.①　職員数
        ' The 040nn basis columns are not formatted: the raw value passes through IIf as Object
        ' and is converted to text on assignment. A null gives an empty string rather than "0", so
        ' a blank basis control means the column had no value, not zero.
        J104001.Text = IIf(IsDBNull(Rd("tb1_J104001")) = False, Rd("tb1_J104001"), "") 'P.①　基礎額１
        ' Ratios use ##0.0000, which always prints four decimals and rounds beyond them: 0.5 shows
        ' as 0.5000 and 12.34567 as 12.3457. A null ratio shows as plain 0 without decimals, so on
        ' screen it can be told apart from a stored zero, which shows as 0.0000.
        J104401.Text = IIf(IsDBNull(Rd("tb1_J104401")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104401")), "0") 'P.①　割合１
        ' Each numbered entry 01 to 09 is one row of four controls filled in the same order: basis
        ' (040nn), ratio (044nn), standard (041nn) and required (045nn). The last two digits of
        ' both control and column give the row number.
        J104101.Text = IIf(IsDBNull(Rd("tb1_J104101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104101")), "0") 'P.①　基準額１
        ' Required amounts use the integer pattern too, so a value stored with a fraction is
        ' rounded for display only; the stored value is not changed here.
        J104501.Text = IIf(IsDBNull(Rd("tb1_J104501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104501")), "0") 'P.①　所要額１
        J104002.Text = IIf(IsDBNull(Rd("tb1_J104002")) = False, Rd("tb1_J104002"), "") 'P.①　基礎額２
        J104402.Text = IIf(IsDBNull(Rd("tb1_J104402")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104402")), "0") 'P.①　割合２
        J104102.Text = IIf(IsDBNull(Rd("tb1_J104102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104102")), "0") 'P.①　基準額２
        J104502.Text = IIf(IsDBNull(Rd("tb1_J104502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104502")), "0") 'P.①　所要額２
        J104003.Text = IIf(IsDBNull(Rd("tb1_J104003")) = False, Rd("tb1_J104003"), "") 'P.①　基礎額３
        J104403.Text = IIf(IsDBNull(Rd("tb1_J104403")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104403")), "0") 'P.①　割合３
        J104103.Text = IIf(IsDBNull(Rd("tb1_J104103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104103")), "0") 'P.①　基準額３
        J104503.Text = IIf(IsDBNull(Rd("tb1_J104503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104503")), "0") 'P.①　所要額３
        J104004.Text = IIf(IsDBNull(Rd("tb1_J104004")) = False, Rd("tb1_J104004"), "") 'P.①　基礎額４
        J104404.Text = IIf(IsDBNull(Rd("tb1_J104404")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104404")), "0") 'P.①　割合４
        J104104.Text = IIf(IsDBNull(Rd("tb1_J104104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104104")), "0") 'P.①　基準額４
        J104504.Text = IIf(IsDBNull(Rd("tb1_J104504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104504")), "0") 'P.①　所要額４
        J104005.Text = IIf(IsDBNull(Rd("tb1_J104005")) = False, Rd("tb1_J104005"), "") 'P.①　基礎額５
        J104405.Text = IIf(IsDBNull(Rd("tb1_J104405")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104405")), "0") 'P.①　割合５
        J104105.Text = IIf(IsDBNull(Rd("tb1_J104105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104105")), "0") 'P.①　基準額５
        J104505.Text = IIf(IsDBNull(Rd("tb1_J104505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104505")), "0") 'P.①　所要額５
        J104006.Text = IIf(IsDBNull(Rd("tb1_J104006")) = False, Rd("tb1_J104006"), "") 'P.①　基礎額６
        J104406.Text = IIf(IsDBNull(Rd("tb1_J104406")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104406")), "0") 'P.①　割合６
        J104106.Text = IIf(IsDBNull(Rd("tb1_J104106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104106")), "0") 'P.①　基準額６
        J104506.Text = IIf(IsDBNull(Rd("tb1_J104506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104506")), "0") 'P.①　所要額６
        J104007.Text = IIf(IsDBNull(Rd("tb1_J104007")) = False, Rd("tb1_J104007"), "") 'P.①　基礎額７
        J104407.Text = IIf(IsDBNull(Rd("tb1_J104407")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104407")), "0") 'P.①　割合７
        J104107.Text = IIf(IsDBNull(Rd("tb1_J104107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104107")), "0") 'P.①　基準額７
        J104507.Text = IIf(IsDBNull(Rd("tb1_J104507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104507")), "0") 'P.①　所要額７
        J104008.Text = IIf(IsDBNull(Rd("tb1_J104008")) = False, Rd("tb1_J104008"), "") 'P.①　基礎額８
        J104408.Text = IIf(IsDBNull(Rd("tb1_J104408")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104408")), "0") 'P.①　割合８
        J104108.Text = IIf(IsDBNull(Rd("tb1_J104108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104108")), "0") 'P.①　基準額８
        J104508.Text = IIf(IsDBNull(Rd("tb1_J104508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104508")), "0") 'P.①　所要額８
        J104009.Text = IIf(IsDBNull(Rd("tb1_J104009")) = False, Rd("tb1_J104009"), "") 'P.①　基礎額９
        J104409.Text = IIf(IsDBNull(Rd("tb1_J104409")) = False, String.Format("{0:##0.0000}", Rd("tb1_J104409")), "0") 'P.①　割合９
        J104109.Text = IIf(IsDBNull(Rd("tb1_J104109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104109")), "0") 'P.①　基準額９
        J104509.Text = IIf(IsDBNull(Rd("tb1_J104509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J104509")), "0") 'P.①　所要額９
        ' After the nine rows come the section figures and its total; they are shown as stored,
        ' and nothing here adds up the rows or checks the total against its parts.
        J1201.Text = IIf(IsDBNull(Rd("tb1_J1201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1201")), "0") 'P.①　基礎年金
        J1205.Text = IIf(IsDBNull(Rd("tb1_J1205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1205")), "0") 'P.①　職員基本給
        J1211.Text = IIf(IsDBNull(Rd("tb1_J1211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1211")), "0") 'P.①　職員諸手当
        J1215.Text = IIf(IsDBNull(Rd("tb1_J1215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1215")), "0") '計
        ' The second section repeats the first section's layout under the J2 prefix, still from
        ' tb1_ columns, but each of its nine rows also carries a category code J2001nn between the
        ' standard and required values.
        J2021.Text = IIf(IsDBNull(Rd("tb1_J2021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0") 'P.②　病床
        J2031.Text = IIf(IsDBNull(Rd("tb1_J2031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2031")), "0") 'P.②　職員数
        J204001.Text = IIf(IsDBNull(Rd("tb1_J204001")) = False, Rd("tb1_J204001"), "") 'P.②　基礎額１
        J204401.Text = IIf(IsDBNull(Rd("tb1_J204401")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0") 'P.②　割合１
        J204101.Text = IIf(IsDBNull(Rd("tb1_J204101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0") 'P.②　基準額１
        ' Category codes are copied raw with an empty default. Their Text values are read again
        ' after all columns are loaded and passed to cm.割合区分表示, so these assignments must stay
        ' ahead of that step, and a null code reaches it as an empty string.
        J200101.Text = IIf(IsDBNull(Rd("tb1_J200101")) = False, Rd("tb1_J200101"), "") '割合区分１
        J204501.Text = IIf(IsDBNull(Rd("tb1_J204501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0") 'P.②　所要額１
        J204002.Text = IIf(IsDBNull(Rd("tb1_J204002")) = False, Rd("tb1_J204002"), "") 'P.②　基礎額２
        J204402.Text = IIf(IsDBNull(Rd("tb1_J204402")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0") 'P.②　割合２
        J204102.Text = IIf(IsDBNull(Rd("tb1_J204102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0") 'P.②　基準額２
        J200102.Text = IIf(IsDBNull(Rd("tb1_J200102")) = False, Rd("tb1_J200102"), "") '割合区分２
        J204502.Text = IIf(IsDBNull(Rd("tb1_J204502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0") 'P.②　所要額２
        J204003.Text = IIf(IsDBNull(Rd("tb1_J204003")) = False, Rd("tb1_J204003"), "") 'P.②　基礎額３
        J204403.Text = IIf(IsDBNull(Rd("tb1_J204403")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0") 'P.②　割合３
        J204103.Text = IIf(IsDBNull(Rd("tb1_J204103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0") 'P.②　基準額３
        J200103.Text = IIf(IsDBNull(Rd("tb1_J200103")) = False, Rd("tb1_J200103"), "") '割合区分３
        J204503.Text = IIf(IsDBNull(Rd("tb1_J204503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0") 'P.②　所要額３
        J204004.Text = IIf(IsDBNull(Rd("tb1_J204004")) = False, Rd("tb1_J204004"), "") 'P.②　基礎額４
        J204404.Text = IIf(IsDBNull(Rd("tb1_J204404")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0") 'P.②　割合４
        J204104.Text = IIf(IsDBNull(Rd("tb1_J204104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0") 'P.②　基準額４
        J200104.Text = IIf(IsDBNull(Rd("tb1_J200104")) = False, Rd("tb1_J200104"), "") '割合区分４
        J204504.Text = IIf(IsDBNull(Rd("tb1_J204504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0") 'P.②　所要額４
        J204005.Text = IIf(IsDBNull(Rd("tb1_J204005")) = False, Rd("tb1_J204005"), "") 'P.②　基礎額５
        J204405.Text = IIf(IsDBNull(Rd("tb1_J204405")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0") 'P.②　割合５
        J204105.Text = IIf(IsDBNull(Rd("tb1_J204105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0") 'P.②　基準額５
        J200105.Text = IIf(IsDBNull(Rd("tb1_J200105")) = False, Rd("tb1_J200105"), "") '割合区分５
        J204505.Text = IIf(IsDBNull(Rd("tb1_J204505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0") 'P.②　所要額５
        J204006.Text = IIf(IsDBNull(Rd("tb1_J204006")) = False, Rd("tb1_J204006"), "") 'P.②　基礎額６
        J204406.Text = IIf(IsDBNull(Rd("tb1_J204406")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0") 'P.②　割合６
        J204106.Text = IIf(IsDBNull(Rd("tb1_J204106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0") 'P.②　基準額６
        J200106.Text = IIf(IsDBNull(Rd("tb1_J200106")) = False, Rd("tb1_J200106"), "") '割合区分６
        J204506.Text = IIf(IsDBNull(Rd("tb1_J204506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0") 'P.②　所要額６
        J204007.Text = IIf(IsDBNull(Rd("tb1_J204007")) = False, Rd("tb1_J204007"), "") 'P.②　基礎額７
        J204407.Text = IIf(IsDBNull(Rd("tb1_J204407")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0") 'P.②　割合７
        J204107.Text = IIf(IsDBNull(Rd("tb1_J204107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0") 'P.②　基準額７
        J200107.Text = IIf(IsDBNull(Rd("tb1_J200107")) = False, Rd("tb1_J200107"), "") '割合区分７
        J204507.Text = IIf(IsDBNull(Rd("tb1_J204507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0") 'P.②　所要額７
        J204008.Text = IIf(IsDBNull(Rd("tb1_J204008")) = False, Rd("tb1_J204008"), "") 'P.②　基礎額８
        J204408.Text = IIf(IsDBNull(Rd("tb1_J204408")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204408")), "0") 'P.②　割合８
        J204108.Text = IIf(IsDBNull(Rd("tb1_J204108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204108")), "0") 'P.②　基準額８
        J200108.Text = IIf(IsDBNull(Rd("tb1_J200108")) = False, Rd("tb1_J200108"), "") '割合区分８
        J204508.Text = IIf(IsDBNull(Rd("tb1_J204508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204508")), "0") 'P.②　所要額８
        J204009.Text = IIf(IsDBNull(Rd("tb1_J204009")) = False, Rd("tb1_J204009"), "") 'P.②　基礎額９
        J204409.Text = IIf(IsDBNull(Rd("tb1_J204409")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204409")), "0") 'P.②　割合９
        J204109.Text = IIf(IsDBNull(Rd("tb1_J204109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204109")), "0") 'P.②　基準額９
        J200109.Text = IIf(IsDBNull(Rd("tb1_J200109")) = False, Rd("tb1_J200109"), "") '割合区分９
        J204509.Text = IIf(IsDBNull(Rd("tb1_J204509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204509")), "0") 'P.②　所要額９
        ' Totals of the second section, read from tb1_ like the rest of it and formatted with the
        ' same integer pattern.
        J2201.Text = IIf(IsDBNull(Rd("tb1_J2201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0") 'P.②　基礎年金
        J2205.Text = IIf(IsDBNull(Rd("tb1_J2205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0") 'P.②　職員基本給
        J2211.Text = IIf(IsDBNull(Rd("tb1_J2211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2211")), "0") 'P.②　職員諸手当
        J2215.Text = IIf(IsDBNull(Rd("tb1_J2215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2215")), "0") '計
        ' From here every value comes from tb2_ columns. The third section fills only rows 01 to
        ' 07 and has no category codes.
        J3021.Text = IIf(IsDBNull(Rd("tb2_J3021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3021")), "0") 'p.②　病床
        J3031.Text = IIf(IsDBNull(Rd("tb2_J3031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3031")), "0") 'p.②　職員数
        ' The row layout matches the first section: the basis is left raw with an empty default,
        ' the ratio is shown with four decimals, and the standard and required amounts use
        ' thousands separators.
        J304001.Text = IIf(IsDBNull(Rd("tb2_J304001")) = False, Rd("tb2_J304001"), "") 'P.②　基礎額１
        J304401.Text = IIf(IsDBNull(Rd("tb2_J304401")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304401")), "0") 'P.②　割合１
        J304101.Text = IIf(IsDBNull(Rd("tb2_J304101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304101")), "0") 'P.②　基準額１
        J304501.Text = IIf(IsDBNull(Rd("tb2_J304501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304501")), "0") 'P.②　所要額１
        J304002.Text = IIf(IsDBNull(Rd("tb2_J304002")) = False, Rd("tb2_J304002"), "") 'P.②　基礎額２
        J304402.Text = IIf(IsDBNull(Rd("tb2_J304402")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304402")), "0") 'P.②　割合２
        J304102.Text = IIf(IsDBNull(Rd("tb2_J304102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304102")), "0") 'P.②　基準額２
        J304502.Text = IIf(IsDBNull(Rd("tb2_J304502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304502")), "0") 'P.②　所要額２
        J304003.Text = IIf(IsDBNull(Rd("tb2_J304003")) = False, Rd("tb2_J304003"), "") 'P.②　基礎額３
        J304403.Text = IIf(IsDBNull(Rd("tb2_J304403")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304403")), "0") 'P.②　割合３
        J304103.Text = IIf(IsDBNull(Rd("tb2_J304103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304103")), "0") 'P.②　基準額３
        J304503.Text = IIf(IsDBNull(Rd("tb2_J304503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304503")), "0") 'P.②　所要額３
        J304004.Text = IIf(IsDBNull(Rd("tb2_J304004")) = False, Rd("tb2_J304004"), "") 'P.②　基礎額４
        J304404.Text = IIf(IsDBNull(Rd("tb2_J304404")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304404")), "0") 'P.②　割合４
        J304104.Text = IIf(IsDBNull(Rd("tb2_J304104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304104")), "0") 'P.②　基準額４
        J304504.Text = IIf(IsDBNull(Rd("tb2_J304504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304504")), "0") 'P.②　所要額４
        J304005.Text = IIf(IsDBNull(Rd("tb2_J304005")) = False, Rd("tb2_J304005"), "") 'P.②　基礎額５
        J304405.Text = IIf(IsDBNull(Rd("tb2_J304405")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304405")), "0") 'P.②　割合５
        J304105.Text = IIf(IsDBNull(Rd("tb2_J304105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304105")), "0") 'P.②　基準額５
        J304505.Text = IIf(IsDBNull(Rd("tb2_J304505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304505")), "0") 'P.②　所要額５
        J304006.Text = IIf(IsDBNull(Rd("tb2_J304006")) = False, Rd("tb2_J304006"), "") 'P.②　基礎額６
        J304406.Text = IIf(IsDBNull(Rd("tb2_J304406")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304406")), "0") 'P.②　割合６
        J304106.Text = IIf(IsDBNull(Rd("tb2_J304106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304106")), "0") 'P.②　基準額６
        J304506.Text = IIf(IsDBNull(Rd("tb2_J304506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304506")), "0") 'P.②　所要額６
        J304007.Text = IIf(IsDBNull(Rd("tb2_J304007")) = False, Rd("tb2_J304007"), "") 'P.②　基礎額７
        J304407.Text = IIf(IsDBNull(Rd("tb2_J304407")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304407")), "0") 'P.②　割合７
        J304107.Text = IIf(IsDBNull(Rd("tb2_J304107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304107")), "0") 'P.②　基準額７
        J304507.Text = IIf(IsDBNull(Rd("tb2_J304507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304507")), "0") 'P.②　所要額７
        ' Third-section figures and total, again taken as stored with no cross-check against the
        ' seven rows above.
        J3201.Text = IIf(IsDBNull(Rd("tb2_J3201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3201")), "0") 'P.②　基礎年金
        J3205.Text = IIf(IsDBNull(Rd("tb2_J3205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3205")), "0") 'P.②　職員基本給
        J3211.Text = IIf(IsDBNull(Rd("tb2_J3211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3211")), "0") 'P.②　職員諸手当
        J3215.Text = IIf(IsDBNull(Rd("tb2_J3215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3215")), "0") '計
        ' The fourth section has the same shape as the third: tb2_ columns, seven rows of four
        ' controls, no category codes.
        J4021.Text = IIf(IsDBNull(Rd("tb2_J4021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4021")), "0") 'p.②　病床
        J4031.Text = IIf(IsDBNull(Rd("tb2_J4031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4031")), "0") 'p.②　職員数
        ' Row 01 of the fourth section; the column suffixes follow the same 040, 044, 041 and 045
        ' pattern as every other section.
        J404001.Text = IIf(IsDBNull(Rd("tb2_J404001")) = False, Rd("tb2_J404001"), "") 'P.②　基礎額１
        J404401.Text = IIf(IsDBNull(Rd("tb2_J404401")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404401")), "0") 'P.②　割合１
        J404101.Text = IIf(IsDBNull(Rd("tb2_J404101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404101")), "0") 'P.②　基準額１
        J404501.Text = IIf(IsDBNull(Rd("tb2_J404501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404501")), "0") 'P.②　所要額１
        J404002.Text = IIf(IsDBNull(Rd("tb2_J404002")) = False, Rd("tb2_J404002"), "") 'P.②　基礎額２
        J404402.Text = IIf(IsDBNull(Rd("tb2_J404402")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404402")), "0") 'P.②　割合２
        J404102.Text = IIf(IsDBNull(Rd("tb2_J404102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404102")), "0") 'P.②　基準額２
        J404502.Text = IIf(IsDBNull(Rd("tb2_J404502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404502")), "0") 'P.②　所要額２
        J404003.Text = IIf(IsDBNull(Rd("tb2_J404003")) = False, Rd("tb2_J404003"), "") 'P.②　基礎額３
        J404403.Text = IIf(IsDBNull(Rd("tb2_J404403")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404403")), "0") 'P.②　割合３
        J404103.Text = IIf(IsDBNull(Rd("tb2_J404103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404103")), "0") 'P.②　基準額３
        J404503.Text = IIf(IsDBNull(Rd("tb2_J404503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404503")), "0") 'P.②　所要額３
        J404004.Text = IIf(IsDBNull(Rd("tb2_J404004")) = False, Rd("tb2_J404004"), "") 'P.②　基礎額４
        J404404.Text = IIf(IsDBNull(Rd("tb2_J404404")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404404")), "0") 'P.②　割合４
        J404104.Text = IIf(IsDBNull(Rd("tb2_J404104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404104")), "0") 'P.②　基準額４
        J404504.Text = IIf(IsDBNull(Rd("tb2_J404504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404504")), "0") 'P.②　所要額４
        J404005.Text = IIf(IsDBNull(Rd("tb2_J404005")) = False, Rd("tb2_J404005"), "") 'P.②　基礎額５
        J404405.Text = IIf(IsDBNull(Rd("tb2_J404405")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404405")), "0") 'P.②　割合５
        J404105.Text = IIf(IsDBNull(Rd("tb2_J404105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404105")), "0") 'P.②　基準額５
        J404505.Text = IIf(IsDBNull(Rd("tb2_J404505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404505")), "0") 'P.②　所要額５
        J404006.Text = IIf(IsDBNull(Rd("tb2_J404006")) = False, Rd("tb2_J404006"), "") 'P.②　基礎額６
        J404406.Text = IIf(IsDBNull(Rd("tb2_J404406")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404406")), "0") 'P.②　割合６
        J404106.Text = IIf(IsDBNull(Rd("tb2_J404106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404106")), "0") 'P.②　基準額６
        J404506.Text = IIf(IsDBNull(Rd("tb2_J404506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404506")), "0") 'P.②　所要額６
        J404007.Text = IIf(IsDBNull(Rd("tb2_J404007")) = False, Rd("tb2_J404007"), "") 'P.②　基礎額７
        J404407.Text = IIf(IsDBNull(Rd("tb2_J404407")) = False, String.Format("{0:##0.0000}", Rd("tb2_J404407")), "0") 'P.②　割合７
        J404107.Text = IIf(IsDBNull(Rd("tb2_J404107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404107")), "0") 'P.②　基準額７
        J404507.Text = IIf(IsDBNull(Rd("tb2_J404507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J404507")), "0") 'P.②　所要額７
        ' Fourth-section figures and total, formatted with the integer pattern and defaulting to
        ' "0" on null.
        J4201.Text = IIf(IsDBNull(Rd("tb2_J4201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4201")), "0") 'P.②　基礎年金
        J4205.Text = IIf(IsDBNull(Rd("tb2_J4205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4205")), "0") 'P.②　職員基本給
        J4211.Text = IIf(IsDBNull(Rd("tb2_J4211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4211")), "0") 'P.②　職員諸手当
        J4215.Text = IIf(IsDBNull(Rd("tb2_J4215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4215")), "0") '計
        ' The fifth group fills only two values, J5211 and J5215, with no row detail before them.
        J5211.Text = IIf(IsDBNull(Rd("tb2_J5211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5211")), "0") 'p.③　基礎年金
        J5215.Text = IIf(IsDBNull(Rd("tb2_J5215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5215")), "0") 'p.③　職員基本給
        ' The five 191 values, one for each prefix J1 to J5, all come from tb2_ columns, including
        ' J1191 and J2191, whose other values in the first two sections come from tb1_. A query
        ' change must keep these names under the tb2_ prefix.
        J1191.Text = IIf(IsDBNull(Rd("tb2_J1191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J1191")), "0")
        J2191.Text = IIf(IsDBNull(Rd("tb2_J2191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2191")), "0")
        J3191.Text = IIf(IsDBNull(Rd("tb2_J3191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3191")), "0")
        J4191.Text = IIf(IsDBNull(Rd("tb2_J4191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J4191")), "0")
        ' This is the last display column; after it the method only derives the category labels
        ' and saves the update-check values.
        J5191.Text = IIf(IsDBNull(Rd("tb2_J5191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5191")), "0")

        '割合区分名称取得
        割合区分01.Text = cm.割合区分表示(J200101.Text)
        割合区分02.Text = cm.割合区分表示(J200102.Text)
        割合区分03.Text = cm.割合区分表示(J200103.Text)
        割合区分04.Text = cm.割合区分表示(J200104.Text)
        割合区分05.Text = cm.割合区分表示(J200105.Text)
        割合区分06.Text = cm.割合区分表示(J200106.Text)
        割合区分07.Text = cm.割合区分表示(J200107.Text)
        割合区分08.Text = cm.割合区分表示(J200108.Text)
        割合区分09.Text = cm.割合区分表示(J200109.Text)

            ''更新チェック用日付の保持
            gupdchk(0) = ""
            ' gupdchk must already hold at least three elements, since index 2 is written. Slot 0
            ' is reset to an empty string above, slot 1 takes the tb1_ update-check value and slot
            ' 2 the tb2_ one. Unlike the display columns, these two are read without an IsDBNull
            ' test.
            gupdchk(1) = Rd("tb1_UPDCHK")
            gupdchk(2) = Rd("tb2_UPDCHK")
            ' The array goes into session state under the key UpdChk, so these values stay
            ' available to later requests of the same session after this response ends. Any code
            ' that reads the key depends on this slot order: empty, tb1_, tb2_.
            Session("UpdChk") = gupdchk

        ' The only return path gives True, so a caller cannot tell a failure from the result;
        ' problems such as a missing column or a reader without a current row show up as
        ' exceptions instead.
        Return True
    End Function

End Class
