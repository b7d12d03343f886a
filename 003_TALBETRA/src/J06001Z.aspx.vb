' Fills a read-only form from one record of an ODBC query: Gamen_Set takes a reader already on its
' row and copies each column into the web control of the same name minus the tb1_ prefix. It
' writes header text, two fifteen-row tables and their stored totals first. It then passes each
' table 1 category text to 割合区分表示 to set the matching label, so that label block must stay after
' the rows. Two date columns are laid out through cm.CreateItemStringWithYear for Label2003 and
' Label2004. Last, tb1_UPDCHK goes into the gupdchk field and the whole array is kept in
' Session("UpdChk").
Imports System.Data.Odbc

Partial Public Class J06001Z画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Copies one record into the form: for each of two fifteen-row tables a name, amounts and a
    ''' ratio per row, then the table totals, the category labels, two formatted dates and the
    ''' update-check value. Rd must already be on a row and expose every tb1_ column read here; an
    ''' unread reader or a missing column throws, and the exception leaves the page partly filled. A
    ''' normal return is always True.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean                  '項目別内表示処理

        ' IIf evaluates both branches before choosing, so the value branch is read even when the
        ' column is null; a branch here must never throw on DBNull. The chosen Object is converted
        ' to text on assignment, so if the column holds a date it shows in the current culture's
        ' default form, not the layout built for Label2003 below.
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), Rd("tb1_J0012"), "")
        ' tb1_J0019 is read here as plain converted text and again in the date block further down,
        ' where it is parsed and laid out for Label2004. The two controls can therefore show the
        ' same value in different forms, and a change to this column's type affects both places.
        J0019.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), Rd("tb1_J0019"), "")

        ' Each of rows 01 to 15 fills eight controls whose last two digits give the row number;
        ' every control reads the column of the same name with the tb1_ prefix.
        J104001.Text = IIf(Not IsDBNull(Rd("tb1_J104001")), Rd("tb1_J104001"), "")
        ' Amount columns group thousands and always keep at least one digit: 1234567 shows
        ' "1,234,567", zero shows "0", and a fraction is rounded off, so 1234.6 shows "1,235".
        ' Values longer than the pattern still show every digit. A null amount also shows "0", so
        ' null and zero look the same on screen.
        J104101.Text = IIf(Not IsDBNull(Rd("tb1_J104101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104101")), "0")
        ' This text is later the input to 割合区分表示 for 割合区分01, so it must be set before the label
        ' block runs; a null column passes "" to it. The same holds for every J2001nn row and its
        ' 割合区分nn label.
        J200101.Text = IIf(Not IsDBNull(Rd("tb1_J200101")), Rd("tb1_J200101"), "")
        ' The pattern has a single section, so a negative amount keeps its minus sign in front of
        ' the grouped digits: -1234 shows "-1,234" and -0.4 rounds to show "-0" or "0" depending
        ' on the value's type.
        J104201.Text = IIf(Not IsDBNull(Rd("tb1_J104201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104201")), "0")
        ' String.Format applies the pattern only to values that accept a format string. If the
        ' provider hands this column back as text, the pattern is ignored and "1234" shows as
        ' "1234" with no grouping.
        J104701.Text = IIf(Not IsDBNull(Rd("tb1_J104701")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104701")), "0")
        ' Grouping follows the current culture, because the comma in the pattern means the
        ' culture's group separator. In a culture that groups with a dot, 1234567 shows
        ' "1.234.567".
        J104801.Text = IIf(Not IsDBNull(Rd("tb1_J104801")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104801")), "0")
        ' Ratio columns always show four decimals: 0.125 shows "0.1250" and 12.34567 shows
        ' "12.3457". A null ratio shows "0", while a stored zero shows "0.0000".
        J104401.Text = IIf(Not IsDBNull(Rd("tb1_J104401")), String.Format("{0:##0.0000}", Rd("tb1_J104401")), "0")
        ' The ratio column 4 is written before column 5, out of numeric order. Each line writes
        ' only its own control, so the order of lines within a row has no effect on what is shown.
        J104501.Text = IIf(Not IsDBNull(Rd("tb1_J104501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104501")), "0")
        ' Row 02 starts here and repeats row 01's eight lines with only the two-digit suffix
        ' changed. There is no loop, so a new column must be added to all fifteen rows by hand,
        ' and a wrong suffix on one line reads or writes another row's field.
        J104002.Text = IIf(Not IsDBNull(Rd("tb1_J104002")), Rd("tb1_J104002"), "")
        J104102.Text = IIf(Not IsDBNull(Rd("tb1_J104102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104102")), "0")
        ' Category text is copied unchanged, including any trailing blanks the column returns.
        ' That exact text is what 割合区分表示 later receives for 割合区分02.
        J200102.Text = IIf(Not IsDBNull(Rd("tb1_J200102")), Rd("tb1_J200102"), "")
        ' Column 2 amounts take the same fallback as column 1: a null gives "0", never "", unlike
        ' the name and category columns of the same row.
        J104202.Text = IIf(Not IsDBNull(Rd("tb1_J104202")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104202")), "0")
        J104702.Text = IIf(Not IsDBNull(Rd("tb1_J104702")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104702")), "0")
        J104802.Text = IIf(Not IsDBNull(Rd("tb1_J104802")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104802")), "0")
        ' The ratio pattern has no group separator, and its three integer places grow as needed.
        ' So -0.5 shows "-0.5000" and 1234.5 shows "1234.5000", without a comma.
        J104402.Text = IIf(Not IsDBNull(Rd("tb1_J104402")), String.Format("{0:##0.0000}", Rd("tb1_J104402")), "0")
        J104502.Text = IIf(Not IsDBNull(Rd("tb1_J104502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104502")), "0")
        ' Row 03 begins here. From this row to row 15, each row has the same eight lines, formats
        ' and null fallbacks as row 01.
        J104003.Text = IIf(Not IsDBNull(Rd("tb1_J104003")), Rd("tb1_J104003"), "")
        J104103.Text = IIf(Not IsDBNull(Rd("tb1_J104103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104103")), "0")
        J200103.Text = IIf(Not IsDBNull(Rd("tb1_J200103")), Rd("tb1_J200103"), "")
        J104203.Text = IIf(Not IsDBNull(Rd("tb1_J104203")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104203")), "0")
        J104703.Text = IIf(Not IsDBNull(Rd("tb1_J104703")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104703")), "0")
        J104803.Text = IIf(Not IsDBNull(Rd("tb1_J104803")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104803")), "0")
        J104403.Text = IIf(Not IsDBNull(Rd("tb1_J104403")), String.Format("{0:##0.0000}", Rd("tb1_J104403")), "0")
        J104503.Text = IIf(Not IsDBNull(Rd("tb1_J104503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104503")), "0")
        ' Assigning IIf's Object result straight to Text relies on late-bound conversion, which
        ' compiles only with Option Strict Off. Turning that option on would reject every line of
        ' this form.
        J104004.Text = IIf(Not IsDBNull(Rd("tb1_J104004")), Rd("tb1_J104004"), "")
        J104104.Text = IIf(Not IsDBNull(Rd("tb1_J104104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104104")), "0")
        J200104.Text = IIf(Not IsDBNull(Rd("tb1_J200104")), Rd("tb1_J200104"), "")
        J104204.Text = IIf(Not IsDBNull(Rd("tb1_J104204")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104204")), "0")
        J104704.Text = IIf(Not IsDBNull(Rd("tb1_J104704")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104704")), "0")
        J104804.Text = IIf(Not IsDBNull(Rd("tb1_J104804")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104804")), "0")
        J104404.Text = IIf(Not IsDBNull(Rd("tb1_J104404")), String.Format("{0:##0.0000}", Rd("tb1_J104404")), "0")
        J104504.Text = IIf(Not IsDBNull(Rd("tb1_J104504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104504")), "0")
        ' Name columns (suffix 040nn) and category columns fall back to "", while amounts and
        ' ratios fall back to "0". A row whose columns are all null therefore shows a blank name
        ' and category, "0" in every amount and "0" as the ratio.
        J104005.Text = IIf(Not IsDBNull(Rd("tb1_J104005")), Rd("tb1_J104005"), "")
        J104105.Text = IIf(Not IsDBNull(Rd("tb1_J104105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104105")), "0")
        J200105.Text = IIf(Not IsDBNull(Rd("tb1_J200105")), Rd("tb1_J200105"), "")
        J104205.Text = IIf(Not IsDBNull(Rd("tb1_J104205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104205")), "0")
        J104705.Text = IIf(Not IsDBNull(Rd("tb1_J104705")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104705")), "0")
        J104805.Text = IIf(Not IsDBNull(Rd("tb1_J104805")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104805")), "0")
        J104405.Text = IIf(Not IsDBNull(Rd("tb1_J104405")), String.Format("{0:##0.0000}", Rd("tb1_J104405")), "0")
        J104505.Text = IIf(Not IsDBNull(Rd("tb1_J104505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104505")), "0")
        J104006.Text = IIf(Not IsDBNull(Rd("tb1_J104006")), Rd("tb1_J104006"), "")
        J104106.Text = IIf(Not IsDBNull(Rd("tb1_J104106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104106")), "0")
        J200106.Text = IIf(Not IsDBNull(Rd("tb1_J200106")), Rd("tb1_J200106"), "")
        J104206.Text = IIf(Not IsDBNull(Rd("tb1_J104206")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104206")), "0")
        J104706.Text = IIf(Not IsDBNull(Rd("tb1_J104706")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104706")), "0")
        J104806.Text = IIf(Not IsDBNull(Rd("tb1_J104806")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104806")), "0")
        J104406.Text = IIf(Not IsDBNull(Rd("tb1_J104406")), String.Format("{0:##0.0000}", Rd("tb1_J104406")), "0")
        J104506.Text = IIf(Not IsDBNull(Rd("tb1_J104506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104506")), "0")
        J104007.Text = IIf(Not IsDBNull(Rd("tb1_J104007")), Rd("tb1_J104007"), "")
        J104107.Text = IIf(Not IsDBNull(Rd("tb1_J104107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104107")), "0")
        J200107.Text = IIf(Not IsDBNull(Rd("tb1_J200107")), Rd("tb1_J200107"), "")
        J104207.Text = IIf(Not IsDBNull(Rd("tb1_J104207")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104207")), "0")
        J104707.Text = IIf(Not IsDBNull(Rd("tb1_J104707")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104707")), "0")
        J104807.Text = IIf(Not IsDBNull(Rd("tb1_J104807")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104807")), "0")
        J104407.Text = IIf(Not IsDBNull(Rd("tb1_J104407")), String.Format("{0:##0.0000}", Rd("tb1_J104407")), "0")
        J104507.Text = IIf(Not IsDBNull(Rd("tb1_J104507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104507")), "0")
        ' The pattern changes only the text shown. The control holds a string such as "1,235", so
        ' any code that reads these Text values back gets grouped, rounded text rather than the
        ' stored number.
        J104008.Text = IIf(Not IsDBNull(Rd("tb1_J104008")), Rd("tb1_J104008"), "")
        J104108.Text = IIf(Not IsDBNull(Rd("tb1_J104108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104108")), "0")
        J200108.Text = IIf(Not IsDBNull(Rd("tb1_J200108")), Rd("tb1_J200108"), "")
        J104208.Text = IIf(Not IsDBNull(Rd("tb1_J104208")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104208")), "0")
        J104708.Text = IIf(Not IsDBNull(Rd("tb1_J104708")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104708")), "0")
        J104808.Text = IIf(Not IsDBNull(Rd("tb1_J104808")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104808")), "0")
        J104408.Text = IIf(Not IsDBNull(Rd("tb1_J104408")), String.Format("{0:##0.0000}", Rd("tb1_J104408")), "0")
        J104508.Text = IIf(Not IsDBNull(Rd("tb1_J104508")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104508")), "0")
        ' Within this method, only the category controls (J2001nn) are read back after being
        ' written. The amount, ratio and name controls are set here and not used again.
        J104009.Text = IIf(Not IsDBNull(Rd("tb1_J104009")), Rd("tb1_J104009"), "")
        J104109.Text = IIf(Not IsDBNull(Rd("tb1_J104109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104109")), "0")
        J200109.Text = IIf(Not IsDBNull(Rd("tb1_J200109")), Rd("tb1_J200109"), "")
        J104209.Text = IIf(Not IsDBNull(Rd("tb1_J104209")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104209")), "0")
        J104709.Text = IIf(Not IsDBNull(Rd("tb1_J104709")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104709")), "0")
        J104809.Text = IIf(Not IsDBNull(Rd("tb1_J104809")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104809")), "0")
        J104409.Text = IIf(Not IsDBNull(Rd("tb1_J104409")), String.Format("{0:##0.0000}", Rd("tb1_J104409")), "0")
        J104509.Text = IIf(Not IsDBNull(Rd("tb1_J104509")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104509")), "0")
        J104010.Text = IIf(Not IsDBNull(Rd("tb1_J104010")), Rd("tb1_J104010"), "")
        J104110.Text = IIf(Not IsDBNull(Rd("tb1_J104110")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104110")), "0")
        J200110.Text = IIf(Not IsDBNull(Rd("tb1_J200110")), Rd("tb1_J200110"), "")
        J104210.Text = IIf(Not IsDBNull(Rd("tb1_J104210")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104210")), "0")
        J104710.Text = IIf(Not IsDBNull(Rd("tb1_J104710")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104710")), "0")
        J104810.Text = IIf(Not IsDBNull(Rd("tb1_J104810")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104810")), "0")
        J104410.Text = IIf(Not IsDBNull(Rd("tb1_J104410")), String.Format("{0:##0.0000}", Rd("tb1_J104410")), "0")
        J104510.Text = IIf(Not IsDBNull(Rd("tb1_J104510")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104510")), "0")
        J104011.Text = IIf(Not IsDBNull(Rd("tb1_J104011")), Rd("tb1_J104011"), "")
        J104111.Text = IIf(Not IsDBNull(Rd("tb1_J104111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104111")), "0")
        J200111.Text = IIf(Not IsDBNull(Rd("tb1_J200111")), Rd("tb1_J200111"), "")
        J104211.Text = IIf(Not IsDBNull(Rd("tb1_J104211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104211")), "0")
        J104711.Text = IIf(Not IsDBNull(Rd("tb1_J104711")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104711")), "0")
        J104811.Text = IIf(Not IsDBNull(Rd("tb1_J104811")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104811")), "0")
        J104411.Text = IIf(Not IsDBNull(Rd("tb1_J104411")), String.Format("{0:##0.0000}", Rd("tb1_J104411")), "0")
        J104511.Text = IIf(Not IsDBNull(Rd("tb1_J104511")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104511")), "0")
        J104012.Text = IIf(Not IsDBNull(Rd("tb1_J104012")), Rd("tb1_J104012"), "")
        J104112.Text = IIf(Not IsDBNull(Rd("tb1_J104112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104112")), "0")
        J200112.Text = IIf(Not IsDBNull(Rd("tb1_J200112")), Rd("tb1_J200112"), "")
        J104212.Text = IIf(Not IsDBNull(Rd("tb1_J104212")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104212")), "0")
        J104712.Text = IIf(Not IsDBNull(Rd("tb1_J104712")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104712")), "0")
        J104812.Text = IIf(Not IsDBNull(Rd("tb1_J104812")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104812")), "0")
        J104412.Text = IIf(Not IsDBNull(Rd("tb1_J104412")), String.Format("{0:##0.0000}", Rd("tb1_J104412")), "0")
        J104512.Text = IIf(Not IsDBNull(Rd("tb1_J104512")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104512")), "0")
        J104013.Text = IIf(Not IsDBNull(Rd("tb1_J104013")), Rd("tb1_J104013"), "")
        J104113.Text = IIf(Not IsDBNull(Rd("tb1_J104113")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104113")), "0")
        J200113.Text = IIf(Not IsDBNull(Rd("tb1_J200113")), Rd("tb1_J200113"), "")
        J104213.Text = IIf(Not IsDBNull(Rd("tb1_J104213")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104213")), "0")
        J104713.Text = IIf(Not IsDBNull(Rd("tb1_J104713")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104713")), "0")
        J104813.Text = IIf(Not IsDBNull(Rd("tb1_J104813")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104813")), "0")
        J104413.Text = IIf(Not IsDBNull(Rd("tb1_J104413")), String.Format("{0:##0.0000}", Rd("tb1_J104413")), "0")
        J104513.Text = IIf(Not IsDBNull(Rd("tb1_J104513")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104513")), "0")
        J104014.Text = IIf(Not IsDBNull(Rd("tb1_J104014")), Rd("tb1_J104014"), "")
        J104114.Text = IIf(Not IsDBNull(Rd("tb1_J104114")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104114")), "0")
        J200114.Text = IIf(Not IsDBNull(Rd("tb1_J200114")), Rd("tb1_J200114"), "")
        J104214.Text = IIf(Not IsDBNull(Rd("tb1_J104214")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104214")), "0")
        J104714.Text = IIf(Not IsDBNull(Rd("tb1_J104714")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104714")), "0")
        J104814.Text = IIf(Not IsDBNull(Rd("tb1_J104814")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104814")), "0")
        J104414.Text = IIf(Not IsDBNull(Rd("tb1_J104414")), String.Format("{0:##0.0000}", Rd("tb1_J104414")), "0")
        J104514.Text = IIf(Not IsDBNull(Rd("tb1_J104514")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104514")), "0")
        ' Row 15 is the last row of table 1. The label block below covers exactly rows 01 to 15,
        ' so a sixteenth row would need new controls, new lines here and a new label line.
        J104015.Text = IIf(Not IsDBNull(Rd("tb1_J104015")), Rd("tb1_J104015"), "")
        J104115.Text = IIf(Not IsDBNull(Rd("tb1_J104115")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104115")), "0")
        J200115.Text = IIf(Not IsDBNull(Rd("tb1_J200115")), Rd("tb1_J200115"), "")
        J104215.Text = IIf(Not IsDBNull(Rd("tb1_J104215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104215")), "0")
        J104715.Text = IIf(Not IsDBNull(Rd("tb1_J104715")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104715")), "0")
        J104815.Text = IIf(Not IsDBNull(Rd("tb1_J104815")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104815")), "0")
        J104415.Text = IIf(Not IsDBNull(Rd("tb1_J104415")), String.Format("{0:##0.0000}", Rd("tb1_J104415")), "0")
        J104515.Text = IIf(Not IsDBNull(Rd("tb1_J104515")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104515")), "0")
        ' Totals come straight from the record; nothing here adds up the row amounts, so a total
        ' can differ from the rows shown above it. The order of these five lines has no effect.
        J1201.Text = IIf(Not IsDBNull(Rd("tb1_J1201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1201")), "0")
        ' Totals exist for row columns 1, 2, 7, 8 and 5, in the order the rows list them. The
        ' category column and the ratio column 4 have no total.
        J1202.Text = IIf(Not IsDBNull(Rd("tb1_J1202")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1202")), "0")
        J1207.Text = IIf(Not IsDBNull(Rd("tb1_J1207")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1207")), "0")
        J1208.Text = IIf(Not IsDBNull(Rd("tb1_J1208")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1208")), "0")
        J1205.Text = IIf(Not IsDBNull(Rd("tb1_J1205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1205")), "0")

        ' Table 2 rows follow the table 1 layout without a J2002nn category column, so this table
        ' gets no category labels.
        J204001.Text = IIf(Not IsDBNull(Rd("tb1_J204001")), Rd("tb1_J204001"), "")
        ' Table 2 amounts use the same pattern as table 1, so -1234 shows "-1,234" and 1234.6
        ' shows "1,235" here as well.
        J204101.Text = IIf(Not IsDBNull(Rd("tb1_J204101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")
        J204201.Text = IIf(Not IsDBNull(Rd("tb1_J204201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204201")), "0")
        J204701.Text = IIf(Not IsDBNull(Rd("tb1_J204701")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204701")), "0")
        J204801.Text = IIf(Not IsDBNull(Rd("tb1_J204801")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204801")), "0")
        ' Table 2 ratios use the same four-decimal pattern: 0.125 shows "0.1250" and a null column
        ' shows "0".
        J204401.Text = IIf(Not IsDBNull(Rd("tb1_J204401")), String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
        J204501.Text = IIf(Not IsDBNull(Rd("tb1_J204501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")
        ' Each table 2 row has seven lines instead of eight. The order otherwise matches table 1
        ' column for column, from suffix 01 to 15.
        J204002.Text = IIf(Not IsDBNull(Rd("tb1_J204002")), Rd("tb1_J204002"), "")
        J204102.Text = IIf(Not IsDBNull(Rd("tb1_J204102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")
        J204202.Text = IIf(Not IsDBNull(Rd("tb1_J204202")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204202")), "0")
        J204702.Text = IIf(Not IsDBNull(Rd("tb1_J204702")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204702")), "0")
        J204802.Text = IIf(Not IsDBNull(Rd("tb1_J204802")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204802")), "0")
        J204402.Text = IIf(Not IsDBNull(Rd("tb1_J204402")), String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")
        J204502.Text = IIf(Not IsDBNull(Rd("tb1_J204502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")
        J204003.Text = IIf(Not IsDBNull(Rd("tb1_J204003")), Rd("tb1_J204003"), "")
        J204103.Text = IIf(Not IsDBNull(Rd("tb1_J204103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")
        J204203.Text = IIf(Not IsDBNull(Rd("tb1_J204203")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204203")), "0")
        J204703.Text = IIf(Not IsDBNull(Rd("tb1_J204703")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204703")), "0")
        J204803.Text = IIf(Not IsDBNull(Rd("tb1_J204803")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204803")), "0")
        J204403.Text = IIf(Not IsDBNull(Rd("tb1_J204403")), String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")
        J204503.Text = IIf(Not IsDBNull(Rd("tb1_J204503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")
        J204004.Text = IIf(Not IsDBNull(Rd("tb1_J204004")), Rd("tb1_J204004"), "")
        J204104.Text = IIf(Not IsDBNull(Rd("tb1_J204104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")
        J204204.Text = IIf(Not IsDBNull(Rd("tb1_J204204")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204204")), "0")
        J204704.Text = IIf(Not IsDBNull(Rd("tb1_J204704")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204704")), "0")
        J204804.Text = IIf(Not IsDBNull(Rd("tb1_J204804")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204804")), "0")
        J204404.Text = IIf(Not IsDBNull(Rd("tb1_J204404")), String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")
        J204504.Text = IIf(Not IsDBNull(Rd("tb1_J204504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")
        J204005.Text = IIf(Not IsDBNull(Rd("tb1_J204005")), Rd("tb1_J204005"), "")
        J204105.Text = IIf(Not IsDBNull(Rd("tb1_J204105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")
        J204205.Text = IIf(Not IsDBNull(Rd("tb1_J204205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204205")), "0")
        J204705.Text = IIf(Not IsDBNull(Rd("tb1_J204705")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204705")), "0")
        J204805.Text = IIf(Not IsDBNull(Rd("tb1_J204805")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204805")), "0")
        J204405.Text = IIf(Not IsDBNull(Rd("tb1_J204405")), String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")
        J204505.Text = IIf(Not IsDBNull(Rd("tb1_J204505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")
        J204006.Text = IIf(Not IsDBNull(Rd("tb1_J204006")), Rd("tb1_J204006"), "")
        J204106.Text = IIf(Not IsDBNull(Rd("tb1_J204106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")
        J204206.Text = IIf(Not IsDBNull(Rd("tb1_J204206")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204206")), "0")
        J204706.Text = IIf(Not IsDBNull(Rd("tb1_J204706")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204706")), "0")
        J204806.Text = IIf(Not IsDBNull(Rd("tb1_J204806")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204806")), "0")
        J204406.Text = IIf(Not IsDBNull(Rd("tb1_J204406")), String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")
        J204506.Text = IIf(Not IsDBNull(Rd("tb1_J204506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")
        J204007.Text = IIf(Not IsDBNull(Rd("tb1_J204007")), Rd("tb1_J204007"), "")
        J204107.Text = IIf(Not IsDBNull(Rd("tb1_J204107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")
        J204207.Text = IIf(Not IsDBNull(Rd("tb1_J204207")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204207")), "0")
        J204707.Text = IIf(Not IsDBNull(Rd("tb1_J204707")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204707")), "0")
        J204807.Text = IIf(Not IsDBNull(Rd("tb1_J204807")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204807")), "0")
        J204407.Text = IIf(Not IsDBNull(Rd("tb1_J204407")), String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")
        J204507.Text = IIf(Not IsDBNull(Rd("tb1_J204507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")
        J204008.Text = IIf(Not IsDBNull(Rd("tb1_J204008")), Rd("tb1_J204008"), "")
        J204108.Text = IIf(Not IsDBNull(Rd("tb1_J204108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204108")), "0")
        J204208.Text = IIf(Not IsDBNull(Rd("tb1_J204208")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204208")), "0")
        J204708.Text = IIf(Not IsDBNull(Rd("tb1_J204708")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204708")), "0")
        J204808.Text = IIf(Not IsDBNull(Rd("tb1_J204808")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204808")), "0")
        J204408.Text = IIf(Not IsDBNull(Rd("tb1_J204408")), String.Format("{0:##0.0000}", Rd("tb1_J204408")), "0")
        J204508.Text = IIf(Not IsDBNull(Rd("tb1_J204508")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204508")), "0")
        J204009.Text = IIf(Not IsDBNull(Rd("tb1_J204009")), Rd("tb1_J204009"), "")
        J204109.Text = IIf(Not IsDBNull(Rd("tb1_J204109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204109")), "0")
        J204209.Text = IIf(Not IsDBNull(Rd("tb1_J204209")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204209")), "0")
        J204709.Text = IIf(Not IsDBNull(Rd("tb1_J204709")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204709")), "0")
        J204809.Text = IIf(Not IsDBNull(Rd("tb1_J204809")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204809")), "0")
        J204409.Text = IIf(Not IsDBNull(Rd("tb1_J204409")), String.Format("{0:##0.0000}", Rd("tb1_J204409")), "0")
        J204509.Text = IIf(Not IsDBNull(Rd("tb1_J204509")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204509")), "0")
        J204010.Text = IIf(Not IsDBNull(Rd("tb1_J204010")), Rd("tb1_J204010"), "")
        J204110.Text = IIf(Not IsDBNull(Rd("tb1_J204110")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204110")), "0")
        J204210.Text = IIf(Not IsDBNull(Rd("tb1_J204210")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204210")), "0")
        J204710.Text = IIf(Not IsDBNull(Rd("tb1_J204710")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204710")), "0")
        J204810.Text = IIf(Not IsDBNull(Rd("tb1_J204810")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204810")), "0")
        J204410.Text = IIf(Not IsDBNull(Rd("tb1_J204410")), String.Format("{0:##0.0000}", Rd("tb1_J204410")), "0")
        J204510.Text = IIf(Not IsDBNull(Rd("tb1_J204510")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204510")), "0")
        J204011.Text = IIf(Not IsDBNull(Rd("tb1_J204011")), Rd("tb1_J204011"), "")
        J204111.Text = IIf(Not IsDBNull(Rd("tb1_J204111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204111")), "0")
        J204211.Text = IIf(Not IsDBNull(Rd("tb1_J204211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204211")), "0")
        J204711.Text = IIf(Not IsDBNull(Rd("tb1_J204711")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204711")), "0")
        J204811.Text = IIf(Not IsDBNull(Rd("tb1_J204811")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204811")), "0")
        J204411.Text = IIf(Not IsDBNull(Rd("tb1_J204411")), String.Format("{0:##0.0000}", Rd("tb1_J204411")), "0")
        J204511.Text = IIf(Not IsDBNull(Rd("tb1_J204511")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204511")), "0")
        J204012.Text = IIf(Not IsDBNull(Rd("tb1_J204012")), Rd("tb1_J204012"), "")
        J204112.Text = IIf(Not IsDBNull(Rd("tb1_J204112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204112")), "0")
        J204212.Text = IIf(Not IsDBNull(Rd("tb1_J204212")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204212")), "0")
        J204712.Text = IIf(Not IsDBNull(Rd("tb1_J204712")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204712")), "0")
        J204812.Text = IIf(Not IsDBNull(Rd("tb1_J204812")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204812")), "0")
        J204412.Text = IIf(Not IsDBNull(Rd("tb1_J204412")), String.Format("{0:##0.0000}", Rd("tb1_J204412")), "0")
        J204512.Text = IIf(Not IsDBNull(Rd("tb1_J204512")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204512")), "0")
        J204013.Text = IIf(Not IsDBNull(Rd("tb1_J204013")), Rd("tb1_J204013"), "")
        J204113.Text = IIf(Not IsDBNull(Rd("tb1_J204113")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204113")), "0")
        J204213.Text = IIf(Not IsDBNull(Rd("tb1_J204213")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204213")), "0")
        J204713.Text = IIf(Not IsDBNull(Rd("tb1_J204713")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204713")), "0")
        J204813.Text = IIf(Not IsDBNull(Rd("tb1_J204813")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204813")), "0")
        J204413.Text = IIf(Not IsDBNull(Rd("tb1_J204413")), String.Format("{0:##0.0000}", Rd("tb1_J204413")), "0")
        J204513.Text = IIf(Not IsDBNull(Rd("tb1_J204513")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204513")), "0")
        J204014.Text = IIf(Not IsDBNull(Rd("tb1_J204014")), Rd("tb1_J204014"), "")
        J204114.Text = IIf(Not IsDBNull(Rd("tb1_J204114")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204114")), "0")
        J204214.Text = IIf(Not IsDBNull(Rd("tb1_J204214")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204214")), "0")
        J204714.Text = IIf(Not IsDBNull(Rd("tb1_J204714")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204714")), "0")
        J204814.Text = IIf(Not IsDBNull(Rd("tb1_J204814")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204814")), "0")
        J204414.Text = IIf(Not IsDBNull(Rd("tb1_J204414")), String.Format("{0:##0.0000}", Rd("tb1_J204414")), "0")
        J204514.Text = IIf(Not IsDBNull(Rd("tb1_J204514")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204514")), "0")
        ' Row 15 closes table 2. No label, total or other value is derived from these row values
        ' anywhere in this method.
        J204015.Text = IIf(Not IsDBNull(Rd("tb1_J204015")), Rd("tb1_J204015"), "")
        J204115.Text = IIf(Not IsDBNull(Rd("tb1_J204115")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204115")), "0")
        J204215.Text = IIf(Not IsDBNull(Rd("tb1_J204215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204215")), "0")
        J204715.Text = IIf(Not IsDBNull(Rd("tb1_J204715")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204715")), "0")
        J204815.Text = IIf(Not IsDBNull(Rd("tb1_J204815")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204815")), "0")
        J204415.Text = IIf(Not IsDBNull(Rd("tb1_J204415")), String.Format("{0:##0.0000}", Rd("tb1_J204415")), "0")
        J204515.Text = IIf(Not IsDBNull(Rd("tb1_J204515")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204515")), "0")

        ' As with table 1, these totals are shown as stored and not recomputed from the rows.
        J2201.Text = IIf(Not IsDBNull(Rd("tb1_J2201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        ' J2202 shows the stored total for column 2 of table 2. Nothing here compares it with the
        ' values shown in J204202 to J204215.
        J2202.Text = IIf(Not IsDBNull(Rd("tb1_J2202")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2202")), "0")
        J2207.Text = IIf(Not IsDBNull(Rd("tb1_J2207")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2207")), "0")
        J2208.Text = IIf(Not IsDBNull(Rd("tb1_J2208")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2208")), "0")
        ' The five table 2 totals mirror table 1's J1201, J1202, J1207, J1208 and J1205 one for
        ' one, including the lack of a ratio total.
        J2205.Text = IIf(Not IsDBNull(Rd("tb1_J2205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")

        '割合区分の表示(ラベルの表示)
        割合区分01.Text = 割合区分表示(J200101.Text)
        割合区分02.Text = 割合区分表示(J200102.Text)
        割合区分03.Text = 割合区分表示(J200103.Text)
        割合区分04.Text = 割合区分表示(J200104.Text)
        割合区分05.Text = 割合区分表示(J200105.Text)
        割合区分06.Text = 割合区分表示(J200106.Text)
        割合区分07.Text = 割合区分表示(J200107.Text)
        割合区分08.Text = 割合区分表示(J200108.Text)
        割合区分09.Text = 割合区分表示(J200109.Text)
        割合区分10.Text = 割合区分表示(J200110.Text)
        割合区分11.Text = 割合区分表示(J200111.Text)
        割合区分12.Text = 割合区分表示(J200112.Text)
        割合区分13.Text = 割合区分表示(J200113.Text)
        割合区分14.Text = 割合区分表示(J200114.Text)
        割合区分15.Text = 割合区分表示(J200115.Text)

        'CreateItemStringWithYear
        ' 帳票出力対応
        Dim strDateFormet As String = String.Empty
        ' strDate carries the text for each date label in turn. Its String.Empty start value is
        ' replaced by the placeholder before any use.
        Dim strDate As String = String.Empty
        ' The placeholder puts full-width spaces where digits would go: two before 年 and one each
        ' before 月 and 日. Both date labels fall back to this same text.
        Dim def_val As String = "　　年　月　日"
        ' A null date leaves this placeholder, a year, month and day outline with blank digits, so
        ' the label keeps its layout instead of turning empty.
        strDate = def_val

        ' The column is converted to text and handed to DateTime.Parse, which follows the current
        ' culture; text that does not parse throws FormatException out of this method instead of
        ' leaving the placeholder.
        If Not IsDBNull(Rd("tb1_J0012")) Then

            ' The year part stays as the literal "{0}年 " and is joined on after String.Format has
            ' run, so the placeholder survives and reaches cm.CreateItemStringWithYear; moving it
            ' inside the String.Format call would consume it. PadLeft(3) gives one- and two-digit
            ' months and days the same width: March gives " 3月", December stays "12月", and day 5
            ' gives " 5日", so the string passed on reads "{0}年  3月 5日".
            strDateFormet = "{0}年 " + String.Format("{0}{1}", DateTime.Parse(Rd("tb1_J0012")).ToString("M月").PadLeft(3, " "c), DateTime.Parse(Rd("tb1_J0012")).ToString("d日").PadLeft(3, " "c))
            ' The second argument is the date as eight digits, year then two-digit month and day,
            ' so a March 5 date ends in "0305". Across these two statements the column is parsed
            ' three times, once per part, and any one of those parses can throw. The value
            ' returned here replaces the placeholder in strDate.
            strDate = cm.CreateItemStringWithYear(strDateFormet, DateTime.Parse(Rd("tb1_J0012")).ToString("yyyyMMdd"))
        End If

        ' Label2003 always receives text: either the formatted date or the placeholder.
        Label2003.Text = strDate

        ' 帳票出力対応
        strDate = def_val

        ' strDate was reset to the placeholder just above; without that reset a null tb1_J0019
        ' would repeat the first date in Label2004.
        If Not IsDBNull(Rd("tb1_J0019")) Then

            ' Built the same way as the first date, from tb1_J0019.
            strDateFormet = "{0}年 " + String.Format("{0}{1}", DateTime.Parse(Rd("tb1_J0019")).ToString("M月").PadLeft(3, " "c), DateTime.Parse(Rd("tb1_J0019")).ToString("d日").PadLeft(3, " "c))
            ' The second date is handled only after Label2003 is set. So a tb1_J0019 that does not
            ' parse throws here, leaving Label2003 filled while Label2004 keeps whatever text it
            ' held before.
            strDate = cm.CreateItemStringWithYear(strDateFormet, DateTime.Parse(Rd("tb1_J0019")).ToString("yyyyMMdd"))
        End If

        ' Label2004 gets the placeholder when tb1_J0019 is null, in the same way Label2003 does
        ' for tb1_J0012.
        Label2004.Text = strDate

        '更新権チェック用配列
        gupdchk(0) = ""
        ' Slot 1 takes tb1_UPDCHK as read, with no null handling, unlike the display columns; slot
        ' 0 is set to "" on every call.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' The whole array is stored under "UpdChk", replacing what an earlier load put there, so
        ' the session holds the value from the record most recently shown through this method.
        Session("UpdChk") = gupdchk

        ' No path in this method sets False; failures surface only as exceptions.
        Gamen_Set = True
        ' Exit Function ends the method with the True just assigned to the function name. Nothing
        ' runs between here and End Function, so removing this line changes nothing.
        Exit Function

    End Function

End Class
