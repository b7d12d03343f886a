' Cleans up a grid of numeric text boxes on a Web Forms page and recomputes their totals on the
' server. Gamen_Check visits every input box in a fixed order. For each box it narrows full-width
' characters, tests the text with the class's own IsNumeric, and rewrites it either as a grouped
' whole number or as "0". Only after every input has been rewritten does it rebuild the row
' subtotals and then the section totals from the displayed text. The first rejected box becomes
' the focus target, and a single warning is raised before the Boolean result is returned.
Imports System.Web.UI.WebControls

Partial Public Class JT022画63
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Normalises and checks every input field on the page, then recomputes the section subtotals
    ''' and totals. Returns True only when every checked field held numeric text after narrowing. On
    ''' False the user has been warned and focus set to the first failing field. Either way the
    ''' field texts are rewritten in place, so the caller sees formatted numbers, or "0" where input
    ''' was rejected, not what was typed.
    ''' </summary>
    Private Function Gamen_Check() As Boolean

        ' Set by the first failing field and never cleared. Later failures leave it and ERR_RET as
        ' they are.
        Dim ERR_FLG As Boolean = False
        ' Holds the first failing text box in the order checked below. It is non-Nothing exactly
        ' when ERR_FLG is True, which the Focus call at the end relies on.
        Dim ERR_RET As TextBox = Nothing

        ' Full-width input is turned into narrow characters before testing, so "１２３４" is checked
        ' as "1234". Every input field below repeats this same convert, test, then reset-or-format
        ' sequence. The J18x to J24x fields feed the totals J211 to J213 and J251 to J253.
        J181.Text = StrConv(J181.Text, VbStrConv.Narrow, 0)
        ' Blank text fails IsNumeric, so an empty field is reported as an error rather than taken
        ' as zero. Text already formatted by an earlier postback, such as "12,345", passes because
        ' the current culture's group separator is accepted, so running this check again on its
        ' own output gives the same text.
        If Not IsNumeric(J181.Text) Then
            ' A rejected value is replaced with zero (the Integer becomes the string "0") so that
            ' the totals further down can parse every field without failing. The user's original
            ' entry is lost from the box.
            J181.Text = 0
            ' Only the first failure is remembered. Later ones are still reset to zero but do not
            ' change the focus target.
            If Not ERR_FLG Then
                ' Once this runs for J181, every later If Not ERR_FLG test is false. So if J181
                ' and J191 both hold "abc", only J181 becomes the focus target, and J191 is just
                ' written as "0".
                ERR_FLG = True
                ' The control itself is stored, not its text, so the later Focus call acts on the
                ' box as rewritten to "0". ERR_RET is declared as TextBox, which is why the
                ' WebControls namespace is imported.
                ERR_RET = J181
            End If
        Else
            ' The format has no decimal point, so any fractional part is rounded to a whole
            ' number, e.g. "1234.6" shows as "1,235". The trailing 0 placeholder keeps zero as "0"
            ' rather than an empty string, and the comma turns on grouping with the culture's
            ' separator: "1234567" becomes "1,234,567".
            J181.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J181.Text))
        End If

        ' A full-width entry such as "５００" is narrowed to "500" before the test, so an entry typed
        ' in a wide input mode is not rejected for character width alone.
        J182.Text = StrConv(J182.Text, VbStrConv.Narrow, 0)
        ' The test follows Decimal parsing with its default style, which allows a leading sign and
        ' surrounding white space, so "-300" and " 300 " both pass here.
        If Not IsNumeric(J182.Text) Then
            J182.Text = 0
            ' If J181 has already failed, this inner test is false. A bad J182 is still zeroed,
            ' but the focus target stays on J181.
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J182
            End If
        Else
            ' Fields ending in 2 or 3 use a longer pattern than those ending in 1. The extra #
            ' groups neither pad nor cap the digits, because a custom format prints every integer
            ' digit. Both patterns give the same text for any value, e.g. 1234567890 becomes
            ' "1,234,567,890".
            J182.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J182.Text))
        End If

        ' Narrowing changes only character width. A full-width space around the digits becomes an
        ' ordinary space, which the test then tolerates at either end.
        J183.Text = StrConv(J183.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J183.Text) Then
            ' Plain "0" is the same text the format would give for zero, so afterwards a rejected
            ' field cannot be told apart from one where zero was typed.
            J183.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J183
            End If
        Else
            ' Example: "98765.4" passes and is shown as "98,765", so J213 later adds 98,765 and
            ' the fraction is gone for good.
            J183.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J183.Text))
        End If

        ' J191 is the middle row of the first column; J211 adds it to J181 and J201.
        J191.Text = StrConv(J191.Text, VbStrConv.Narrow, 0)
        ' A currency symbol or percent sign, as in "50%", makes the test fail because the default
        ' parse style allows neither, so such text is zeroed rather than read as 50.
        If Not IsNumeric(J191.Text) Then
            J191.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J191
            End If
        Else
            ' Example: "-2500" is shown as "-2,500". The pattern has a single section, so a
            ' negative value keeps a leading minus sign and lowers J211 when the column is added.
            J191.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J191.Text))
        End If

        J192.Text = StrConv(J192.Text, VbStrConv.Narrow, 0)
        ' Exponent notation such as "1E3" fails because the default style has no exponent
        ' allowance, so the field becomes "0" instead of 1,000.
        If Not IsNumeric(J192.Text) Then
            J192.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J192
            End If
        Else
            ' Example: "3000000" becomes "3,000,000", which J212 later parses back to 3000000
            ' because group separators are accepted on parse.
            J192.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J192.Text))
        End If

        J193.Text = StrConv(J193.Text, VbStrConv.Narrow, 0)
        ' Group separators are accepted wherever they sit in the integer part, so "1,2,3" passes
        ' and the format rewrites it as "123".
        If Not IsNumeric(J193.Text) Then
            J193.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J193
            End If
        Else
            ' The format writes the parsed number, not the typed text, so "  750  " with spaces
            ' around it comes out as "750".
            J193.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J193.Text))
        End If

        ' After this block, every input that J211 reads is either formatted or "0".
        J201.Text = StrConv(J201.Text, VbStrConv.Narrow, 0)
        ' A lone sign or a lone decimal point, such as "-" or ".", holds no digits and fails, so
        ' the field is reset.
        If Not IsNumeric(J201.Text) Then
            J201.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J201
            End If
        Else
            ' Example: "0.4" is shown as "0", so a value below one half adds nothing to J211.
            J201.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J201.Text))
        End If

        J202.Text = StrConv(J202.Text, VbStrConv.Narrow, 0)
        ' The default style also allows a trailing minus, so "300-" passes and is shown as "-300".
        If Not IsNumeric(J202.Text) Then
            J202.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J202
            End If
        Else
            ' J202 closes the second column's first three rows; J212 reads it together with J182
            ' and J192.
            J202.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J202.Text))
        End If

        J203.Text = StrConv(J203.Text, VbStrConv.Narrow, 0)
        ' The default style does not accept parentheses around a number, so "(100)" fails rather
        ' than being read as a negative.
        If Not IsNumeric(J203.Text) Then
            J203.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J203
            End If
        Else
            ' J213 adds this value to J183 and J193. With J183 "1,000", J193 "500" and J203 "250",
            ' J213 becomes "1,750".
            J203.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J203.Text))
        End If

        ' J221 is not part of a row subtotal; J251 reads it directly beside J211 and J241.
        J221.Text = StrConv(J221.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J221.Text) Then
            J221.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ' If J181 through J203 all passed and J221 fails, this assignment makes J221 the
                ' field that receives focus, whatever fails after it.
                ERR_RET = J221
            End If
        Else
            ' Example: "12345" is shown as "12,345".
            J221.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J221.Text))
        End If

        J222.Text = StrConv(J222.Text, VbStrConv.Narrow, 0)
        ' Text too large for Decimal, such as a thirty-digit number, fails the test and is reset
        ' to "0", so the parses in the totals never meet an out-of-range input.
        If Not IsNumeric(J222.Text) Then
            J222.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J222
            End If
        Else
            J222.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J222.Text))
        End If

        ' J223 is read directly by the section total J253, beside J213, J233 and J243.
        J223.Text = StrConv(J223.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J223.Text) Then
            J223.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J223
            End If
        Else
            ' Example: "40000" is shown as "40,000" and later counts once in J253.
            J223.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J223.Text))
        End If

        ' Narrowing also turns a full-width comma into its narrow form, so "１，２００" reaches the
        ' test as "1,200" and passes.
        J231.Text = StrConv(J231.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J231.Text) Then
            J231.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J231
            End If
        Else
            ' Example: "1000.7" is shown as "1,001"; the rounding happens here, before any total
            ' reads the field.
            J231.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J231.Text))
        End If

        J232.Text = StrConv(J232.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J232.Text) Then
            J232.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J232
            End If
        Else
            J232.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J232.Text))
        End If

        ' J233 goes straight into J253 rather than through a subtotal.
        J233.Text = StrConv(J233.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J233.Text) Then
            J233.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J233
            End If
        Else
            J233.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J233.Text))
        End If

        ' J241 is added into J251 together with the subtotal J211 and J221.
        J241.Text = StrConv(J241.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J241.Text) Then
            J241.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ' If J241 is the first failure, focus goes to it even when a field in the J209x
                ' group or a later section also fails.
                ERR_RET = J241
            End If
        Else
            J241.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J241.Text))
        End If

        ' J242 is added to the subtotal J212 to form J252.
        J242.Text = StrConv(J242.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J242.Text) Then
            J242.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J242
            End If
        Else
            J242.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J242.Text))
        End If

        ' J243 is the last of the four terms that make up J253.
        J243.Text = StrConv(J243.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J243.Text) Then
            J243.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J243
            End If
        Else
            J243.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J243.Text))
        End If

        ' Same steps for the J209x to J215x fields, which feed J2121 to J2123 and J2161 to J2163.
        J2091.Text = StrConv(J2091.Text, VbStrConv.Narrow, 0)
        ' This tests the narrowed text from the line above. If the two steps were swapped, a
        ' full-width entry would fail here before it could be converted.
        If Not IsNumeric(J2091.Text) Then
            J2091.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2091
            End If
        Else
            ' Example: "800" stays "800"; a number under four digits gets no group separator.
            J2091.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J2091.Text))
        End If

        ' J2092 is the first row of this section's second column and is summed into J2122.
        J2092.Text = StrConv(J2092.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2092.Text) Then
            J2092.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2092
            End If
        Else
            J2092.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J2092.Text))
        End If

        ' J2093 starts the third column of this section, which J2123 sums.
        J2093.Text = StrConv(J2093.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2093.Text) Then
            J2093.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2093
            End If
        Else
            J2093.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J2093.Text))
        End If

        ' J2101 is the middle row of the first column and is summed into J2121 with J2091 and
        ' J2111.
        J2101.Text = StrConv(J2101.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2101.Text) Then
            J2101.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2101
            End If
        Else
            ' Example: "-45" is shown as "-45", and J2121 later subtracts it.
            J2101.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J2101.Text))
        End If

        J2102.Text = StrConv(J2102.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2102.Text) Then
            J2102.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2102
            End If
        Else
            ' Example: "2500000" becomes "2,500,000".
            J2102.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J2102.Text))
        End If

        J2103.Text = StrConv(J2103.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2103.Text) Then
            J2103.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2103
            End If
        Else
            J2103.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J2103.Text))
        End If

        ' J2111 completes the first column of this section; J2121 sums J2091, J2101 and J2111.
        J2111.Text = StrConv(J2111.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2111.Text) Then
            J2111.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2111
            End If
        Else
            J2111.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J2111.Text))
        End If

        J2112.Text = StrConv(J2112.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2112.Text) Then
            J2112.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2112
            End If
        Else
            J2112.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J2112.Text))
        End If

        J2113.Text = StrConv(J2113.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2113.Text) Then
            J2113.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2113
            End If
        Else
            J2113.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J2113.Text))
        End If

        ' J2131 goes straight into the section total J2161, beside J2121 and J2151.
        J2131.Text = StrConv(J2131.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2131.Text) Then
            J2131.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2131
            End If
        Else
            J2131.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J2131.Text))
        End If

        J2132.Text = StrConv(J2132.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2132.Text) Then
            J2132.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2132
            End If
        Else
            J2132.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J2132.Text))
        End If

        ' J2133 is read directly by J2163.
        J2133.Text = StrConv(J2133.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2133.Text) Then
            J2133.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2133
            End If
        Else
            J2133.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J2133.Text))
        End If

        J2141.Text = StrConv(J2141.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2141.Text) Then
            J2141.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2141
            End If
        Else
            J2141.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J2141.Text))
        End If

        J2142.Text = StrConv(J2142.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2142.Text) Then
            J2142.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2142
            End If
        Else
            J2142.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J2142.Text))
        End If

        ' J2143 is read directly by J2163, next to J2133 and J2153.
        J2143.Text = StrConv(J2143.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2143.Text) Then
            J2143.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2143
            End If
        Else
            J2143.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J2143.Text))
        End If

        ' J2151 is read directly by J2161.
        J2151.Text = StrConv(J2151.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2151.Text) Then
            J2151.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2151
            End If
        Else
            J2151.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J2151.Text))
        End If

        ' J2152 is added to J2122 to form J2162.
        J2152.Text = StrConv(J2152.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2152.Text) Then
            J2152.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2152
            End If
        Else
            J2152.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J2152.Text))
        End If

        ' J2153 is the last of four terms in J2163.
        J2153.Text = StrConv(J2153.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J2153.Text) Then
            J2153.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J2153
            End If
        Else
            J2153.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J2153.Text))
        End If

        ' Same steps for the J76x to J82x fields, which feed J791 to J793 and J831 to J833.
        J761.Text = StrConv(J761.Text, VbStrConv.Narrow, 0)
        ' From this section on, a failure becomes the focus target only if no field in the two
        ' sections above failed.
        If Not IsNumeric(J761.Text) Then
            J761.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J761
            End If
        Else
            ' Example: "5000" is shown as "5,000".
            J761.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J761.Text))
        End If

        J762.Text = StrConv(J762.Text, VbStrConv.Narrow, 0)
        ' Hex text such as "0x1F" fails, since the default style has no hex allowance.
        If Not IsNumeric(J762.Text) Then
            J762.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J762
            End If
        Else
            J762.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J762.Text))
        End If

        J763.Text = StrConv(J763.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J763.Text) Then
            J763.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J763
            End If
        Else
            J763.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J763.Text))
        End If

        ' J771 is the middle row of this section's first column, summed into J791.
        J771.Text = StrConv(J771.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J771.Text) Then
            J771.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J771
            End If
        Else
            J771.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J771.Text))
        End If

        J772.Text = StrConv(J772.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J772.Text) Then
            J772.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J772
            End If
        Else
            J772.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J772.Text))
        End If

        J773.Text = StrConv(J773.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J773.Text) Then
            J773.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J773
            End If
        Else
            J773.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J773.Text))
        End If

        ' J781 completes the first column of this section and is read by J791 with J761 and J771.
        J781.Text = StrConv(J781.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J781.Text) Then
            J781.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J781
            End If
        Else
            J781.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J781.Text))
        End If

        J782.Text = StrConv(J782.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J782.Text) Then
            J782.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J782
            End If
        Else
            J782.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J782.Text))
        End If

        J783.Text = StrConv(J783.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J783.Text) Then
            J783.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J783
            End If
        Else
            J783.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J783.Text))
        End If

        ' J801 is added into J831 directly, alongside the subtotal J791 and J821.
        J801.Text = StrConv(J801.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J801.Text) Then
            J801.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J801
            End If
        Else
            J801.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J801.Text))
        End If

        J802.Text = StrConv(J802.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J802.Text) Then
            J802.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J802
            End If
        Else
            J802.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J802.Text))
        End If

        ' J803 is read directly by J833.
        J803.Text = StrConv(J803.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J803.Text) Then
            J803.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J803
            End If
        Else
            J803.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J803.Text))
        End If

        J811.Text = StrConv(J811.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J811.Text) Then
            J811.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J811
            End If
        Else
            J811.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J811.Text))
        End If

        J812.Text = StrConv(J812.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J812.Text) Then
            J812.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J812
            End If
        Else
            J812.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J812.Text))
        End If

        ' J813 is one of the direct terms of J833.
        J813.Text = StrConv(J813.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J813.Text) Then
            J813.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J813
            End If
        Else
            J813.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J813.Text))
        End If

        ' J821 is read directly by J831.
        J821.Text = StrConv(J821.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J821.Text) Then
            J821.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J821
            End If
        Else
            J821.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J821.Text))
        End If

        ' J822 is added to J792 to form J832.
        J822.Text = StrConv(J822.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J822.Text) Then
            J822.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J822
            End If
        Else
            J822.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J822.Text))
        End If

        ' J823 is the last of four terms in J833.
        J823.Text = StrConv(J823.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J823.Text) Then
            J823.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J823
            End If
        Else
            J823.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J823.Text))
        End If

        ' Same steps for the J309x to J315x fields, which feed J3121 to J3123 and J3161 to J3163.
        J3091.Text = StrConv(J3091.Text, VbStrConv.Narrow, 0)
        ' The J309x section repeats the layout of the J209x section, with a second digit 3 in
        ' place of 2.
        If Not IsNumeric(J3091.Text) Then
            J3091.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3091
            End If
        Else
            ' Example: "1" stays "1"; the trailing 0 placeholder prints a single digit and no
            ' separator.
            J3091.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J3091.Text))
        End If

        J3092.Text = StrConv(J3092.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3092.Text) Then
            J3092.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3092
            End If
        Else
            J3092.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J3092.Text))
        End If

        J3093.Text = StrConv(J3093.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3093.Text) Then
            J3093.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3093
            End If
        Else
            J3093.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J3093.Text))
        End If

        ' J3101 is summed into J3121 with J3091 and J3111.
        J3101.Text = StrConv(J3101.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3101.Text) Then
            J3101.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3101
            End If
        Else
            J3101.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J3101.Text))
        End If

        J3102.Text = StrConv(J3102.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3102.Text) Then
            J3102.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3102
            End If
        Else
            J3102.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J3102.Text))
        End If

        J3103.Text = StrConv(J3103.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3103.Text) Then
            J3103.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3103
            End If
        Else
            J3103.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J3103.Text))
        End If

        J3111.Text = StrConv(J3111.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3111.Text) Then
            J3111.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3111
            End If
        Else
            J3111.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J3111.Text))
        End If

        J3112.Text = StrConv(J3112.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3112.Text) Then
            J3112.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3112
            End If
        Else
            J3112.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J3112.Text))
        End If

        J3113.Text = StrConv(J3113.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3113.Text) Then
            J3113.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3113
            End If
        Else
            J3113.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J3113.Text))
        End If

        ' J3131 is read directly by J3161.
        J3131.Text = StrConv(J3131.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3131.Text) Then
            J3131.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3131
            End If
        Else
            J3131.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J3131.Text))
        End If

        J3132.Text = StrConv(J3132.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3132.Text) Then
            J3132.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3132
            End If
        Else
            J3132.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J3132.Text))
        End If

        ' J3133 is read directly by J3163.
        J3133.Text = StrConv(J3133.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3133.Text) Then
            J3133.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3133
            End If
        Else
            J3133.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J3133.Text))
        End If

        J3141.Text = StrConv(J3141.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3141.Text) Then
            J3141.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3141
            End If
        Else
            J3141.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J3141.Text))
        End If

        J3142.Text = StrConv(J3142.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3142.Text) Then
            J3142.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3142
            End If
        Else
            J3142.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J3142.Text))
        End If

        J3143.Text = StrConv(J3143.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3143.Text) Then
            J3143.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3143
            End If
        Else
            J3143.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J3143.Text))
        End If

        ' J3151 is read directly by J3161.
        J3151.Text = StrConv(J3151.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3151.Text) Then
            J3151.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3151
            End If
        Else
            J3151.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J3151.Text))
        End If

        ' J3152 is added to J3122 to form J3162.
        J3152.Text = StrConv(J3152.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3152.Text) Then
            J3152.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3152
            End If
        Else
            J3152.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J3152.Text))
        End If

        J3153.Text = StrConv(J3153.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J3153.Text) Then
            J3153.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J3153
            End If
        Else
            J3153.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J3153.Text))
        End If

        ' Same steps for the J84x to J90x fields, which feed J871 to J873 and J911 to J913.
        J841.Text = StrConv(J841.Text, VbStrConv.Narrow, 0)
        ' In the J84x section, J871 sums the rows J84x to J86x, and J911 adds J881 and J901 to it.
        If Not IsNumeric(J841.Text) Then
            J841.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J841
            End If
        Else
            ' Example: "250" stays "250" and later counts toward J871.
            J841.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J841.Text))
        End If

        J842.Text = StrConv(J842.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J842.Text) Then
            J842.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J842
            End If
        Else
            J842.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J842.Text))
        End If

        J843.Text = StrConv(J843.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J843.Text) Then
            J843.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J843
            End If
        Else
            J843.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J843.Text))
        End If

        J851.Text = StrConv(J851.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J851.Text) Then
            J851.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J851
            End If
        Else
            J851.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J851.Text))
        End If

        J852.Text = StrConv(J852.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J852.Text) Then
            J852.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J852
            End If
        Else
            J852.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J852.Text))
        End If

        J853.Text = StrConv(J853.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J853.Text) Then
            J853.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J853
            End If
        Else
            J853.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J853.Text))
        End If

        J861.Text = StrConv(J861.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J861.Text) Then
            J861.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J861
            End If
        Else
            J861.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J861.Text))
        End If

        J862.Text = StrConv(J862.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J862.Text) Then
            J862.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J862
            End If
        Else
            J862.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J862.Text))
        End If

        J863.Text = StrConv(J863.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J863.Text) Then
            J863.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J863
            End If
        Else
            J863.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J863.Text))
        End If

        ' J881 is read directly by J911.
        J881.Text = StrConv(J881.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J881.Text) Then
            J881.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J881
            End If
        Else
            J881.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J881.Text))
        End If

        J882.Text = StrConv(J882.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J882.Text) Then
            J882.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J882
            End If
        Else
            J882.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J882.Text))
        End If

        J883.Text = StrConv(J883.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J883.Text) Then
            J883.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J883
            End If
        Else
            J883.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J883.Text))
        End If

        J891.Text = StrConv(J891.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J891.Text) Then
            J891.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J891
            End If
        Else
            J891.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J891.Text))
        End If

        J892.Text = StrConv(J892.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J892.Text) Then
            J892.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J892
            End If
        Else
            J892.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J892.Text))
        End If

        J893.Text = StrConv(J893.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J893.Text) Then
            J893.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J893
            End If
        Else
            J893.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J893.Text))
        End If

        ' J901 is read directly by J911.
        J901.Text = StrConv(J901.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J901.Text) Then
            J901.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J901
            End If
        Else
            J901.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J901.Text))
        End If

        J902.Text = StrConv(J902.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J902.Text) Then
            J902.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J902
            End If
        Else
            J902.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J902.Text))
        End If

        J903.Text = StrConv(J903.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J903.Text) Then
            J903.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J903
            End If
        Else
            J903.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J903.Text))
        End If

        ' Same steps for the J109x to J115x fields, which feed J1121 to J1123 and J1161 to J1163.
        J1091.Text = StrConv(J1091.Text, VbStrConv.Narrow, 0)
        ' The J109x section follows the same layout; J1121 sums its first three rows, and J1161
        ' adds J1131 and J1151.
        If Not IsNumeric(J1091.Text) Then
            J1091.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1091
            End If
        Else
            ' Example: "99" stays "99" and counts toward J1121.
            J1091.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J1091.Text))
        End If

        J1092.Text = StrConv(J1092.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1092.Text) Then
            J1092.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1092
            End If
        Else
            J1092.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J1092.Text))
        End If

        J1093.Text = StrConv(J1093.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1093.Text) Then
            J1093.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1093
            End If
        Else
            J1093.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J1093.Text))
        End If

        J1101.Text = StrConv(J1101.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1101.Text) Then
            J1101.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1101
            End If
        Else
            J1101.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J1101.Text))
        End If

        J1102.Text = StrConv(J1102.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1102.Text) Then
            J1102.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1102
            End If
        Else
            J1102.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J1102.Text))
        End If

        J1103.Text = StrConv(J1103.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1103.Text) Then
            J1103.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1103
            End If
        Else
            J1103.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J1103.Text))
        End If

        J1111.Text = StrConv(J1111.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1111.Text) Then
            J1111.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1111
            End If
        Else
            J1111.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J1111.Text))
        End If

        J1112.Text = StrConv(J1112.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1112.Text) Then
            J1112.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1112
            End If
        Else
            J1112.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J1112.Text))
        End If

        J1113.Text = StrConv(J1113.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1113.Text) Then
            J1113.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1113
            End If
        Else
            J1113.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J1113.Text))
        End If

        ' J1131 is read directly by J1161.
        J1131.Text = StrConv(J1131.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1131.Text) Then
            J1131.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1131
            End If
        Else
            J1131.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J1131.Text))
        End If

        J1132.Text = StrConv(J1132.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1132.Text) Then
            J1132.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1132
            End If
        Else
            J1132.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J1132.Text))
        End If

        J1133.Text = StrConv(J1133.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1133.Text) Then
            J1133.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1133
            End If
        Else
            J1133.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J1133.Text))
        End If

        J1141.Text = StrConv(J1141.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1141.Text) Then
            J1141.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1141
            End If
        Else
            J1141.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J1141.Text))
        End If

        J1142.Text = StrConv(J1142.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1142.Text) Then
            J1142.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1142
            End If
        Else
            J1142.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J1142.Text))
        End If

        J1143.Text = StrConv(J1143.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1143.Text) Then
            J1143.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1143
            End If
        Else
            J1143.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J1143.Text))
        End If

        ' J1151 is read directly by J1161.
        J1151.Text = StrConv(J1151.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1151.Text) Then
            J1151.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1151
            End If
        Else
            J1151.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J1151.Text))
        End If

        J1152.Text = StrConv(J1152.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1152.Text) Then
            J1152.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1152
            End If
        Else
            J1152.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J1152.Text))
        End If

        J1153.Text = StrConv(J1153.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J1153.Text) Then
            J1153.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J1153
            End If
        Else
            J1153.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J1153.Text))
        End If

        ' Same steps for the J92x to J98x fields, which feed J951 to J953 and J991 to J993. These
        ' are checked last, so a failure here gets focus only when no field above failed.
        J921.Text = StrConv(J921.Text, VbStrConv.Narrow, 0)
        ' A failure here takes focus only when every field in the six sections above passed.
        If Not IsNumeric(J921.Text) Then
            J921.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ' If every earlier field passed, J921 failing on its own makes it the one field
                ' the user is sent to.
                ERR_RET = J921
            End If
        Else
            ' Example: "600" stays "600" and counts toward J951.
            J921.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J921.Text))
        End If

        J922.Text = StrConv(J922.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J922.Text) Then
            J922.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J922
            End If
        Else
            J922.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J922.Text))
        End If

        J923.Text = StrConv(J923.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J923.Text) Then
            J923.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J923
            End If
        Else
            J923.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J923.Text))
        End If

        J931.Text = StrConv(J931.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J931.Text) Then
            J931.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J931
            End If
        Else
            J931.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J931.Text))
        End If

        J932.Text = StrConv(J932.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J932.Text) Then
            J932.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J932
            End If
        Else
            J932.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J932.Text))
        End If

        J933.Text = StrConv(J933.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J933.Text) Then
            J933.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J933
            End If
        Else
            J933.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J933.Text))
        End If

        J941.Text = StrConv(J941.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J941.Text) Then
            J941.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J941
            End If
        Else
            J941.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J941.Text))
        End If

        J942.Text = StrConv(J942.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J942.Text) Then
            J942.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J942
            End If
        Else
            J942.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J942.Text))
        End If

        J943.Text = StrConv(J943.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J943.Text) Then
            J943.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J943
            End If
        Else
            J943.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J943.Text))
        End If

        ' J961 is read directly by J991, beside the subtotal J951 and J981.
        J961.Text = StrConv(J961.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J961.Text) Then
            J961.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J961
            End If
        Else
            J961.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J961.Text))
        End If

        J962.Text = StrConv(J962.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J962.Text) Then
            J962.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J962
            End If
        Else
            J962.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J962.Text))
        End If

        J963.Text = StrConv(J963.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J963.Text) Then
            J963.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J963
            End If
        Else
            J963.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J963.Text))
        End If

        J971.Text = StrConv(J971.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J971.Text) Then
            J971.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J971
            End If
        Else
            J971.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J971.Text))
        End If

        J972.Text = StrConv(J972.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J972.Text) Then
            J972.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J972
            End If
        Else
            J972.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J972.Text))
        End If

        J973.Text = StrConv(J973.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J973.Text) Then
            J973.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J973
            End If
        Else
            J973.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J973.Text))
        End If

        ' J981 is read directly by J991.
        J981.Text = StrConv(J981.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J981.Text) Then
            J981.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J981
            End If
        Else
            J981.Text = String.Format("{0:###,###,##0}", Decimal.Parse(J981.Text))
        End If

        ' J982 is added to J952 to form J992.
        J982.Text = StrConv(J982.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J982.Text) Then
            J982.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ERR_RET = J982
            End If
        Else
            J982.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J982.Text))
        End If

        J983.Text = StrConv(J983.Text, VbStrConv.Narrow, 0)
        If Not IsNumeric(J983.Text) Then
            J983.Text = 0
            If Not ERR_FLG Then
                ERR_FLG = True
                ' J983 is the last field checked, so it gets focus only when every other checked
                ' field passed.
                ERR_RET = J983
            End If
        Else
            J983.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(J983.Text))
        End If

        ' Totals are computed only after every input has been narrowed and then formatted or reset
        ' to "0". Each Decimal.Parse here therefore reads either "0" or text the formatter
        ' produced, and Decimal.Parse accepts the group separators in it under its default number
        ' style. Totals are refreshed even when a field failed, counting that field as zero.
        ' Because the sums read the displayed text, a fraction already rounded off above stays
        ' rounded here. Example: J181 "1,000", J191 "2,500" and J201 rejected to "0" give J211
        ' "3,500". The total fields themselves are never checked; whatever they held is
        ' overwritten.
        J211.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(J181.Text) + Decimal.Parse(J191.Text) + Decimal.Parse(J201.Text)))
        ' Each total keeps to inputs with the same last digit and uses the same pattern as those
        ' inputs. J212 adds only fields ending in 2.
        J212.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J182.Text) + Decimal.Parse(J192.Text) + Decimal.Parse(J202.Text)))
        ' Example: J183 "1,000", J193 "2,000" and a rejected J203 now "0" give J213 "3,000". The
        ' pattern matches those inputs, so the total is formatted the same way.
        J213.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J183.Text) + Decimal.Parse(J193.Text) + Decimal.Parse(J203.Text)))
        ' This reads J211, which is written just above, so it must stay after that line. Placed
        ' earlier, it would parse the text left from the previous postback. Every section below
        ' keeps the same order: the three-row subtotals first, then the section totals that read
        ' them. Example: J211 "3,500", J221 "400" and J241 "100" give J251 "4,000".
        J251.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(J211.Text) + Decimal.Parse(J221.Text) + Decimal.Parse(J241.Text)))
        ' J212 "1,500" and J242 "250" give "1,750". J212 is read here, so it must be written
        ' before this line.
        J252.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J212.Text) + Decimal.Parse(J242.Text)))
        ' Four terms: J213 "3,000", J223 "100", J233 "200" and J243 "-50" give "3,250"; the
        ' negative input lowers the total.
        J253.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J213.Text) + Decimal.Parse(J223.Text) + Decimal.Parse(J233.Text) + Decimal.Parse(J243.Text)))
        ' Each section's lines read only that section's fields, so sections are independent of one
        ' another, but within a section the subtotals must come first. Example: "100", "200" and
        ' "300" give "600".
        J2121.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(J2091.Text) + Decimal.Parse(J2101.Text) + Decimal.Parse(J2111.Text)))
        ' Example: "1,000,000", "2,000,000" and "0" give "3,000,000".
        J2122.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J2092.Text) + Decimal.Parse(J2102.Text) + Decimal.Parse(J2112.Text)))
        ' Example: "7", "8" and "9" give "24"; no separator appears below four digits.
        J2123.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J2093.Text) + Decimal.Parse(J2103.Text) + Decimal.Parse(J2113.Text)))
        ' This reads J2121 from the start of this section, so it must stay after that line. J2121
        ' "600", J2131 "40" and J2151 "0" give "640".
        J2161.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(J2121.Text) + Decimal.Parse(J2131.Text) + Decimal.Parse(J2151.Text)))
        ' Example: J2122 "3,000,000" plus J2152 "1" gives "3,000,001".
        J2162.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J2122.Text) + Decimal.Parse(J2152.Text)))
        ' Example: J2123 "24", J2133 "1", J2143 "2" and J2153 "3" give "30".
        J2163.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J2123.Text) + Decimal.Parse(J2133.Text) + Decimal.Parse(J2143.Text) + Decimal.Parse(J2153.Text)))
        ' Subtotals for the J76x section start here; "5,000", "5,000" and "5,000" give "15,000".
        J791.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(J761.Text) + Decimal.Parse(J771.Text) + Decimal.Parse(J781.Text)))
        ' The sums use Decimal, so "900,000,000" added three times gives an exact "2,700,000,000"
        ' with no rounding.
        J792.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J762.Text) + Decimal.Parse(J772.Text) + Decimal.Parse(J782.Text)))
        ' Example: "-100", "50" and "25" give "-25", shown with a leading minus.
        J793.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J763.Text) + Decimal.Parse(J773.Text) + Decimal.Parse(J783.Text)))
        ' This depends on J791 from three lines above. J791 "15,000", J801 "1,000" and J821 "500"
        ' give "16,500".
        J831.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(J791.Text) + Decimal.Parse(J801.Text) + Decimal.Parse(J821.Text)))
        ' Example: J792 "2,700,000,000" and J822 "300,000,000" give "3,000,000,000".
        J832.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J792.Text) + Decimal.Parse(J822.Text)))
        ' Example: J793 "-25", J803 "25", J813 "0" and J823 "0" give "0", which the trailing zero
        ' in the pattern keeps visible.
        J833.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J793.Text) + Decimal.Parse(J803.Text) + Decimal.Parse(J813.Text) + Decimal.Parse(J823.Text)))
        ' The J309x section uses the same two-step layout; "1", "2" and "3" give "6".
        J3121.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(J3091.Text) + Decimal.Parse(J3101.Text) + Decimal.Parse(J3111.Text)))
        ' Example: "10", "20" and "30" give "60".
        J3122.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J3092.Text) + Decimal.Parse(J3102.Text) + Decimal.Parse(J3112.Text)))
        ' If all three boxes were left blank, each was reset to "0", so this gives "0".
        J3123.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J3093.Text) + Decimal.Parse(J3103.Text) + Decimal.Parse(J3113.Text)))
        ' This must follow J3121 above. J3121 "6", J3131 "4" and J3151 "10" give "20".
        J3161.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(J3121.Text) + Decimal.Parse(J3131.Text) + Decimal.Parse(J3151.Text)))
        ' Example: J3122 "60" and J3152 "40" give "100".
        J3162.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J3122.Text) + Decimal.Parse(J3152.Text)))
        ' Example: J3123 "0", J3133 "1,000", J3143 "2,000" and J3153 "3,000" give "6,000".
        J3163.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J3123.Text) + Decimal.Parse(J3133.Text) + Decimal.Parse(J3143.Text) + Decimal.Parse(J3153.Text)))
        ' The J84x section's subtotals start here; "250", "250" and "500" give "1,000".
        J871.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(J841.Text) + Decimal.Parse(J851.Text) + Decimal.Parse(J861.Text)))
        ' Example: "1,111", "2,222" and "3,333" give "6,666".
        J872.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J842.Text) + Decimal.Parse(J852.Text) + Decimal.Parse(J862.Text)))
        ' Example: "12,000", "0" and "-2,000" give "10,000".
        J873.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J843.Text) + Decimal.Parse(J853.Text) + Decimal.Parse(J863.Text)))
        ' This reads J871 from three lines above. J871 "1,000", J881 "9,000" and J901 "90,000"
        ' give "100,000".
        J911.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(J871.Text) + Decimal.Parse(J881.Text) + Decimal.Parse(J901.Text)))
        ' Example: J872 "6,666" and J902 "3,334" give "10,000".
        J912.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J872.Text) + Decimal.Parse(J902.Text)))
        ' Example: J873 "10,000" with J883, J893 and J903 each "1" gives "10,003".
        J913.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J873.Text) + Decimal.Parse(J883.Text) + Decimal.Parse(J893.Text) + Decimal.Parse(J903.Text)))
        ' Example: "99", "1" and "900" give "1,000".
        J1121.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(J1091.Text) + Decimal.Parse(J1101.Text) + Decimal.Parse(J1111.Text)))
        ' Example: "123,456", "654,321" and "0" give "777,777".
        J1122.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J1092.Text) + Decimal.Parse(J1102.Text) + Decimal.Parse(J1112.Text)))
        ' Example: "5", "-5" and "0" give "0".
        J1123.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J1093.Text) + Decimal.Parse(J1103.Text) + Decimal.Parse(J1113.Text)))
        ' This reads J1121 from three lines above. J1121 "1,000", J1131 "2,000" and J1151 "3,000"
        ' give "6,000".
        J1161.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(J1121.Text) + Decimal.Parse(J1131.Text) + Decimal.Parse(J1151.Text)))
        ' Example: J1122 "777,777" and J1152 "222,223" give "1,000,000".
        J1162.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J1122.Text) + Decimal.Parse(J1152.Text)))
        ' Example: J1123 "0", J1133 "10", J1143 "20" and J1153 "30" give "60".
        J1163.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J1123.Text) + Decimal.Parse(J1133.Text) + Decimal.Parse(J1143.Text) + Decimal.Parse(J1153.Text)))
        ' The inputs summed here come from the final group of checks, so a field rejected there
        ' still counts as zero in this sum.
        J951.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(J921.Text) + Decimal.Parse(J931.Text) + Decimal.Parse(J941.Text)))
        ' Example: "2,000", "3,000" and "5,000" give "10,000".
        J952.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J922.Text) + Decimal.Parse(J932.Text) + Decimal.Parse(J942.Text)))
        ' Example: "1", "10" and "100" give "111".
        J953.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J923.Text) + Decimal.Parse(J933.Text) + Decimal.Parse(J943.Text)))
        ' This reads J951 from three lines above. J951 "600", J961 "300" and J981 "100" give
        ' "1,000".
        J991.Text = String.Format("{0:###,###,##0}", (Decimal.Parse(J951.Text) + Decimal.Parse(J961.Text) + Decimal.Parse(J981.Text)))
        ' Example: J952 "10,000" and J982 "-10,000" give "0".
        J992.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J952.Text) + Decimal.Parse(J982.Text)))
        ' After this line every total on the page has been refreshed, and only then does the
        ' warning check below run. J953 "111", J963 "222", J973 "333" and J983 "334" give "1,000".
        J993.Text = String.Format("{0:###,###,###,##0}", (Decimal.Parse(J953.Text) + Decimal.Parse(J963.Text) + Decimal.Parse(J973.Text) + Decimal.Parse(J983.Text)))

        ' This runs after the totals, so the warning appears on a page that already shows zeros in
        ' rejected fields and totals that count them as zero.
        If ERR_FLG Then
            ' Called once however many fields failed. The message does not name a field, so the
            ' focus below is the only pointer to which one was wrong.
            Call JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' ERR_RET is always set together with ERR_FLG, so it is not Nothing here. In Web
            ' Forms, Focus asks for the control to be focused when the page is rendered. When
            ' several fields failed, only the first in check order gets focus, so reordering the
            ' blocks above changes where the user lands.
            ERR_RET.Focus()
            ' The caller gets False after the warning has been raised. The field texts have
            ' already been rewritten at this point.
            Gamen_Check = False
        Else
            ' True means every checked field held numeric text, so the totals above are built from
            ' the entered values alone.
            Gamen_Check = True
        End If

    End Function

    ''' <summary>
    ''' Takes the place of the library numeric test for the field checks above, so a field passes
    ''' only when Decimal.Parse, with its default style and the current culture, can read it.
    ''' </summary>
    Private Shared Function IsNumeric(ByVal value As String) As Boolean
        ' Nothing fills the ByRef result, so the parsed number is thrown away and only the success
        ' flag returns. Because Decimal.Parse uses the same default style and current culture,
        ' text that passes here never throws in the Else branches above. As a member of this
        ' class, this Shared function is what the unqualified IsNumeric calls bind to, not the
        ' Visual Basic runtime function.
        Return Decimal.TryParse(value, Nothing)
    End Function

End Class
