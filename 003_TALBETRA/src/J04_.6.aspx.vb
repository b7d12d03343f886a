' Fills an ASP.NET page's controls from one database row and then records the row's update-check
' value in session state. Gamen_Set takes an ODBC reader that its caller has already placed on a
' row. It reads each column by name and writes the value into the control whose ID is the column
' name without its "tb1_" prefix. Most controls form a grid of 20 rows by ten column kinds, and
' each kind has its own null default and numeric pattern; five single fields follow the grid.
' After the controls are filled, both slots of the gupdchk array are set and the array is stored
' under the session key "UpdChk".
Imports System.Data.Odbc
Imports System.Web.UI

Partial Public Class J04画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills the page from the reader's current row. Rd must already sit on a row after a
    ''' successful Read: this method never calls Read, so a reader that has not been advanced, or
    ''' has moved past its last row, makes the first Rd.Item call throw. Every lookup is by column
    ''' name, so a column missing from the result throws and stops the fill partway, with the
    ''' earlier controls already set. True comes back whenever the method finishes, so failure shows
    ''' up only as an exception.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' The block runs in 20 groups of ten lines, one group per row of the on-screen table. In
        ' each ID the last two digits give the row (01 to 20) and the digit before them gives the
        ' column kind (0 to 9). Column 0 is shown as stored with no formatting, and a null becomes
        ' an empty string rather than "0".
        J001001.Text = IIf(IsDBNull(Rd.Item("tb1_J001001")) = False, Rd.Item("tb1_J001001"), "")                                  '医療機関
        ' Column 1 uses the pattern ##,##0: a whole number with group separators and at least one
        ' digit. So 12345 shows as 12,345, 0 shows as 0 and 7.6 rounds to 8. A null skips
        ' formatting and shows the literal "0".
        J001101.Text = IIf(IsDBNull(Rd.Item("tb1_J001101")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001101")), "0")               '(之)診療所数
        ' Columns 2 and 3 pass the stored value straight through, like column 0. Whatever the
        ' database returns appears unformatted, and a null leaves the box empty.
        J001201.Text = IIf(IsDBNull(Rd.Item("tb1_J001201")) = False, Rd.Item("tb1_J001201"), "")                                  '(之)100歳地域包括ケア病床
        ' IIf is an ordinary function, so both of its value arguments are evaluated before the
        ' test picks one. On the formatted lines this means String.Format also runs when the value
        ' is DBNull, and that result is then discarded in favour of "0".
        J001301.Text = IIf(IsDBNull(Rd.Item("tb1_J001301")) = False, Rd.Item("tb1_J001301"), "")                                  '(之)100歳地域包括ケア病棟
        ' Column 4's pattern #,##0 gives the same output as column 1's ##,##0, because extra
        ' leading # placeholders add nothing. For example, 1500 shows as 1,500 and 0 as 0.
        J001401.Text = IIf(IsDBNull(Rd.Item("tb1_J001401")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001401")), "0")                '(之)          (健診)床数
        ' Column 5 is another pass-through. A numeric value here goes to Text by plain conversion,
        ' so a decimal keeps whatever digits it carries instead of a fixed count.
        J001501.Text = IIf(IsDBNull(Rd.Item("tb1_J001501")) = False, Rd.Item("tb1_J001501"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        ' Column 6 keeps exactly one decimal place and at least one integer digit, with no group
        ' separator. For example, 3.27 shows as 3.3, 0.04 as 0.0 and 12345.6 as 12345.6. A null
        ' shows a bare "0", so on screen it looks different from a stored zero, which shows as
        ' 0.0.
        J001601.Text = IIf(IsDBNull(Rd.Item("tb1_J001601")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001601")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        ' Column 7 always shows two decimals with grouping: 1234.5 becomes 1,234.50 and 0 becomes
        ' 0.00. A null shows "0" with no decimals, which is the only visible sign here that the
        ' value was missing rather than zero.
        J001701.Text = IIf(IsDBNull(Rd.Item("tb1_J001701")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001701")), "0")             '(之)          (診療所)床数
        ' Columns 8 and 9 share the long pattern ###,###,###,##0, which groups every three digits
        ' and drops the fraction. For example, 1234567 becomes 1,234,567 and 2.6 rounds to 3. The
        ' many # placeholders only lay out the grouping; they limit neither the length nor the
        ' size of the number.
        J001801.Text = IIf(IsDBNull(Rd.Item("tb1_J001801")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001801")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        ' Each IIf returns an Object. Assigning it to the String-typed Text property relies on
        ' implicit conversion, which compiles only while Option Strict is off.
        J001901.Text = IIf(IsDBNull(Rd.Item("tb1_J001901")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001901")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        ' Row 02 starts here and repeats the same ten column kinds and formats; only the two-digit
        ' row suffix changes. Adding a column kind means adding one line to each of the 20 groups
        ' and a matching tb1_ column to the reader's result.
        J001002.Text = IIf(IsDBNull(Rd.Item("tb1_J001002")) = False, Rd.Item("tb1_J001002"), "")                                  '病院
        J001102.Text = IIf(IsDBNull(Rd.Item("tb1_J001102")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001102")), "0")               '(之)診療所数
        J001202.Text = IIf(IsDBNull(Rd.Item("tb1_J001202")) = False, Rd.Item("tb1_J001202"), "")                                  '(之)100歳地域包括ケア病床
        J001302.Text = IIf(IsDBNull(Rd.Item("tb1_J001302")) = False, Rd.Item("tb1_J001302"), "")                                  '(之)100歳地域包括ケア病棟
        J001402.Text = IIf(IsDBNull(Rd.Item("tb1_J001402")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001402")), "0")                '(之)          (健診)床数
        J001502.Text = IIf(IsDBNull(Rd.Item("tb1_J001502")) = False, Rd.Item("tb1_J001502"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001602.Text = IIf(IsDBNull(Rd.Item("tb1_J001602")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001602")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001702.Text = IIf(IsDBNull(Rd.Item("tb1_J001702")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001702")), "0")             '(之)          (診療所)床数
        J001802.Text = IIf(IsDBNull(Rd.Item("tb1_J001802")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001802")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001902.Text = IIf(IsDBNull(Rd.Item("tb1_J001902")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001902")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        ' Row 03. As in every row, the column name read is "tb1_" followed by the control's own
        ' ID. Renaming a control without renaming the result column, or the reverse, breaks the
        ' line at run time rather than at compile time.
        J001003.Text = IIf(IsDBNull(Rd.Item("tb1_J001003")) = False, Rd.Item("tb1_J001003"), "")                                  '診療所
        J001103.Text = IIf(IsDBNull(Rd.Item("tb1_J001103")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001103")), "0")               '(之)診療所数
        J001203.Text = IIf(IsDBNull(Rd.Item("tb1_J001203")) = False, Rd.Item("tb1_J001203"), "")                                  '(之)100歳地域包括ケア病床
        J001303.Text = IIf(IsDBNull(Rd.Item("tb1_J001303")) = False, Rd.Item("tb1_J001303"), "")                                  '(之)100歳地域包括ケア病棟
        J001403.Text = IIf(IsDBNull(Rd.Item("tb1_J001403")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001403")), "0")                '(之)          (健診)床数
        J001503.Text = IIf(IsDBNull(Rd.Item("tb1_J001503")) = False, Rd.Item("tb1_J001503"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001603.Text = IIf(IsDBNull(Rd.Item("tb1_J001603")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001603")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001703.Text = IIf(IsDBNull(Rd.Item("tb1_J001703")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001703")), "0")             '(之)          (診療所)床数
        J001803.Text = IIf(IsDBNull(Rd.Item("tb1_J001803")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001803")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001903.Text = IIf(IsDBNull(Rd.Item("tb1_J001903")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001903")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        ' Row 04. The lines do not depend on each other. Their order only decides which controls
        ' are already filled when a later lookup throws.
        J001004.Text = IIf(IsDBNull(Rd.Item("tb1_J001004")) = False, Rd.Item("tb1_J001004"), "")                                  '一般病院
        J001104.Text = IIf(IsDBNull(Rd.Item("tb1_J001104")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001104")), "0")               '(之)診療所数
        J001204.Text = IIf(IsDBNull(Rd.Item("tb1_J001204")) = False, Rd.Item("tb1_J001204"), "")                                  '(之)100歳地域包括ケア病床
        J001304.Text = IIf(IsDBNull(Rd.Item("tb1_J001304")) = False, Rd.Item("tb1_J001304"), "")                                  '(之)100歳地域包括ケア病棟
        J001404.Text = IIf(IsDBNull(Rd.Item("tb1_J001404")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001404")), "0")                '(之)          (健診)床数
        J001504.Text = IIf(IsDBNull(Rd.Item("tb1_J001504")) = False, Rd.Item("tb1_J001504"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001604.Text = IIf(IsDBNull(Rd.Item("tb1_J001604")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001604")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001704.Text = IIf(IsDBNull(Rd.Item("tb1_J001704")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001704")), "0")             '(之)          (診療所)床数
        J001804.Text = IIf(IsDBNull(Rd.Item("tb1_J001804")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001804")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001904.Text = IIf(IsDBNull(Rd.Item("tb1_J001904")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001904")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        ' Row 05. A row whose columns are all null shows empty boxes in columns 0, 2, 3 and 5 and
        ' "0" in the other six.
        J001005.Text = IIf(IsDBNull(Rd.Item("tb1_J001005")) = False, Rd.Item("tb1_J001005"), "")                                  '精神病院
        J001105.Text = IIf(IsDBNull(Rd.Item("tb1_J001105")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001105")), "0")               '(之)診療所数
        J001205.Text = IIf(IsDBNull(Rd.Item("tb1_J001205")) = False, Rd.Item("tb1_J001205"), "")                                  '(之)100歳地域包括ケア病床
        J001305.Text = IIf(IsDBNull(Rd.Item("tb1_J001305")) = False, Rd.Item("tb1_J001305"), "")                                  '(之)100歳地域包括ケア病棟
        J001405.Text = IIf(IsDBNull(Rd.Item("tb1_J001405")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001405")), "0")                '(之)          (健診)床数
        J001505.Text = IIf(IsDBNull(Rd.Item("tb1_J001505")) = False, Rd.Item("tb1_J001505"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001605.Text = IIf(IsDBNull(Rd.Item("tb1_J001605")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001605")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001705.Text = IIf(IsDBNull(Rd.Item("tb1_J001705")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001705")), "0")             '(之)          (診療所)床数
        J001805.Text = IIf(IsDBNull(Rd.Item("tb1_J001805")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001805")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001905.Text = IIf(IsDBNull(Rd.Item("tb1_J001905")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001905")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        ' Row 06. String.Format is called without a format provider, so separators follow the
        ' culture of the thread serving the request. Under a culture that groups with a period,
        ' 1234.5 in column 7 would read 1.234,50.
        J001006.Text = IIf(IsDBNull(Rd.Item("tb1_J001006")) = False, Rd.Item("tb1_J001006"), "")                                  '障害療養病床（旧結核病床含）
        J001106.Text = IIf(IsDBNull(Rd.Item("tb1_J001106")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001106")), "0")               '(之)診療所数
        J001206.Text = IIf(IsDBNull(Rd.Item("tb1_J001206")) = False, Rd.Item("tb1_J001206"), "")                                  '(之)100歳地域包括ケア病床
        J001306.Text = IIf(IsDBNull(Rd.Item("tb1_J001306")) = False, Rd.Item("tb1_J001306"), "")                                  '(之)100歳地域包括ケア病棟
        J001406.Text = IIf(IsDBNull(Rd.Item("tb1_J001406")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001406")), "0")                '(之)          (健診)床数
        J001506.Text = IIf(IsDBNull(Rd.Item("tb1_J001506")) = False, Rd.Item("tb1_J001506"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001606.Text = IIf(IsDBNull(Rd.Item("tb1_J001606")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001606")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001706.Text = IIf(IsDBNull(Rd.Item("tb1_J001706")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001706")), "0")             '(之)          (診療所)床数
        J001806.Text = IIf(IsDBNull(Rd.Item("tb1_J001806")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001806")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001906.Text = IIf(IsDBNull(Rd.Item("tb1_J001906")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001906")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        ' Row 07. If the database returns a string for one of the formatted columns, it is shown
        ' unchanged, because strings ignore numeric format specifiers.
        J001007.Text = IIf(IsDBNull(Rd.Item("tb1_J001007")) = False, Rd.Item("tb1_J001007"), "")                                  '医療療養病床
        J001107.Text = IIf(IsDBNull(Rd.Item("tb1_J001107")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001107")), "0")               '(之)診療所数
        J001207.Text = IIf(IsDBNull(Rd.Item("tb1_J001207")) = False, Rd.Item("tb1_J001207"), "")                                  '(之)100歳地域包括ケア病床
        J001307.Text = IIf(IsDBNull(Rd.Item("tb1_J001307")) = False, Rd.Item("tb1_J001307"), "")                                  '(之)100歳地域包括ケア病棟
        J001407.Text = IIf(IsDBNull(Rd.Item("tb1_J001407")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001407")), "0")                '(之)          (健診)床数
        J001507.Text = IIf(IsDBNull(Rd.Item("tb1_J001507")) = False, Rd.Item("tb1_J001507"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001607.Text = IIf(IsDBNull(Rd.Item("tb1_J001607")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001607")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001707.Text = IIf(IsDBNull(Rd.Item("tb1_J001707")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001707")), "0")             '(之)          (診療所)床数
        J001807.Text = IIf(IsDBNull(Rd.Item("tb1_J001807")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001807")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001907.Text = IIf(IsDBNull(Rd.Item("tb1_J001907")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001907")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        J001008.Text = IIf(IsDBNull(Rd.Item("tb1_J001008")) = False, Rd.Item("tb1_J001008"), "")                                  '介護療養病床
        J001108.Text = IIf(IsDBNull(Rd.Item("tb1_J001108")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001108")), "0")               '(之)診療所数
        J001208.Text = IIf(IsDBNull(Rd.Item("tb1_J001208")) = False, Rd.Item("tb1_J001208"), "")                                  '(之)100歳地域包括ケア病床
        J001308.Text = IIf(IsDBNull(Rd.Item("tb1_J001308")) = False, Rd.Item("tb1_J001308"), "")                                  '(之)100歳地域包括ケア病棟
        J001408.Text = IIf(IsDBNull(Rd.Item("tb1_J001408")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001408")), "0")                '(之)          (健診)床数
        J001508.Text = IIf(IsDBNull(Rd.Item("tb1_J001508")) = False, Rd.Item("tb1_J001508"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001608.Text = IIf(IsDBNull(Rd.Item("tb1_J001608")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001608")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001708.Text = IIf(IsDBNull(Rd.Item("tb1_J001708")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001708")), "0")             '(之)          (診療所)床数
        J001808.Text = IIf(IsDBNull(Rd.Item("tb1_J001808")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001808")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001908.Text = IIf(IsDBNull(Rd.Item("tb1_J001908")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001908")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        ' Row 09. Negative numbers keep their minus sign in every formatted column, because each
        ' pattern has only one section: -1500 in column 4 shows as -1,500.
        J001009.Text = IIf(IsDBNull(Rd.Item("tb1_J001009")) = False, Rd.Item("tb1_J001009"), "")                                  '介護老人保健施設
        J001109.Text = IIf(IsDBNull(Rd.Item("tb1_J001109")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001109")), "0")               '(之)診療所数
        J001209.Text = IIf(IsDBNull(Rd.Item("tb1_J001209")) = False, Rd.Item("tb1_J001209"), "")                                  '(之)100歳地域包括ケア病床
        J001309.Text = IIf(IsDBNull(Rd.Item("tb1_J001309")) = False, Rd.Item("tb1_J001309"), "")                                  '(之)100歳地域包括ケア病棟
        J001409.Text = IIf(IsDBNull(Rd.Item("tb1_J001409")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001409")), "0")                '(之)          (健診)床数
        J001509.Text = IIf(IsDBNull(Rd.Item("tb1_J001509")) = False, Rd.Item("tb1_J001509"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001609.Text = IIf(IsDBNull(Rd.Item("tb1_J001609")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001609")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001709.Text = IIf(IsDBNull(Rd.Item("tb1_J001709")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001709")), "0")             '(之)          (診療所)床数
        J001809.Text = IIf(IsDBNull(Rd.Item("tb1_J001809")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001809")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001909.Text = IIf(IsDBNull(Rd.Item("tb1_J001909")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001909")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        ' Row 10. Rounding happens only at this display step. Text holds the rounded string, so
        ' reading it back from the control gives the rounded figure, not the stored one.
        J001010.Text = IIf(IsDBNull(Rd.Item("tb1_J001010")) = False, Rd.Item("tb1_J001010"), "")                                  '介護医療院（介護療養型を含む）
        J001110.Text = IIf(IsDBNull(Rd.Item("tb1_J001110")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001110")), "0")               '(之)診療所数
        J001210.Text = IIf(IsDBNull(Rd.Item("tb1_J001210")) = False, Rd.Item("tb1_J001210"), "")                                  '(之)100歳地域包括ケア病床
        J001310.Text = IIf(IsDBNull(Rd.Item("tb1_J001310")) = False, Rd.Item("tb1_J001310"), "")                                  '(之)100歳地域包括ケア病棟
        J001410.Text = IIf(IsDBNull(Rd.Item("tb1_J001410")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001410")), "0")                '(之)          (健診)床数
        J001510.Text = IIf(IsDBNull(Rd.Item("tb1_J001510")) = False, Rd.Item("tb1_J001510"), "")                                  '(之)          (検診)回復期リハビリテション病床
        J001610.Text = IIf(IsDBNull(Rd.Item("tb1_J001610")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001610")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001710.Text = IIf(IsDBNull(Rd.Item("tb1_J001710")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001710")), "0")             '(之)          (診療所)床数
        J001810.Text = IIf(IsDBNull(Rd.Item("tb1_J001810")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001810")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001910.Text = IIf(IsDBNull(Rd.Item("tb1_J001910")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001910")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        ' Row 11. Large values are not cut off: 1234567 in column 1 shows as 1,234,567 even though
        ' the pattern lists only five digit places.
        J001011.Text = IIf(IsDBNull(Rd.Item("tb1_J001011")) = False, Rd.Item("tb1_J001011"), "")                                  '医療療養病床(介護療養型を含む)
        J001111.Text = IIf(IsDBNull(Rd.Item("tb1_J001111")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001111")), "0")               '(之)診療所数
        J001211.Text = IIf(IsDBNull(Rd.Item("tb1_J001211")) = False, Rd.Item("tb1_J001211"), "")                                  '(之)100歳地域包括ケア病床
        J001311.Text = IIf(IsDBNull(Rd.Item("tb1_J001311")) = False, Rd.Item("tb1_J001311"), "")                                  '(之)100歳地域包括ケア病棟
        J001411.Text = IIf(IsDBNull(Rd.Item("tb1_J001411")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001411")), "0")                '(之)          (健診)床数
        J001511.Text = IIf(IsDBNull(Rd.Item("tb1_J001511")) = False, Rd.Item("tb1_J001511"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001611.Text = IIf(IsDBNull(Rd.Item("tb1_J001611")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001611")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001711.Text = IIf(IsDBNull(Rd.Item("tb1_J001711")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001711")), "0")             '(之)          (診療所)床数
        J001811.Text = IIf(IsDBNull(Rd.Item("tb1_J001811")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001811")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001911.Text = IIf(IsDBNull(Rd.Item("tb1_J001911")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001911")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        J001012.Text = IIf(IsDBNull(Rd.Item("tb1_J001012")) = False, Rd.Item("tb1_J001012"), "")                                  '特定施設入居者生活介護
        J001112.Text = IIf(IsDBNull(Rd.Item("tb1_J001112")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001112")), "0")               '(之)診療所数
        J001212.Text = IIf(IsDBNull(Rd.Item("tb1_J001212")) = False, Rd.Item("tb1_J001212"), "")                                  '(之)100歳地域包括ケア病床
        J001312.Text = IIf(IsDBNull(Rd.Item("tb1_J001312")) = False, Rd.Item("tb1_J001312"), "")                                  '(之)100歳地域包括ケア病棟
        J001412.Text = IIf(IsDBNull(Rd.Item("tb1_J001412")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001412")), "0")                '(之)          (健診)床数
        J001512.Text = IIf(IsDBNull(Rd.Item("tb1_J001512")) = False, Rd.Item("tb1_J001512"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001612.Text = IIf(IsDBNull(Rd.Item("tb1_J001612")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001612")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001712.Text = IIf(IsDBNull(Rd.Item("tb1_J001712")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001712")), "0")             '(之)          (診療所)床数
        J001812.Text = IIf(IsDBNull(Rd.Item("tb1_J001812")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001812")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001912.Text = IIf(IsDBNull(Rd.Item("tb1_J001912")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001912")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        J001013.Text = IIf(IsDBNull(Rd.Item("tb1_J001013")) = False, Rd.Item("tb1_J001013"), "")                                  '経過的有料老人ホーム
        J001113.Text = IIf(IsDBNull(Rd.Item("tb1_J001113")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001113")), "0")               '(之)診療所数
        J001213.Text = IIf(IsDBNull(Rd.Item("tb1_J001213")) = False, Rd.Item("tb1_J001213"), "")                                  '(之)100歳地域包括ケア病床
        J001313.Text = IIf(IsDBNull(Rd.Item("tb1_J001313")) = False, Rd.Item("tb1_J001313"), "")                                  '(之)100歳地域包括ケア病棟
        J001413.Text = IIf(IsDBNull(Rd.Item("tb1_J001413")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001413")), "0")                '(之)          (健診)床数
        J001513.Text = IIf(IsDBNull(Rd.Item("tb1_J001513")) = False, Rd.Item("tb1_J001513"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001613.Text = IIf(IsDBNull(Rd.Item("tb1_J001613")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001613")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001713.Text = IIf(IsDBNull(Rd.Item("tb1_J001713")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001713")), "0")             '(之)          (診療所)床数
        J001813.Text = IIf(IsDBNull(Rd.Item("tb1_J001813")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001813")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001913.Text = IIf(IsDBNull(Rd.Item("tb1_J001913")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001913")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        ' Row 14 follows the same ten-column layout; the row suffixes run without gaps from 01 to
        ' 20.
        J001014.Text = IIf(IsDBNull(Rd.Item("tb1_J001014")) = False, Rd.Item("tb1_J001014"), "")                                  '養護老人ホーム
        J001114.Text = IIf(IsDBNull(Rd.Item("tb1_J001114")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001114")), "0")               '(之)診療所数
        J001214.Text = IIf(IsDBNull(Rd.Item("tb1_J001214")) = False, Rd.Item("tb1_J001214"), "")                                  '(之)100歳地域包括ケア病床
        J001314.Text = IIf(IsDBNull(Rd.Item("tb1_J001314")) = False, Rd.Item("tb1_J001314"), "")                                  '(之)100歳地域包括ケア病棟
        J001414.Text = IIf(IsDBNull(Rd.Item("tb1_J001414")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001414")), "0")                '(之)          (健診)床数
        J001514.Text = IIf(IsDBNull(Rd.Item("tb1_J001514")) = False, Rd.Item("tb1_J001514"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001614.Text = IIf(IsDBNull(Rd.Item("tb1_J001614")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001614")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001714.Text = IIf(IsDBNull(Rd.Item("tb1_J001714")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001714")), "0")             '(之)          (診療所)床数
        J001814.Text = IIf(IsDBNull(Rd.Item("tb1_J001814")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001814")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001914.Text = IIf(IsDBNull(Rd.Item("tb1_J001914")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001914")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        J001015.Text = IIf(IsDBNull(Rd.Item("tb1_J001015")) = False, Rd.Item("tb1_J001015"), "")                                  '軽費老人ホーム
        J001115.Text = IIf(IsDBNull(Rd.Item("tb1_J001115")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001115")), "0")               '(之)診療所数
        J001215.Text = IIf(IsDBNull(Rd.Item("tb1_J001215")) = False, Rd.Item("tb1_J001215"), "")                                  '(之)100歳地域包括ケア病床
        J001315.Text = IIf(IsDBNull(Rd.Item("tb1_J001315")) = False, Rd.Item("tb1_J001315"), "")                                  '(之)100歳地域包括ケア病棟
        J001415.Text = IIf(IsDBNull(Rd.Item("tb1_J001415")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001415")), "0")                '(之)          (健診)床数
        J001515.Text = IIf(IsDBNull(Rd.Item("tb1_J001515")) = False, Rd.Item("tb1_J001515"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001615.Text = IIf(IsDBNull(Rd.Item("tb1_J001615")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001615")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001715.Text = IIf(IsDBNull(Rd.Item("tb1_J001715")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001715")), "0")             '(之)          (診療所)床数
        J001815.Text = IIf(IsDBNull(Rd.Item("tb1_J001815")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001815")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001915.Text = IIf(IsDBNull(Rd.Item("tb1_J001915")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001915")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        J001016.Text = IIf(IsDBNull(Rd.Item("tb1_J001016")) = False, Rd.Item("tb1_J001016"), "")                                  '有料老人ホーム
        J001116.Text = IIf(IsDBNull(Rd.Item("tb1_J001116")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001116")), "0")               '(之)診療所数
        J001216.Text = IIf(IsDBNull(Rd.Item("tb1_J001216")) = False, Rd.Item("tb1_J001216"), "")                                  '(之)100歳地域包括ケア病床
        J001316.Text = IIf(IsDBNull(Rd.Item("tb1_J001316")) = False, Rd.Item("tb1_J001316"), "")                                  '(之)100歳地域包括ケア病棟
        J001416.Text = IIf(IsDBNull(Rd.Item("tb1_J001416")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001416")), "0")                '(之)          (健診)床数
        J001516.Text = IIf(IsDBNull(Rd.Item("tb1_J001516")) = False, Rd.Item("tb1_J001516"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001616.Text = IIf(IsDBNull(Rd.Item("tb1_J001616")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001616")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001716.Text = IIf(IsDBNull(Rd.Item("tb1_J001716")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001716")), "0")             '(之)          (診療所)床数
        J001816.Text = IIf(IsDBNull(Rd.Item("tb1_J001816")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001816")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001916.Text = IIf(IsDBNull(Rd.Item("tb1_J001916")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001916")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        ' Row 17. Zero in column 6 shows as 0.0 and in column 7 as 0.00, while a null shows "0" in
        ' both, so the three cases can be told apart on screen.
        J001017.Text = IIf(IsDBNull(Rd.Item("tb1_J001017")) = False, Rd.Item("tb1_J001017"), "")                                  '有料老人ホー（特定施設入居者生活介護を除く。含む基準該当）
        J001117.Text = IIf(IsDBNull(Rd.Item("tb1_J001117")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001117")), "0")               '(之)診療所数
        J001217.Text = IIf(IsDBNull(Rd.Item("tb1_J001217")) = False, Rd.Item("tb1_J001217"), "")                                  '(之)100歳地域包括ケア病床
        J001317.Text = IIf(IsDBNull(Rd.Item("tb1_J001317")) = False, Rd.Item("tb1_J001317"), "")                                  '(之)100歳地域包括ケア病棟
        J001417.Text = IIf(IsDBNull(Rd.Item("tb1_J001417")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001417")), "0")                '(之)          (健診)床数
        J001517.Text = IIf(IsDBNull(Rd.Item("tb1_J001517")) = False, Rd.Item("tb1_J001517"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001617.Text = IIf(IsDBNull(Rd.Item("tb1_J001617")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001617")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001717.Text = IIf(IsDBNull(Rd.Item("tb1_J001717")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001717")), "0")             '(之)          (診療所)床数
        J001817.Text = IIf(IsDBNull(Rd.Item("tb1_J001817")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001817")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001917.Text = IIf(IsDBNull(Rd.Item("tb1_J001917")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001917")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        J001018.Text = IIf(IsDBNull(Rd.Item("tb1_J001018")) = False, Rd.Item("tb1_J001018"), "")                                  'ケアハウス
        J001118.Text = IIf(IsDBNull(Rd.Item("tb1_J001118")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001118")), "0")               '(之)診療所数
        J001218.Text = IIf(IsDBNull(Rd.Item("tb1_J001218")) = False, Rd.Item("tb1_J001218"), "")                                  '(之)100歳地域包括ケア病床
        J001318.Text = IIf(IsDBNull(Rd.Item("tb1_J001318")) = False, Rd.Item("tb1_J001318"), "")                                  '(之)100歳地域包括ケア病棟
        J001418.Text = IIf(IsDBNull(Rd.Item("tb1_J001418")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001418")), "0")                '(之)          (健診)床数
        J001518.Text = IIf(IsDBNull(Rd.Item("tb1_J001518")) = False, Rd.Item("tb1_J001518"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001618.Text = IIf(IsDBNull(Rd.Item("tb1_J001618")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001618")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001718.Text = IIf(IsDBNull(Rd.Item("tb1_J001718")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001718")), "0")             '(之)          (診療所)床数
        J001818.Text = IIf(IsDBNull(Rd.Item("tb1_J001818")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001818")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001918.Text = IIf(IsDBNull(Rd.Item("tb1_J001918")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001918")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        J001019.Text = IIf(IsDBNull(Rd.Item("tb1_J001019")) = False, Rd.Item("tb1_J001019"), "")                                  '介護付きホーム（特定施設）
        J001119.Text = IIf(IsDBNull(Rd.Item("tb1_J001119")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001119")), "0")               '(之)診療所数
        J001219.Text = IIf(IsDBNull(Rd.Item("tb1_J001219")) = False, Rd.Item("tb1_J001219"), "")                                  '(之)100歳地域包括ケア病床
        J001319.Text = IIf(IsDBNull(Rd.Item("tb1_J001319")) = False, Rd.Item("tb1_J001319"), "")                                  '(之)100歳地域包括ケア病棟
        J001419.Text = IIf(IsDBNull(Rd.Item("tb1_J001419")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001419")), "0")                '(之)          (健診)床数
        J001519.Text = IIf(IsDBNull(Rd.Item("tb1_J001519")) = False, Rd.Item("tb1_J001519"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001619.Text = IIf(IsDBNull(Rd.Item("tb1_J001619")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001619")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001719.Text = IIf(IsDBNull(Rd.Item("tb1_J001719")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001719")), "0")             '(之)          (診療所)床数
        J001819.Text = IIf(IsDBNull(Rd.Item("tb1_J001819")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001819")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001919.Text = IIf(IsDBNull(Rd.Item("tb1_J001919")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001919")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        ' Row 20, the last group of the grid; the lines after it have no row suffix.
        J001020.Text = IIf(IsDBNull(Rd.Item("tb1_J001020")) = False, Rd.Item("tb1_J001020"), "")                                  '介護付きホーム（特定施設を除く）
        J001120.Text = IIf(IsDBNull(Rd.Item("tb1_J001120")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J001120")), "0")               '(之)診療所数
        J001220.Text = IIf(IsDBNull(Rd.Item("tb1_J001220")) = False, Rd.Item("tb1_J001220"), "")                                  '(之)100歳地域包括ケア病床
        J001320.Text = IIf(IsDBNull(Rd.Item("tb1_J001320")) = False, Rd.Item("tb1_J001320"), "")                                  '(之)100歳地域包括ケア病棟
        J001420.Text = IIf(IsDBNull(Rd.Item("tb1_J001420")) = False, String.Format("{0:#,##0}", Rd.Item("tb1_J001420")), "0")                '(之)          (健診)床数
        J001520.Text = IIf(IsDBNull(Rd.Item("tb1_J001520")) = False, Rd.Item("tb1_J001520"), "")                                  '(之)          (検診)回復期リハビリテーション病床
        J001620.Text = IIf(IsDBNull(Rd.Item("tb1_J001620")) = False, String.Format("{0:#0.0}", Rd.Item("tb1_J001620")), "0")                 '(之)          (検診)回復期リハビリテーション病棟
        J001720.Text = IIf(IsDBNull(Rd.Item("tb1_J001720")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J001720")), "0")             '(之)          (診療所)床数
        J001820.Text = IIf(IsDBNull(Rd.Item("tb1_J001820")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001820")), "0")      '(之)          (診療所)看護配置加算(1)の届出床数
        J001920.Text = IIf(IsDBNull(Rd.Item("tb1_J001920")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J001920")), "0")      '(之)          (診療所)看護配置加算(2)の届出床数
        ' Five single fields follow the grid, each with its own pattern, and every one shows "0"
        ' for a null. This one uses the whole-number grouped pattern of column 1.
        J0210.Text = IIf(IsDBNull(Rd.Item("tb1_J0210")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J0210")), "0")                    '住宅型有料老人ホーム
        ' Same ##,##0 pattern as the field above: 42 shows as 42 and 3500 as 3,500.
        J0211.Text = IIf(IsDBNull(Rd.Item("tb1_J0211")) = False, String.Format("{0:##,##0}", Rd.Item("tb1_J0211")), "0")                    'サ－ビス付き高齢者向け住宅
        ' Two fixed decimals with grouping, matching the grid's column 7: 56.5 becomes 56.50.
        J0217.Text = IIf(IsDBNull(Rd.Item("tb1_J0217")) = False, String.Format("{0:#,##0.00}", Rd.Item("tb1_J0217")), "0")                  '居住系サービス_床数
        ' Whole-number grouped pattern like the grid's columns 8 and 9: 1234567 shows as
        ' 1,234,567.
        J0219.Text = IIf(IsDBNull(Rd.Item("tb1_J0219")) = False, String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0219")), "0")           '看護配置加算(1)の届出床数
        ' Unlike the grid's last column, this field uses ##0.0, one decimal place without
        ' grouping. For example, 1234.56 shows as 1234.6 and 0.26 as 0.3.
        J0220.Text = IIf(IsDBNull(Rd.Item("tb1_J0220")) = False, String.Format("{0:##0.0}", Rd.Item("tb1_J0220")), "0")                     '看護配置加算(2)の届出床数
        ' Slot 0 of the update-check array is set to an empty string on every fill, so nothing
        ' from an earlier fill remains in it.
        gupdchk(0) = ""
        ' Slot 1 takes the row's UPDCHK value with no null test, unlike every display line above,
        ' so the column's raw value is stored as returned.
        gupdchk(1) = Rd.Item("tb1_UPDCHK")                                                                                  ' UPDCHK
        ' The array goes into session state under "UpdChk" only after both slots are set, so a
        ' later request in the same session reads the values from this fill. Calling the method
        ' again replaces the entry.
        Session("UpdChk") = gupdchk
        ' Nulls have already been turned into "" or "0", so the caller cannot tell from this
        ' result whether any value was missing.
        Return True
    End Function

End Class
