' Fills the page's controls from the current row of an ODBC reader whose columns carry tb1_ and
' tb2_ aliases. Each value is looked up by alias and shown as a grouped integer, a four- or
' three-decimal number, or raw text; a NULL becomes "0" or "". Once the controls are filled, the
' fifteen 割合区分 labels are derived from the J2001nn text through 割合区分表示, and Label2003 and
' Label2004 are built from tb1_J0012 and tb1_J0019. Last, the tb1 and tb2 UPDCHK stamps are stored
' in gupdchk and Session("UpdChk"). An exception part-way leaves earlier controls filled and the
' stamps unsaved.
Imports System.Data.Odbc

Partial Public Class J06001画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面表示処理
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' tb1データ

        J0011.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        ' The raw column text is shown here without formatting. Label2003 below shows the same
        ' column converted to era form, so any change to this column affects both controls.
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), Rd("tb1_J0012"), "") '措置実施日(年月日)
        ' IIf is an ordinary function, not a short-circuit operator, so both branches are always
        ' evaluated. String.Format therefore runs even when the column holds DBNull, and the
        ' IsDBNull test only chooses which result is kept. The chosen result comes back as Object
        ' and reaches Text through late conversion, so every line in this method depends on Option
        ' Strict Off.
        J0015.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
        ' As with the action date, the raw value goes here and the era form goes to Label2004
        ' below, both read from tb1_J0019.
        J0019.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), Rd("tb1_J0019"), "") '完了届受理日(年月日)
        ' "###,###,###,##0" groups thousands with the current culture's separator and drops the
        ' fraction. For example, 1234567 shows as "1,234,567", 1234.4 as "1,234" and -5000 as
        ' "-5,000". Values with more digits than the pattern still print in full, because extra
        ' leading digits are never cut off.
        J0022.Text = IIf(Not IsDBNull(Rd("tb1_J0022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")

        ' For integer-formatted columns the NULL default "0" is the same text a stored zero
        ' produces. Once the form is filled, NULL and 0 look identical.
        J1021.Text = IIf(Not IsDBNull(Rd("tb1_J1021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1021")), "0")
        ' If Rd is Nothing, the first indexer call above throws NullReferenceException before any
        ' control changes. The reader must also already be on a row. Gamen_Set never calls Read,
        ' so it shows whichever row the caller last moved to. It never closes Rd either, so
        ' disposing of the reader stays with the caller.
        J1031.Text = IIf(Not IsDBNull(Rd("tb1_J1031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1031")), "0")

        ' Rows 01–15 of this group each carry seven fields in a fixed order. First comes the
        ' J1040nn text, shown raw with NULL becoming "". Then come four amounts, the four-decimal
        ' rate, and one more amount. Each column name is "tb1_" plus the control name. The
        ' reader's indexer throws IndexOutOfRangeException if the query does not return that exact
        ' alias.
        J104001.Text = IIf(Not IsDBNull(Rd("tb1_J104001")), Rd("tb1_J104001"), "")
        ' The amount fields in each row share one format, so a NULL and a zero look the same in
        ' every row.
        J104101.Text = IIf(Not IsDBNull(Rd("tb1_J104101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104101")), "0")
        ' The integer pattern rounds to the nearest whole number rather than cutting the fraction
        ' off. 1234.6 shows as "1,235" and 0.7 as "1". Two stored values that differ only after
        ' the point, such as 99.6 and 100.2, both show as "100" on the form.
        J104201.Text = IIf(Not IsDBNull(Rd("tb1_J104201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104201")), "0")
        ' Grouping follows the current culture's group sizes and separator, not the comma
        ' positions written in the pattern. Any comma between digit placeholders only switches
        ' grouping on. So 1234567 shows as "1.234.567" under a culture that uses a period, and as
        ' "12,34,567" under one that groups in threes and then twos.
        J104701.Text = IIf(Not IsDBNull(Rd("tb1_J104701")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104701")), "0")
        ' The last placeholder is "0", so a stored zero prints as "0". With only "#" placeholders
        ' a zero would print as an empty string, and the NULL default "0" would then no longer
        ' match a stored zero.
        J104801.Text = IIf(Not IsDBNull(Rd("tb1_J104801")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104801")), "0")
        ' "##0.0000" prints four decimals with no thousands grouping. For example, 0.5 shows as
        ' "0.5000", 12.34567 as "12.3457" and 1500.25 as "1500.2500". A NULL shows as "0" rather
        ' than "0.0000", so here a missing rate looks different from a stored zero.
        J104401.Text = IIf(Not IsDBNull(Rd("tb1_J104401")), String.Format("{0:##0.0000}", Rd("tb1_J104401")), "0")
        ' J1045nn is assigned after the rate J1044nn, which itself follows J1048nn. The order of
        ' the lines within a row has no effect on the output, because no line reads another
        ' control's Text.
        J104501.Text = IIf(Not IsDBNull(Rd("tb1_J104501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104501")), "0")

        ' Rows 02–15 repeat row 01's layout with the row number as the last two digits. A new row
        ' needs all seven controls and all seven tb1_ columns, or the indexer throws.
        J104002.Text = IIf(Not IsDBNull(Rd("tb1_J104002")), Rd("tb1_J104002"), "")
        ' Each line uses the reader's indexer twice for the same column, once inside IsDBNull and
        ' once for the value. The columns are also read by name in an order that need not match
        ' the result set. Both depend on the reader not being opened with
        ' CommandBehavior.SequentialAccess, which limits reads to increasing column order.
        J104102.Text = IIf(Not IsDBNull(Rd("tb1_J104102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104102")), "0")
        ' Looking a column up by alias means its position in the result set does not matter; only
        ' the name has to match. Reordering the result's columns leaves these lines unaffected,
        ' while renaming an alias breaks the line that uses it.
        J104202.Text = IIf(Not IsDBNull(Rd("tb1_J104202")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104202")), "0")
        J104702.Text = IIf(Not IsDBNull(Rd("tb1_J104702")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104702")), "0")
        J104802.Text = IIf(Not IsDBNull(Rd("tb1_J104802")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104802")), "0")
        ' The rate pattern keeps the sign and rounds at the fourth decimal. -0.25 shows as
        ' "-0.2500" and 0.123456 as "0.1235".
        J104402.Text = IIf(Not IsDBNull(Rd("tb1_J104402")), String.Format("{0:##0.0000}", Rd("tb1_J104402")), "0")
        J104502.Text = IIf(Not IsDBNull(Rd("tb1_J104502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104502")), "0")

        ' A raw text field gets no formatting. If its column held a number, plain late-bound
        ' string conversion would produce the Text, so an integer 1234567 would show as "1234567"
        ' with no grouping.
        J104003.Text = IIf(Not IsDBNull(Rd("tb1_J104003")), Rd("tb1_J104003"), "")
        J104103.Text = IIf(Not IsDBNull(Rd("tb1_J104103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104103")), "0")
        J104203.Text = IIf(Not IsDBNull(Rd("tb1_J104203")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104203")), "0")
        J104703.Text = IIf(Not IsDBNull(Rd("tb1_J104703")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104703")), "0")
        J104803.Text = IIf(Not IsDBNull(Rd("tb1_J104803")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104803")), "0")
        ' Only the digits left of the point are optional, and the "0" just before the point forces
        ' a leading zero. 0.05 therefore shows as "0.0500", not ".0500".
        J104403.Text = IIf(Not IsDBNull(Rd("tb1_J104403")), String.Format("{0:##0.0000}", Rd("tb1_J104403")), "0")
        J104503.Text = IIf(Not IsDBNull(Rd("tb1_J104503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104503")), "0")

        ' A row whose columns are all NULL does not look empty on the form. Its J1040nn text
        ' becomes "", but the four amounts, the rate and the last amount each show "0". Telling a
        ' blank row from one holding real zeros has to be done on the stored values, because the
        ' amounts read the same either way.
        J104004.Text = IIf(Not IsDBNull(Rd("tb1_J104004")), Rd("tb1_J104004"), "")
        J104104.Text = IIf(Not IsDBNull(Rd("tb1_J104104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104104")), "0")
        J104204.Text = IIf(Not IsDBNull(Rd("tb1_J104204")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104204")), "0")
        J104704.Text = IIf(Not IsDBNull(Rd("tb1_J104704")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104704")), "0")
        J104804.Text = IIf(Not IsDBNull(Rd("tb1_J104804")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104804")), "0")
        J104404.Text = IIf(Not IsDBNull(Rd("tb1_J104404")), String.Format("{0:##0.0000}", Rd("tb1_J104404")), "0")
        J104504.Text = IIf(Not IsDBNull(Rd("tb1_J104504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104504")), "0")

        ' On a NULL column the discarded branch still calls String.Format with DBNull as its
        ' argument. DBNull does not implement IFormattable and its ToString returns an empty
        ' string. That call therefore yields "" instead of throwing, and the "0" branch is the one
        ' kept.
        J104005.Text = IIf(Not IsDBNull(Rd("tb1_J104005")), Rd("tb1_J104005"), "")
        J104105.Text = IIf(Not IsDBNull(Rd("tb1_J104105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104105")), "0")
        J104205.Text = IIf(Not IsDBNull(Rd("tb1_J104205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104205")), "0")
        J104705.Text = IIf(Not IsDBNull(Rd("tb1_J104705")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104705")), "0")
        J104805.Text = IIf(Not IsDBNull(Rd("tb1_J104805")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104805")), "0")
        J104405.Text = IIf(Not IsDBNull(Rd("tb1_J104405")), String.Format("{0:##0.0000}", Rd("tb1_J104405")), "0")
        J104505.Text = IIf(Not IsDBNull(Rd("tb1_J104505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104505")), "0")

        J104006.Text = IIf(Not IsDBNull(Rd("tb1_J104006")), Rd("tb1_J104006"), "")
        J104106.Text = IIf(Not IsDBNull(Rd("tb1_J104106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104106")), "0")
        J104206.Text = IIf(Not IsDBNull(Rd("tb1_J104206")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104206")), "0")
        J104706.Text = IIf(Not IsDBNull(Rd("tb1_J104706")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104706")), "0")
        J104806.Text = IIf(Not IsDBNull(Rd("tb1_J104806")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104806")), "0")
        J104406.Text = IIf(Not IsDBNull(Rd("tb1_J104406")), String.Format("{0:##0.0000}", Rd("tb1_J104406")), "0")
        ' If the alias tb1_J104506 were absent from the result, the indexer would throw on this
        ' line. The first six fields of row 06 and every control above would already show new
        ' values, while J104506 and every later control would keep its previous Text.
        J104506.Text = IIf(Not IsDBNull(Rd("tb1_J104506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104506")), "0")

        ' The control name on each line is checked when the class is compiled, but the alias
        ' string is only checked when the line runs. A mistyped alias such as "tb1_J10407" builds
        ' cleanly and fails only when Gamen_Set is called.
        J104007.Text = IIf(Not IsDBNull(Rd("tb1_J104007")), Rd("tb1_J104007"), "")
        J104107.Text = IIf(Not IsDBNull(Rd("tb1_J104107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104107")), "0")
        J104207.Text = IIf(Not IsDBNull(Rd("tb1_J104207")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104207")), "0")
        J104707.Text = IIf(Not IsDBNull(Rd("tb1_J104707")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104707")), "0")
        J104807.Text = IIf(Not IsDBNull(Rd("tb1_J104807")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104807")), "0")
        J104407.Text = IIf(Not IsDBNull(Rd("tb1_J104407")), String.Format("{0:##0.0000}", Rd("tb1_J104407")), "0")
        J104507.Text = IIf(Not IsDBNull(Rd("tb1_J104507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104507")), "0")

        ' A mix-up between two valid aliases, such as reading tb1_J104808 into J104708, raises no
        ' error at all; one column's value simply appears in another field. Nothing in this method
        ' detects that, so keeping the control name and the alias suffix identical on each line is
        ' what keeps the fields aligned.
        J104008.Text = IIf(Not IsDBNull(Rd("tb1_J104008")), Rd("tb1_J104008"), "")
        J104108.Text = IIf(Not IsDBNull(Rd("tb1_J104108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104108")), "0")
        J104208.Text = IIf(Not IsDBNull(Rd("tb1_J104208")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104208")), "0")
        J104708.Text = IIf(Not IsDBNull(Rd("tb1_J104708")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104708")), "0")
        J104808.Text = IIf(Not IsDBNull(Rd("tb1_J104808")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104808")), "0")
        J104408.Text = IIf(Not IsDBNull(Rd("tb1_J104408")), String.Format("{0:##0.0000}", Rd("tb1_J104408")), "0")
        J104508.Text = IIf(Not IsDBNull(Rd("tb1_J104508")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104508")), "0")

        ' A text column holding only spaces is shown as those spaces. The IsDBNull test neither
        ' trims the value nor treats blank text as missing.
        J104009.Text = IIf(Not IsDBNull(Rd("tb1_J104009")), Rd("tb1_J104009"), "")
        J104109.Text = IIf(Not IsDBNull(Rd("tb1_J104109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104109")), "0")
        J104209.Text = IIf(Not IsDBNull(Rd("tb1_J104209")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104209")), "0")
        J104709.Text = IIf(Not IsDBNull(Rd("tb1_J104709")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104709")), "0")
        J104809.Text = IIf(Not IsDBNull(Rd("tb1_J104809")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104809")), "0")
        J104409.Text = IIf(Not IsDBNull(Rd("tb1_J104409")), String.Format("{0:##0.0000}", Rd("tb1_J104409")), "0")
        J104509.Text = IIf(Not IsDBNull(Rd("tb1_J104509")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104509")), "0")

        ' From row 10 on, the suffix is the plain two-digit row number; rows 01 to 09 carry a
        ' leading zero. The same two characters end both the control name and its alias on every
        ' J10 line.
        J104010.Text = IIf(Not IsDBNull(Rd("tb1_J104010")), Rd("tb1_J104010"), "")
        J104110.Text = IIf(Not IsDBNull(Rd("tb1_J104110")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104110")), "0")
        J104210.Text = IIf(Not IsDBNull(Rd("tb1_J104210")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104210")), "0")
        J104710.Text = IIf(Not IsDBNull(Rd("tb1_J104710")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104710")), "0")
        J104810.Text = IIf(Not IsDBNull(Rd("tb1_J104810")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104810")), "0")
        J104410.Text = IIf(Not IsDBNull(Rd("tb1_J104410")), String.Format("{0:##0.0000}", Rd("tb1_J104410")), "0")
        J104510.Text = IIf(Not IsDBNull(Rd("tb1_J104510")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104510")), "0")

        J104011.Text = IIf(Not IsDBNull(Rd("tb1_J104011")), Rd("tb1_J104011"), "")
        J104111.Text = IIf(Not IsDBNull(Rd("tb1_J104111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104111")), "0")
        J104211.Text = IIf(Not IsDBNull(Rd("tb1_J104211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104211")), "0")
        J104711.Text = IIf(Not IsDBNull(Rd("tb1_J104711")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104711")), "0")
        J104811.Text = IIf(Not IsDBNull(Rd("tb1_J104811")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104811")), "0")
        J104411.Text = IIf(Not IsDBNull(Rd("tb1_J104411")), String.Format("{0:##0.0000}", Rd("tb1_J104411")), "0")
        J104511.Text = IIf(Not IsDBNull(Rd("tb1_J104511")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104511")), "0")

        ' The numeric patterns only take effect when the reader returns a numeric type such as
        ' Decimal, Integer or Double. If a column came back as a String, String.Format would
        ' ignore the pattern, because String does not implement IFormattable, and "1234567" would
        ' appear ungrouped exactly as stored.
        J104012.Text = IIf(Not IsDBNull(Rd("tb1_J104012")), Rd("tb1_J104012"), "")
        J104112.Text = IIf(Not IsDBNull(Rd("tb1_J104112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104112")), "0")
        J104212.Text = IIf(Not IsDBNull(Rd("tb1_J104212")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104212")), "0")
        J104712.Text = IIf(Not IsDBNull(Rd("tb1_J104712")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104712")), "0")
        J104812.Text = IIf(Not IsDBNull(Rd("tb1_J104812")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104812")), "0")
        J104412.Text = IIf(Not IsDBNull(Rd("tb1_J104412")), String.Format("{0:##0.0000}", Rd("tb1_J104412")), "0")
        J104512.Text = IIf(Not IsDBNull(Rd("tb1_J104512")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104512")), "0")

        ' An empty string and a NULL in a J1040nn text column both end up as "" on the form, so
        ' the display cannot tell them apart.
        J104013.Text = IIf(Not IsDBNull(Rd("tb1_J104013")), Rd("tb1_J104013"), "")
        J104113.Text = IIf(Not IsDBNull(Rd("tb1_J104113")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104113")), "0")
        J104213.Text = IIf(Not IsDBNull(Rd("tb1_J104213")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104213")), "0")
        J104713.Text = IIf(Not IsDBNull(Rd("tb1_J104713")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104713")), "0")
        J104813.Text = IIf(Not IsDBNull(Rd("tb1_J104813")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104813")), "0")
        J104413.Text = IIf(Not IsDBNull(Rd("tb1_J104413")), String.Format("{0:##0.0000}", Rd("tb1_J104413")), "0")
        J104513.Text = IIf(Not IsDBNull(Rd("tb1_J104513")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104513")), "0")

        J104014.Text = IIf(Not IsDBNull(Rd("tb1_J104014")), Rd("tb1_J104014"), "")
        J104114.Text = IIf(Not IsDBNull(Rd("tb1_J104114")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104114")), "0")
        J104214.Text = IIf(Not IsDBNull(Rd("tb1_J104214")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104214")), "0")
        J104714.Text = IIf(Not IsDBNull(Rd("tb1_J104714")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104714")), "0")
        J104814.Text = IIf(Not IsDBNull(Rd("tb1_J104814")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104814")), "0")
        J104414.Text = IIf(Not IsDBNull(Rd("tb1_J104414")), String.Format("{0:##0.0000}", Rd("tb1_J104414")), "0")
        J104514.Text = IIf(Not IsDBNull(Rd("tb1_J104514")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104514")), "0")

        ' Row 15 is the last J10 row. The J12 summary that follows reads only its own columns, and
        ' none of its values is added up here from rows 01 to 15.
        J104015.Text = IIf(Not IsDBNull(Rd("tb1_J104015")), Rd("tb1_J104015"), "")
        J104115.Text = IIf(Not IsDBNull(Rd("tb1_J104115")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104115")), "0")
        J104215.Text = IIf(Not IsDBNull(Rd("tb1_J104215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104215")), "0")
        J104715.Text = IIf(Not IsDBNull(Rd("tb1_J104715")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104715")), "0")
        J104815.Text = IIf(Not IsDBNull(Rd("tb1_J104815")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104815")), "0")
        J104415.Text = IIf(Not IsDBNull(Rd("tb1_J104415")), String.Format("{0:##0.0000}", Rd("tb1_J104415")), "0")
        J104515.Text = IIf(Not IsDBNull(Rd("tb1_J104515")), String.Format("{0:###,###,###,##0}", Rd("tb1_J104515")), "0")

        ' The summary suffixes run 01, 02, 07, 08, 05, 11, 12, 17, 18, 15, 21 rather than in
        ' numeric order. Each assignment reads only its own column, so the lines in this block can
        ' be reordered without effect.
        J1201.Text = IIf(Not IsDBNull(Rd("tb1_J1201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1201")), "0")
        ' The first five summary suffixes end in the same digits as the row fields in their order
        ' of assignment: 1, 2, 7, 8 and 5, matching J1041nn, J1042nn, J1047nn, J1048nn and
        ' J1045nn. No summary field ends in 4, the digit of the rate field J1044nn.
        J1202.Text = IIf(Not IsDBNull(Rd("tb1_J1202")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1202")), "0")
        J1207.Text = IIf(Not IsDBNull(Rd("tb1_J1207")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1207")), "0")
        J1208.Text = IIf(Not IsDBNull(Rd("tb1_J1208")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1208")), "0")
        J1205.Text = IIf(Not IsDBNull(Rd("tb1_J1205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1205")), "0")
        ' J1211 to J1215 repeat the last digits 1, 2, 7, 8 and 5 with a leading 1, so each of
        ' those digits appears in two summary fields. J1221 then stands alone at the end of the
        ' block.
        J1211.Text = IIf(Not IsDBNull(Rd("tb1_J1211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1211")), "0")
        J1212.Text = IIf(Not IsDBNull(Rd("tb1_J1212")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1212")), "0")
        J1217.Text = IIf(Not IsDBNull(Rd("tb1_J1217")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1217")), "0")
        J1218.Text = IIf(Not IsDBNull(Rd("tb1_J1218")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1218")), "0")
        J1215.Text = IIf(Not IsDBNull(Rd("tb1_J1215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1215")), "0")
        J1221.Text = IIf(Not IsDBNull(Rd("tb1_J1221")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1221")), "0")

        ' The J20 group, like J10, is read from tb1_ aliases. Its amounts use the same integer
        ' pattern and "0" NULL default.
        J2021.Text = IIf(Not IsDBNull(Rd("tb1_J2021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0")

        ' J200101–J200115 are read back by 割合区分表示 at the end of this method to fill 割合区分01–15.
        ' They must be assigned before that block, or it would receive whatever text the controls
        ' held before. These are raw text with no formatting, so a NULL column reaches 割合区分表示 as
        ' "".
        J200101.Text = IIf(Not IsDBNull(Rd("tb1_J200101")), Rd("tb1_J200101"), "")
        ' J2031 sits between J200101 and J200102, and that changes nothing on screen. The only
        ' ordering rule among these lines concerns the J2001nn assignments and the 割合区分 block, not
        ' their order relative to each other or to the J20 amounts.
        J2031.Text = IIf(Not IsDBNull(Rd("tb1_J2031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2031")), "0")

        ' From here on, each row places J2001(n+1) beside J2040n: J200102 sits with J204001 and
        ' J200115 with J204014. J200101 stands alone above, and J204015 has no J2001 partner.
        ' 割合区分NN always follows J2001NN, not the J2040 row it is listed with.
        J200102.Text = IIf(Not IsDBNull(Rd("tb1_J200102")), Rd("tb1_J200102"), "")
        ' The J2040nn text is shown raw like the other text fields, and a NULL becomes "".
        J204001.Text = IIf(Not IsDBNull(Rd("tb1_J204001")), Rd("tb1_J204001"), "")
        ' Each J20 block of lines has eight assignments: the J2001 text line plus the same seven
        ' fields as a J10 row. That row's fields are raw text, four integer amounts, the
        ' four-decimal rate and one more amount.
        J204101.Text = IIf(Not IsDBNull(Rd("tb1_J204101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")
        J204201.Text = IIf(Not IsDBNull(Rd("tb1_J204201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204201")), "0")
        J204701.Text = IIf(Not IsDBNull(Rd("tb1_J204701")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204701")), "0")
        J204801.Text = IIf(Not IsDBNull(Rd("tb1_J204801")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204801")), "0")
        ' The J20 rate uses the same four-decimal pattern, so 1 shows as "1.0000" and 12.5 as
        ' "12.5000".
        J204401.Text = IIf(Not IsDBNull(Rd("tb1_J204401")), String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
        J204501.Text = IIf(Not IsDBNull(Rd("tb1_J204501")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")

        J200103.Text = IIf(Not IsDBNull(Rd("tb1_J200103")), Rd("tb1_J200103"), "")
        J204002.Text = IIf(Not IsDBNull(Rd("tb1_J204002")), Rd("tb1_J204002"), "")
        J204102.Text = IIf(Not IsDBNull(Rd("tb1_J204102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")
        J204202.Text = IIf(Not IsDBNull(Rd("tb1_J204202")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204202")), "0")
        J204702.Text = IIf(Not IsDBNull(Rd("tb1_J204702")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204702")), "0")
        J204802.Text = IIf(Not IsDBNull(Rd("tb1_J204802")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204802")), "0")
        J204402.Text = IIf(Not IsDBNull(Rd("tb1_J204402")), String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")
        J204502.Text = IIf(Not IsDBNull(Rd("tb1_J204502")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")

        ' The J2001nn controls show their own text as well as feeding 割合区分表示. Adding formatting to
        ' any of these lines would also change the argument that function receives, and with it
        ' the matching 割合区分 label.
        J200104.Text = IIf(Not IsDBNull(Rd("tb1_J200104")), Rd("tb1_J200104"), "")
        J204003.Text = IIf(Not IsDBNull(Rd("tb1_J204003")), Rd("tb1_J204003"), "")
        J204103.Text = IIf(Not IsDBNull(Rd("tb1_J204103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")
        J204203.Text = IIf(Not IsDBNull(Rd("tb1_J204203")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204203")), "0")
        J204703.Text = IIf(Not IsDBNull(Rd("tb1_J204703")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204703")), "0")
        J204803.Text = IIf(Not IsDBNull(Rd("tb1_J204803")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204803")), "0")
        J204403.Text = IIf(Not IsDBNull(Rd("tb1_J204403")), String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")
        J204503.Text = IIf(Not IsDBNull(Rd("tb1_J204503")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")

        ' 割合区分表示 gets the J2001nn text exactly as stored, including any leading or trailing
        ' spaces, because nothing on these lines trims it.
        J200105.Text = IIf(Not IsDBNull(Rd("tb1_J200105")), Rd("tb1_J200105"), "")
        J204004.Text = IIf(Not IsDBNull(Rd("tb1_J204004")), Rd("tb1_J204004"), "")
        J204104.Text = IIf(Not IsDBNull(Rd("tb1_J204104")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")
        J204204.Text = IIf(Not IsDBNull(Rd("tb1_J204204")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204204")), "0")
        J204704.Text = IIf(Not IsDBNull(Rd("tb1_J204704")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204704")), "0")
        J204804.Text = IIf(Not IsDBNull(Rd("tb1_J204804")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204804")), "0")
        J204404.Text = IIf(Not IsDBNull(Rd("tb1_J204404")), String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")
        J204504.Text = IIf(Not IsDBNull(Rd("tb1_J204504")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")

        J200106.Text = IIf(Not IsDBNull(Rd("tb1_J200106")), Rd("tb1_J200106"), "")
        J204005.Text = IIf(Not IsDBNull(Rd("tb1_J204005")), Rd("tb1_J204005"), "")
        J204105.Text = IIf(Not IsDBNull(Rd("tb1_J204105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")
        J204205.Text = IIf(Not IsDBNull(Rd("tb1_J204205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204205")), "0")
        J204705.Text = IIf(Not IsDBNull(Rd("tb1_J204705")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204705")), "0")
        J204805.Text = IIf(Not IsDBNull(Rd("tb1_J204805")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204805")), "0")
        J204405.Text = IIf(Not IsDBNull(Rd("tb1_J204405")), String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")
        J204505.Text = IIf(Not IsDBNull(Rd("tb1_J204505")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")

        J200107.Text = IIf(Not IsDBNull(Rd("tb1_J200107")), Rd("tb1_J200107"), "")
        J204006.Text = IIf(Not IsDBNull(Rd("tb1_J204006")), Rd("tb1_J204006"), "")
        J204106.Text = IIf(Not IsDBNull(Rd("tb1_J204106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")
        J204206.Text = IIf(Not IsDBNull(Rd("tb1_J204206")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204206")), "0")
        J204706.Text = IIf(Not IsDBNull(Rd("tb1_J204706")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204706")), "0")
        J204806.Text = IIf(Not IsDBNull(Rd("tb1_J204806")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204806")), "0")
        J204406.Text = IIf(Not IsDBNull(Rd("tb1_J204406")), String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")
        J204506.Text = IIf(Not IsDBNull(Rd("tb1_J204506")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")

        J200108.Text = IIf(Not IsDBNull(Rd("tb1_J200108")), Rd("tb1_J200108"), "")
        J204007.Text = IIf(Not IsDBNull(Rd("tb1_J204007")), Rd("tb1_J204007"), "")
        J204107.Text = IIf(Not IsDBNull(Rd("tb1_J204107")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")
        J204207.Text = IIf(Not IsDBNull(Rd("tb1_J204207")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204207")), "0")
        J204707.Text = IIf(Not IsDBNull(Rd("tb1_J204707")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204707")), "0")
        J204807.Text = IIf(Not IsDBNull(Rd("tb1_J204807")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204807")), "0")
        J204407.Text = IIf(Not IsDBNull(Rd("tb1_J204407")), String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")
        J204507.Text = IIf(Not IsDBNull(Rd("tb1_J204507")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")

        J200109.Text = IIf(Not IsDBNull(Rd("tb1_J200109")), Rd("tb1_J200109"), "")
        J204008.Text = IIf(Not IsDBNull(Rd("tb1_J204008")), Rd("tb1_J204008"), "")
        J204108.Text = IIf(Not IsDBNull(Rd("tb1_J204108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204108")), "0")
        J204208.Text = IIf(Not IsDBNull(Rd("tb1_J204208")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204208")), "0")
        J204708.Text = IIf(Not IsDBNull(Rd("tb1_J204708")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204708")), "0")
        J204808.Text = IIf(Not IsDBNull(Rd("tb1_J204808")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204808")), "0")
        J204408.Text = IIf(Not IsDBNull(Rd("tb1_J204408")), String.Format("{0:##0.0000}", Rd("tb1_J204408")), "0")
        J204508.Text = IIf(Not IsDBNull(Rd("tb1_J204508")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204508")), "0")

        J200110.Text = IIf(Not IsDBNull(Rd("tb1_J200110")), Rd("tb1_J200110"), "")
        J204009.Text = IIf(Not IsDBNull(Rd("tb1_J204009")), Rd("tb1_J204009"), "")
        J204109.Text = IIf(Not IsDBNull(Rd("tb1_J204109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204109")), "0")
        J204209.Text = IIf(Not IsDBNull(Rd("tb1_J204209")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204209")), "0")
        J204709.Text = IIf(Not IsDBNull(Rd("tb1_J204709")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204709")), "0")
        J204809.Text = IIf(Not IsDBNull(Rd("tb1_J204809")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204809")), "0")
        J204409.Text = IIf(Not IsDBNull(Rd("tb1_J204409")), String.Format("{0:##0.0000}", Rd("tb1_J204409")), "0")
        J204509.Text = IIf(Not IsDBNull(Rd("tb1_J204509")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204509")), "0")

        J200111.Text = IIf(Not IsDBNull(Rd("tb1_J200111")), Rd("tb1_J200111"), "")
        J204010.Text = IIf(Not IsDBNull(Rd("tb1_J204010")), Rd("tb1_J204010"), "")
        J204110.Text = IIf(Not IsDBNull(Rd("tb1_J204110")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204110")), "0")
        J204210.Text = IIf(Not IsDBNull(Rd("tb1_J204210")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204210")), "0")
        J204710.Text = IIf(Not IsDBNull(Rd("tb1_J204710")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204710")), "0")
        J204810.Text = IIf(Not IsDBNull(Rd("tb1_J204810")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204810")), "0")
        J204410.Text = IIf(Not IsDBNull(Rd("tb1_J204410")), String.Format("{0:##0.0000}", Rd("tb1_J204410")), "0")
        J204510.Text = IIf(Not IsDBNull(Rd("tb1_J204510")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204510")), "0")

        J200112.Text = IIf(Not IsDBNull(Rd("tb1_J200112")), Rd("tb1_J200112"), "")
        J204011.Text = IIf(Not IsDBNull(Rd("tb1_J204011")), Rd("tb1_J204011"), "")
        J204111.Text = IIf(Not IsDBNull(Rd("tb1_J204111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204111")), "0")
        J204211.Text = IIf(Not IsDBNull(Rd("tb1_J204211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204211")), "0")
        J204711.Text = IIf(Not IsDBNull(Rd("tb1_J204711")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204711")), "0")
        J204811.Text = IIf(Not IsDBNull(Rd("tb1_J204811")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204811")), "0")
        J204411.Text = IIf(Not IsDBNull(Rd("tb1_J204411")), String.Format("{0:##0.0000}", Rd("tb1_J204411")), "0")
        J204511.Text = IIf(Not IsDBNull(Rd("tb1_J204511")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204511")), "0")

        J200113.Text = IIf(Not IsDBNull(Rd("tb1_J200113")), Rd("tb1_J200113"), "")
        J204012.Text = IIf(Not IsDBNull(Rd("tb1_J204012")), Rd("tb1_J204012"), "")
        J204112.Text = IIf(Not IsDBNull(Rd("tb1_J204112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204112")), "0")
        J204212.Text = IIf(Not IsDBNull(Rd("tb1_J204212")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204212")), "0")
        J204712.Text = IIf(Not IsDBNull(Rd("tb1_J204712")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204712")), "0")
        J204812.Text = IIf(Not IsDBNull(Rd("tb1_J204812")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204812")), "0")
        J204412.Text = IIf(Not IsDBNull(Rd("tb1_J204412")), String.Format("{0:##0.0000}", Rd("tb1_J204412")), "0")
        J204512.Text = IIf(Not IsDBNull(Rd("tb1_J204512")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204512")), "0")

        J200114.Text = IIf(Not IsDBNull(Rd("tb1_J200114")), Rd("tb1_J200114"), "")
        J204013.Text = IIf(Not IsDBNull(Rd("tb1_J204013")), Rd("tb1_J204013"), "")
        J204113.Text = IIf(Not IsDBNull(Rd("tb1_J204113")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204113")), "0")
        J204213.Text = IIf(Not IsDBNull(Rd("tb1_J204213")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204213")), "0")
        J204713.Text = IIf(Not IsDBNull(Rd("tb1_J204713")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204713")), "0")
        J204813.Text = IIf(Not IsDBNull(Rd("tb1_J204813")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204813")), "0")
        J204413.Text = IIf(Not IsDBNull(Rd("tb1_J204413")), String.Format("{0:##0.0000}", Rd("tb1_J204413")), "0")
        J204513.Text = IIf(Not IsDBNull(Rd("tb1_J204513")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204513")), "0")

        ' J200115 is the last value handed to 割合区分表示, and it is assigned together with row 14 of
        ' J2040. Deleting this group of lines as a unit would leave 割合区分15 built from whatever
        ' text J200115 held before the call.
        J200115.Text = IIf(Not IsDBNull(Rd("tb1_J200115")), Rd("tb1_J200115"), "")
        J204014.Text = IIf(Not IsDBNull(Rd("tb1_J204014")), Rd("tb1_J204014"), "")
        J204114.Text = IIf(Not IsDBNull(Rd("tb1_J204114")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204114")), "0")
        J204214.Text = IIf(Not IsDBNull(Rd("tb1_J204214")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204214")), "0")
        J204714.Text = IIf(Not IsDBNull(Rd("tb1_J204714")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204714")), "0")
        J204814.Text = IIf(Not IsDBNull(Rd("tb1_J204814")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204814")), "0")
        J204414.Text = IIf(Not IsDBNull(Rd("tb1_J204414")), String.Format("{0:##0.0000}", Rd("tb1_J204414")), "0")
        J204514.Text = IIf(Not IsDBNull(Rd("tb1_J204514")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204514")), "0")

        ' Row 15 of this group has only the J2040 text and its six numeric fields. No J2001 value
        ' sits beside it.
        J204015.Text = IIf(Not IsDBNull(Rd("tb1_J204015")), Rd("tb1_J204015"), "")
        ' Row 15 of J20 keeps the full seven-field layout even without a J2001 partner. All seven
        ' of its tb1_ aliases must therefore still be present in the result.
        J204115.Text = IIf(Not IsDBNull(Rd("tb1_J204115")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204115")), "0")
        J204215.Text = IIf(Not IsDBNull(Rd("tb1_J204215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204215")), "0")
        J204715.Text = IIf(Not IsDBNull(Rd("tb1_J204715")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204715")), "0")
        J204815.Text = IIf(Not IsDBNull(Rd("tb1_J204815")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204815")), "0")
        J204415.Text = IIf(Not IsDBNull(Rd("tb1_J204415")), String.Format("{0:##0.0000}", Rd("tb1_J204415")), "0")
        J204515.Text = IIf(Not IsDBNull(Rd("tb1_J204515")), String.Format("{0:###,###,###,##0}", Rd("tb1_J204515")), "0")

        ' The J22 summary block uses the same suffixes and the same integer format as the J12
        ' block.
        J2201.Text = IIf(Not IsDBNull(Rd("tb1_J2201")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        ' The J22 block is the last one read from tb1_ aliases. Every line below it uses tb2_
        ' until the date section, which returns to tb1_J0012 and tb1_J0019.
        J2202.Text = IIf(Not IsDBNull(Rd("tb1_J2202")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2202")), "0")
        J2207.Text = IIf(Not IsDBNull(Rd("tb1_J2207")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2207")), "0")
        J2208.Text = IIf(Not IsDBNull(Rd("tb1_J2208")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2208")), "0")
        J2205.Text = IIf(Not IsDBNull(Rd("tb1_J2205")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")
        ' Each summary block follows its own group's rows: J12 after J10, J22 after J20, and
        ' further down J32 after J30 and J42 after J40.
        J2211.Text = IIf(Not IsDBNull(Rd("tb1_J2211")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2211")), "0")
        J2212.Text = IIf(Not IsDBNull(Rd("tb1_J2212")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2212")), "0")
        J2217.Text = IIf(Not IsDBNull(Rd("tb1_J2217")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2217")), "0")
        J2218.Text = IIf(Not IsDBNull(Rd("tb1_J2218")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2218")), "0")
        J2215.Text = IIf(Not IsDBNull(Rd("tb1_J2215")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2215")), "0")
        J2221.Text = IIf(Not IsDBNull(Rd("tb1_J2221")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2221")), "0")

        ' tb2データ

        J3021.Text = IIf(Not IsDBNull(Rd("tb2_J3021")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3021")), "0")
        ' Like the tb1 amounts, a NULL here shows as "0", the same text as a stored zero.
        J3031.Text = IIf(Not IsDBNull(Rd("tb2_J3031")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3031")), "0")

        ' The tb2 groups J30 and J40 have nine rows each, with the same seven-field layout as the
        ' tb1 rows. They come from "tb2_" columns on the same reader row. The query must therefore
        ' return both tables' columns joined into a single row.
        J304001.Text = IIf(Not IsDBNull(Rd("tb2_J304001")), Rd("tb2_J304001"), "")
        ' The tb2 row fields follow the same formatting and NULL rules as the tb1 rows. The alias
        ' prefix is the only thing that differs.
        J304101.Text = IIf(Not IsDBNull(Rd("tb2_J304101")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304101")), "0")
        J304201.Text = IIf(Not IsDBNull(Rd("tb2_J304201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304201")), "0")
        J304701.Text = IIf(Not IsDBNull(Rd("tb2_J304701")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304701")), "0")
        J304801.Text = IIf(Not IsDBNull(Rd("tb2_J304801")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304801")), "0")
        ' The decimal point in the rate comes from the current culture, just as the group
        ' separator does. Under a culture that uses a comma for decimals, 0.5 shows as "0,5000".
        J304401.Text = IIf(Not IsDBNull(Rd("tb2_J304401")), String.Format("{0:##0.0000}", Rd("tb2_J304401")), "0")
        J304501.Text = IIf(Not IsDBNull(Rd("tb2_J304501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304501")), "0")

        J304002.Text = IIf(Not IsDBNull(Rd("tb2_J304002")), Rd("tb2_J304002"), "")
        J304102.Text = IIf(Not IsDBNull(Rd("tb2_J304102")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304102")), "0")
        J304202.Text = IIf(Not IsDBNull(Rd("tb2_J304202")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304202")), "0")
        J304702.Text = IIf(Not IsDBNull(Rd("tb2_J304702")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304702")), "0")
        J304802.Text = IIf(Not IsDBNull(Rd("tb2_J304802")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304802")), "0")
        J304402.Text = IIf(Not IsDBNull(Rd("tb2_J304402")), String.Format("{0:##0.0000}", Rd("tb2_J304402")), "0")
        J304502.Text = IIf(Not IsDBNull(Rd("tb2_J304502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304502")), "0")

        J304003.Text = IIf(Not IsDBNull(Rd("tb2_J304003")), Rd("tb2_J304003"), "")
        J304103.Text = IIf(Not IsDBNull(Rd("tb2_J304103")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304103")), "0")
        J304203.Text = IIf(Not IsDBNull(Rd("tb2_J304203")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304203")), "0")
        J304703.Text = IIf(Not IsDBNull(Rd("tb2_J304703")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304703")), "0")
        J304803.Text = IIf(Not IsDBNull(Rd("tb2_J304803")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304803")), "0")
        J304403.Text = IIf(Not IsDBNull(Rd("tb2_J304403")), String.Format("{0:##0.0000}", Rd("tb2_J304403")), "0")
        J304503.Text = IIf(Not IsDBNull(Rd("tb2_J304503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304503")), "0")

        J304004.Text = IIf(Not IsDBNull(Rd("tb2_J304004")), Rd("tb2_J304004"), "")
        J304104.Text = IIf(Not IsDBNull(Rd("tb2_J304104")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304104")), "0")
        J304204.Text = IIf(Not IsDBNull(Rd("tb2_J304204")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304204")), "0")
        J304704.Text = IIf(Not IsDBNull(Rd("tb2_J304704")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304704")), "0")
        J304804.Text = IIf(Not IsDBNull(Rd("tb2_J304804")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304804")), "0")
        J304404.Text = IIf(Not IsDBNull(Rd("tb2_J304404")), String.Format("{0:##0.0000}", Rd("tb2_J304404")), "0")
        J304504.Text = IIf(Not IsDBNull(Rd("tb2_J304504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304504")), "0")

        J304005.Text = IIf(Not IsDBNull(Rd("tb2_J304005")), Rd("tb2_J304005"), "")
        J304105.Text = IIf(Not IsDBNull(Rd("tb2_J304105")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304105")), "0")
        J304205.Text = IIf(Not IsDBNull(Rd("tb2_J304205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304205")), "0")
        J304705.Text = IIf(Not IsDBNull(Rd("tb2_J304705")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304705")), "0")
        J304805.Text = IIf(Not IsDBNull(Rd("tb2_J304805")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304805")), "0")
        J304405.Text = IIf(Not IsDBNull(Rd("tb2_J304405")), String.Format("{0:##0.0000}", Rd("tb2_J304405")), "0")
        J304505.Text = IIf(Not IsDBNull(Rd("tb2_J304505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304505")), "0")

        J304006.Text = IIf(Not IsDBNull(Rd("tb2_J304006")), Rd("tb2_J304006"), "")
        J304106.Text = IIf(Not IsDBNull(Rd("tb2_J304106")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304106")), "0")
        J304206.Text = IIf(Not IsDBNull(Rd("tb2_J304206")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304206")), "0")
        J304706.Text = IIf(Not IsDBNull(Rd("tb2_J304706")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304706")), "0")
        J304806.Text = IIf(Not IsDBNull(Rd("tb2_J304806")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304806")), "0")
        J304406.Text = IIf(Not IsDBNull(Rd("tb2_J304406")), String.Format("{0:##0.0000}", Rd("tb2_J304406")), "0")
        J304506.Text = IIf(Not IsDBNull(Rd("tb2_J304506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304506")), "0")

        J304007.Text = IIf(Not IsDBNull(Rd("tb2_J304007")), Rd("tb2_J304007"), "")
        J304107.Text = IIf(Not IsDBNull(Rd("tb2_J304107")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304107")), "0")
        J304207.Text = IIf(Not IsDBNull(Rd("tb2_J304207")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304207")), "0")
        J304707.Text = IIf(Not IsDBNull(Rd("tb2_J304707")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304707")), "0")
        J304807.Text = IIf(Not IsDBNull(Rd("tb2_J304807")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304807")), "0")
        J304407.Text = IIf(Not IsDBNull(Rd("tb2_J304407")), String.Format("{0:##0.0000}", Rd("tb2_J304407")), "0")
        J304507.Text = IIf(Not IsDBNull(Rd("tb2_J304507")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304507")), "0")

        J304008.Text = IIf(Not IsDBNull(Rd("tb2_J304008")), Rd("tb2_J304008"), "")
        J304108.Text = IIf(Not IsDBNull(Rd("tb2_J304108")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304108")), "0")
        J304208.Text = IIf(Not IsDBNull(Rd("tb2_J304208")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304208")), "0")
        J304708.Text = IIf(Not IsDBNull(Rd("tb2_J304708")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304708")), "0")
        J304808.Text = IIf(Not IsDBNull(Rd("tb2_J304808")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304808")), "0")
        J304408.Text = IIf(Not IsDBNull(Rd("tb2_J304408")), String.Format("{0:##0.0000}", Rd("tb2_J304408")), "0")
        J304508.Text = IIf(Not IsDBNull(Rd("tb2_J304508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304508")), "0")

        J304009.Text = IIf(Not IsDBNull(Rd("tb2_J304009")), Rd("tb2_J304009"), "")
        J304109.Text = IIf(Not IsDBNull(Rd("tb2_J304109")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304109")), "0")
        J304209.Text = IIf(Not IsDBNull(Rd("tb2_J304209")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304209")), "0")
        J304709.Text = IIf(Not IsDBNull(Rd("tb2_J304709")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304709")), "0")
        J304809.Text = IIf(Not IsDBNull(Rd("tb2_J304809")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304809")), "0")
        J304409.Text = IIf(Not IsDBNull(Rd("tb2_J304409")), String.Format("{0:##0.0000}", Rd("tb2_J304409")), "0")
        J304509.Text = IIf(Not IsDBNull(Rd("tb2_J304509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J304509")), "0")

        ' The J32 summary follows the same suffix order as J12 and J22, here read from tb2.
        J3201.Text = IIf(Not IsDBNull(Rd("tb2_J3201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3201")), "0")
        J3202.Text = IIf(Not IsDBNull(Rd("tb2_J3202")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3202")), "0")
        J3207.Text = IIf(Not IsDBNull(Rd("tb2_J3207")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3207")), "0")
        J3208.Text = IIf(Not IsDBNull(Rd("tb2_J3208")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3208")), "0")
        J3205.Text = IIf(Not IsDBNull(Rd("tb2_J3205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3205")), "0")
        J3211.Text = IIf(Not IsDBNull(Rd("tb2_J3211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3211")), "0")
        J3212.Text = IIf(Not IsDBNull(Rd("tb2_J3212")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3212")), "0")
        J3217.Text = IIf(Not IsDBNull(Rd("tb2_J3217")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3217")), "0")
        J3218.Text = IIf(Not IsDBNull(Rd("tb2_J3218")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3218")), "0")
        J3215.Text = IIf(Not IsDBNull(Rd("tb2_J3215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3215")), "0")
        J3221.Text = IIf(Not IsDBNull(Rd("tb2_J3221")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3221")), "0")

        ' J4021 and J4031 are the J40 counterparts of J3021 and J3031 and are read from tb2_ the
        ' same way. Like the J10 pair J1021 and J1031, they come directly before their group's
        ' rows.
        J4021.Text = IIf(Not IsDBNull(Rd("tb2_J4021")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4021")), "0")
        J4031.Text = IIf(Not IsDBNull(Rd("tb2_J4031")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4031")), "0")

        ' The J40 rows mirror the J30 rows: nine rows, seven fields each, all read from tb2_
        ' columns.
        J404001.Text = IIf(Not IsDBNull(Rd("tb2_J404001")), Rd("tb2_J404001"), "")
        J404101.Text = IIf(Not IsDBNull(Rd("tb2_J404101")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404101")), "0")
        J404201.Text = IIf(Not IsDBNull(Rd("tb2_J404201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404201")), "0")
        J404701.Text = IIf(Not IsDBNull(Rd("tb2_J404701")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404701")), "0")
        J404801.Text = IIf(Not IsDBNull(Rd("tb2_J404801")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404801")), "0")
        ' Every J…44nn field in this method uses the four-decimal pattern. The three-decimal
        ' pattern appears only in the J52 block.
        J404401.Text = IIf(Not IsDBNull(Rd("tb2_J404401")), String.Format("{0:##0.0000}", Rd("tb2_J404401")), "0")
        J404501.Text = IIf(Not IsDBNull(Rd("tb2_J404501")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404501")), "0")

        J404002.Text = IIf(Not IsDBNull(Rd("tb2_J404002")), Rd("tb2_J404002"), "")
        J404102.Text = IIf(Not IsDBNull(Rd("tb2_J404102")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404102")), "0")
        J404202.Text = IIf(Not IsDBNull(Rd("tb2_J404202")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404202")), "0")
        J404702.Text = IIf(Not IsDBNull(Rd("tb2_J404702")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404702")), "0")
        J404802.Text = IIf(Not IsDBNull(Rd("tb2_J404802")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404802")), "0")
        J404402.Text = IIf(Not IsDBNull(Rd("tb2_J404402")), String.Format("{0:##0.0000}", Rd("tb2_J404402")), "0")
        J404502.Text = IIf(Not IsDBNull(Rd("tb2_J404502")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404502")), "0")

        J404003.Text = IIf(Not IsDBNull(Rd("tb2_J404003")), Rd("tb2_J404003"), "")
        J404103.Text = IIf(Not IsDBNull(Rd("tb2_J404103")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404103")), "0")
        J404203.Text = IIf(Not IsDBNull(Rd("tb2_J404203")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404203")), "0")
        J404703.Text = IIf(Not IsDBNull(Rd("tb2_J404703")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404703")), "0")
        J404803.Text = IIf(Not IsDBNull(Rd("tb2_J404803")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404803")), "0")
        J404403.Text = IIf(Not IsDBNull(Rd("tb2_J404403")), String.Format("{0:##0.0000}", Rd("tb2_J404403")), "0")
        J404503.Text = IIf(Not IsDBNull(Rd("tb2_J404503")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404503")), "0")

        J404004.Text = IIf(Not IsDBNull(Rd("tb2_J404004")), Rd("tb2_J404004"), "")
        J404104.Text = IIf(Not IsDBNull(Rd("tb2_J404104")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404104")), "0")
        J404204.Text = IIf(Not IsDBNull(Rd("tb2_J404204")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404204")), "0")
        J404704.Text = IIf(Not IsDBNull(Rd("tb2_J404704")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404704")), "0")
        J404804.Text = IIf(Not IsDBNull(Rd("tb2_J404804")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404804")), "0")
        J404404.Text = IIf(Not IsDBNull(Rd("tb2_J404404")), String.Format("{0:##0.0000}", Rd("tb2_J404404")), "0")
        J404504.Text = IIf(Not IsDBNull(Rd("tb2_J404504")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404504")), "0")

        J404005.Text = IIf(Not IsDBNull(Rd("tb2_J404005")), Rd("tb2_J404005"), "")
        J404105.Text = IIf(Not IsDBNull(Rd("tb2_J404105")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404105")), "0")
        J404205.Text = IIf(Not IsDBNull(Rd("tb2_J404205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404205")), "0")
        J404705.Text = IIf(Not IsDBNull(Rd("tb2_J404705")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404705")), "0")
        J404805.Text = IIf(Not IsDBNull(Rd("tb2_J404805")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404805")), "0")
        J404405.Text = IIf(Not IsDBNull(Rd("tb2_J404405")), String.Format("{0:##0.0000}", Rd("tb2_J404405")), "0")
        J404505.Text = IIf(Not IsDBNull(Rd("tb2_J404505")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404505")), "0")

        J404006.Text = IIf(Not IsDBNull(Rd("tb2_J404006")), Rd("tb2_J404006"), "")
        J404106.Text = IIf(Not IsDBNull(Rd("tb2_J404106")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404106")), "0")
        J404206.Text = IIf(Not IsDBNull(Rd("tb2_J404206")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404206")), "0")
        J404706.Text = IIf(Not IsDBNull(Rd("tb2_J404706")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404706")), "0")
        J404806.Text = IIf(Not IsDBNull(Rd("tb2_J404806")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404806")), "0")
        J404406.Text = IIf(Not IsDBNull(Rd("tb2_J404406")), String.Format("{0:##0.0000}", Rd("tb2_J404406")), "0")
        J404506.Text = IIf(Not IsDBNull(Rd("tb2_J404506")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404506")), "0")

        J404007.Text = IIf(Not IsDBNull(Rd("tb2_J404007")), Rd("tb2_J404007"), "")
        J404107.Text = IIf(Not IsDBNull(Rd("tb2_J404107")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404107")), "0")
        J404207.Text = IIf(Not IsDBNull(Rd("tb2_J404207")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404207")), "0")
        J404707.Text = IIf(Not IsDBNull(Rd("tb2_J404707")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404707")), "0")
        J404807.Text = IIf(Not IsDBNull(Rd("tb2_J404807")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404807")), "0")
        J404407.Text = IIf(Not IsDBNull(Rd("tb2_J404407")), String.Format("{0:##0.0000}", Rd("tb2_J404407")), "0")
        J404507.Text = IIf(Not IsDBNull(Rd("tb2_J404507")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404507")), "0")

        J404008.Text = IIf(Not IsDBNull(Rd("tb2_J404008")), Rd("tb2_J404008"), "")
        J404108.Text = IIf(Not IsDBNull(Rd("tb2_J404108")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404108")), "0")
        J404208.Text = IIf(Not IsDBNull(Rd("tb2_J404208")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404208")), "0")
        J404708.Text = IIf(Not IsDBNull(Rd("tb2_J404708")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404708")), "0")
        J404808.Text = IIf(Not IsDBNull(Rd("tb2_J404808")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404808")), "0")
        J404408.Text = IIf(Not IsDBNull(Rd("tb2_J404408")), String.Format("{0:##0.0000}", Rd("tb2_J404408")), "0")
        J404508.Text = IIf(Not IsDBNull(Rd("tb2_J404508")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404508")), "0")

        J404009.Text = IIf(Not IsDBNull(Rd("tb2_J404009")), Rd("tb2_J404009"), "")
        J404109.Text = IIf(Not IsDBNull(Rd("tb2_J404109")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404109")), "0")
        J404209.Text = IIf(Not IsDBNull(Rd("tb2_J404209")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404209")), "0")
        J404709.Text = IIf(Not IsDBNull(Rd("tb2_J404709")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404709")), "0")
        J404809.Text = IIf(Not IsDBNull(Rd("tb2_J404809")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404809")), "0")
        J404409.Text = IIf(Not IsDBNull(Rd("tb2_J404409")), String.Format("{0:##0.0000}", Rd("tb2_J404409")), "0")
        ' J404509 is the last row field taken from the reader. After it come only the J42 and J52
        ' blocks, the J1191 to J5191 values, the 割合区分 labels built from control text, the two
        ' dates and the stamps.
        J404509.Text = IIf(Not IsDBNull(Rd("tb2_J404509")), String.Format("{0:###,###,###,##0}", Rd("tb2_J404509")), "0")

        ' The J42 summary follows the same pattern as J32.
        J4201.Text = IIf(Not IsDBNull(Rd("tb2_J4201")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4201")), "0")
        J4202.Text = IIf(Not IsDBNull(Rd("tb2_J4202")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4202")), "0")
        J4207.Text = IIf(Not IsDBNull(Rd("tb2_J4207")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4207")), "0")
        J4208.Text = IIf(Not IsDBNull(Rd("tb2_J4208")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4208")), "0")
        J4205.Text = IIf(Not IsDBNull(Rd("tb2_J4205")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4205")), "0")
        J4211.Text = IIf(Not IsDBNull(Rd("tb2_J4211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4211")), "0")
        J4212.Text = IIf(Not IsDBNull(Rd("tb2_J4212")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4212")), "0")
        J4217.Text = IIf(Not IsDBNull(Rd("tb2_J4217")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4217")), "0")
        J4218.Text = IIf(Not IsDBNull(Rd("tb2_J4218")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4218")), "0")
        J4215.Text = IIf(Not IsDBNull(Rd("tb2_J4215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4215")), "0")
        ' J4221 ends the last summary block. Each of J12, J22, J32 and J42 ends with a lone 21
        ' field assigned after its 15 field.
        J4221.Text = IIf(Not IsDBNull(Rd("tb2_J4221")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4221")), "0")

        ' The J52 block mixes integer amounts with three-decimal values. Only J5213, J5218 and
        ' J5220 use the decimal format.
        J5211.Text = IIf(Not IsDBNull(Rd("tb2_J5211")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5211")), "0")
        ' The J52 block has no J52 rows of its own and is read entirely from tb2_. Its integer
        ' suffixes 11, 12, 17 and 15 echo the second half of the summary blocks, but 19 takes the
        ' place of 18, and 13, 18 and 20 carry three decimals.
        J5212.Text = IIf(Not IsDBNull(Rd("tb2_J5212")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5212")), "0")
        J5217.Text = IIf(Not IsDBNull(Rd("tb2_J5217")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5217")), "0")
        ' J5219 uses the integer pattern even though J5218 uses three decimals, so 2.7 stored in
        ' J5219 would show as "3".
        J5219.Text = IIf(Not IsDBNull(Rd("tb2_J5219")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5219")), "0")
        J5215.Text = IIf(Not IsDBNull(Rd("tb2_J5215")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5215")), "0")
        ' "###0.000" prints three decimals with no grouping. For example, 2.5 shows as "2.500" and
        ' 1234.5678 as "1234.568". A NULL shows as "0".
        J5213.Text = IIf(Not IsDBNull(Rd("tb2_J5213")), String.Format("{0:###0.000}", Rd("tb2_J5213")), "0")
        ' The three-decimal pattern rounds at the third place, so 0.0004 shows as "0.000". A value
        ' under 1 keeps its leading zero, so 0.25 shows as "0.250".
        J5218.Text = IIf(Not IsDBNull(Rd("tb2_J5218")), String.Format("{0:###0.000}", Rd("tb2_J5218")), "0")
        J5220.Text = IIf(Not IsDBNull(Rd("tb2_J5220")), String.Format("{0:###0.000}", Rd("tb2_J5220")), "0")

        ' J1191–J5191 are all read from tb2 columns, including J1191 and J2191. The leading digits
        ' of a control name here do not show which table it comes from.
        J1191.Text = IIf(Not IsDBNull(Rd("tb2_J1191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1191")), "0")
        ' J1191 reads tb2_J1191, although J1021, J1031 and the J10 rows come from tb1_. Moving a
        ' column between the two tables means changing the prefix in both the IsDBNull test and
        ' the format call on its line.
        J2191.Text = IIf(Not IsDBNull(Rd("tb2_J2191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J2191")), "0")
        J3191.Text = IIf(Not IsDBNull(Rd("tb2_J3191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J3191")), "0")
        J4191.Text = IIf(Not IsDBNull(Rd("tb2_J4191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J4191")), "0")
        ' J5191 is the last value here taken straight from the reader before the 割合区分 block.
        ' gupdchk is not created in Gamen_Set; it must already accept indexes 0, 1 and 2 when the
        ' stamp lines run. With in-process session state, Session keeps the same array object
        ' rather than a copy, so later writes to gupdchk also show in Session("UpdChk").
        J5191.Text = IIf(Not IsDBNull(Rd("tb2_J5191")), String.Format("{0:###,###,###,##0}", Rd("tb2_J5191")), "0")

        '割合区分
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

        '措置実施日(年月日)
        '和暦
        Dim 和暦 As String = String.Empty
        ' This holds the blank date template shown when a date column is NULL. It is reused
        ' unchanged for both dates.
        Dim 西暦 As String = String.Empty
        西暦 = "　　年　月　日"
        ' The blank template, with full-width spaces in the year, month and day positions, is
        ' written before the NULL check. A NULL date therefore replaces any earlier text in the
        ' label instead of leaving it in place.
        Label2003.Text = 西暦
        ' The IsDBNull check guards only the parsing. DateTime.Parse gets the column value
        ' converted to a string and throws FormatException if the current culture cannot read that
        ' text as a date. A malformed stored value therefore stops Gamen_Set partway, and every
        ' later assignment and the session stamps are skipped.
        If IsDBNull(Rd("tb1_J0012")) = False Then
            和暦 = "{0}年 " + String.Format("{0}{1}",
                                        DateTime.Parse(Rd("tb1_J0012")).ToString("M月").PadLeft(3, " "),
                                        DateTime.Parse(Rd("tb1_J0012")).ToString("d日").PadLeft(3, " "))
            ' Worked example: 2019-04-05 builds the pattern "{0}年  4月 5日", and 2019-12-25 builds
            ' "{0}年 12月25日". PadLeft(3) keeps both month and day at three characters, so the
            ' layout stays aligned. "M月" and "d日" are custom formats because of the literal
            ' suffix; a bare "M" or "d" would be read as a standard date pattern instead. The {0}
            ' is left unfilled here, and cm.CreateItemStringWithYear receives this pattern
            ' together with the same date as yyyyMMdd.
            Label2003.Text = cm.CreateItemStringWithYear(和暦, DateTime.Parse(Rd("tb1_J0012")).ToString("yyyyMMdd"))
        End If
        '完了届受理日(年月日)
        '和暦
        西暦 = "　　年　月　日"
        ' The completion-report date follows the same steps as the action date. 和暦 is reused and
        ' is overwritten only inside the If, so a NULL here leaves the blank template in place.
        Label2004.Text = 西暦
        ' The same FormatException risk applies here. An unreadable tb1_J0019 stops the method
        ' before the update stamps are saved.
        If IsDBNull(Rd("tb1_J0019")) = False Then
            和暦 = "{0}年 " + String.Format("{0}{1}",
                                        DateTime.Parse(Rd("tb1_J0019")).ToString("M月").PadLeft(3, " "),
                                        DateTime.Parse(Rd("tb1_J0019")).ToString("d日").PadLeft(3, " "))
            ' DateTime.Parse runs three times on tb1_J0019, once each for the month, the day and
            ' the yyyyMMdd text. All three calls get the same value, so the parts agree, and any
            ' time of day is dropped. The formats use the current culture's calendar, so the
            ' digits match the Gregorian date only when that calendar is Gregorian. PadLeft
            ' receives the string " " where it expects a Char, which works only through the late
            ' conversion. Unlike the IIf lines, the If block keeps Parse from running on a NULL
            ' date.
            Label2004.Text = cm.CreateItemStringWithYear(和暦, DateTime.Parse(Rd("tb1_J0019")).ToString("yyyyMMdd"))
        End If

        'グローバル変数に設定
        gupdchk(0) = ""
        ' The two UPDCHK stamps are taken from the same reader row as every value shown above. A
        ' later save can then compare the record against the version the user actually saw. Slot 0
        ' is set to an empty string just above, so the stored array holds a defined value in every
        ' position.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' These stamps are read without an IsDBNull check, unlike every other column in this
        ' method. The array is put into Session under "UpdChk" only after all three slots are set,
        ' so the session never holds a partly filled set of stamps.
        gupdchk(2) = Rd("tb2_UPDCHK")

        'セッションに保存
        Session("UpdChk") = gupdchk

        ' This is the only return path, so the result is always True. A missing column, an
        ' unreadable date or a failed conversion surfaces as an exception instead. A caller cannot
        ' use the return value to tell that the fill failed.
        Return True

    End Function

End Class
