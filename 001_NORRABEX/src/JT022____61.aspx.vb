' Validates and recomputes a grid of amount text boxes on a Web Forms page, all inside the single
' function Gamen_Check. Work runs in two passes. First, each input box is narrowed to half-width
' and tested as a Decimal, then either reformatted with group separators or reset to 0. Then a
' fixed run of assignments derives row balances (column 2 minus columns 3 and 7) and block column
' totals from the text the first pass has just written. The only shared state is the Text of the
' page's boxes, which the second pass reads back through Decimal.Parse, so every input block must
' finish before any derived line runs, and each balance must be written before the total that adds
' it. The result tells whether every input was numeric, and on failure focus moves to one box.
Imports JBA0
Imports Microsoft.Reporting.WebForms
Imports System.Web.UI.WebControls




Partial Public Class JT022画61
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Converts every input box to half-width, resets each non-numeric one to 0 and formats the
    ''' rest, then recomputes all row balances and section totals. Returns True only when every
    ''' input was numeric. On failure the derived fields are still refreshed, with each failed field
    ''' counted as 0, before the message is shown.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        '画面チェック
        Gamen_Check = False
        ' Set to True on the first failure and never cleared, so each later failure leaves focusTx
        ' alone.
        Dim vbErrSet As Boolean = False  'エラーセット
        ' Assigned only in the same step that sets vbErrSet, so it is never Nothing when vbErrSet
        ' is True.
        Dim focusTx As TextBox = Nothing '初期フォーカス

        ' Converting full-width characters to half-width comes first, so the numeric check and
        ' Decimal.Parse see half-width digits, signs and commas, not the wide forms an IME
        ' produces.
        J011.Text = StrConv(J011.Text, vbNarrow)
        ' An empty box fails this test, so an untouched field is reported as an error and set to
        ' 0, not silently taken as zero. Text this method has already formatted, such as "1,234"
        ' or "-500", passes, so running the check again on its own output changes nothing.
        If Decimal.TryParse(J011.Text, Nothing) = False Then
            ' Resetting a failed field to 0, rather than leaving the bad text, is what lets the
            ' totals from 1705 onward run: they call Decimal.Parse on every field's Text and would
            ' throw FormatException on non-numeric text. The Integer 0 is converted implicitly to
            ' the string "0". What the user typed is lost, and the field counts as zero in every
            ' total that includes it.
            J011.Text = 0
            ' Only the first failure in the order of these blocks is kept for focus. It is the
            ' block order, not the screen layout, that decides which box the user is sent to, so
            ' moving a block changes the focus target.
            If vbErrSet = False Then
                ' vbErrSet and focusTx are locals, so each call starts with no failure and no
                ' focus target. A field zeroed by an earlier call now reads "0" and passes, so it
                ' is not reported again unless the user types something invalid into it anew.
                vbErrSet = True
                ' The box itself is stored, not its text, so the Focus call at the end reaches
                ' this control even though its Text has just been overwritten with "0".
                focusTx = J011
            End If
        Else
            ' The pattern has no decimal point, so a fraction is rounded to a whole number:
            ' "1234.6" becomes "1,235". The totals below parse this formatted text again, so they
            ' add the rounded values, not the typed ones.
            J011.Text = String.Format("{0:###,###,##0}", CDec(J011.Text))
        End If

        ' Each block reads and writes only its own box, so as far as values go the blocks could
        ' run in any order. What depends on all of them having finished is the derived section
        ' further down.
        J012.Text = StrConv(J012.Text, vbNarrow)
        ' TryParse here uses the Number style and the current culture. Surrounding spaces, a
        ' leading or trailing sign and group separators pass, so " 12 " becomes "12", "5-" becomes
        ' "-5" and "+7" becomes "7". A currency sign, parentheses or an exponent such as "1e3"
        ' fail, and the box is reset to 0.
        If Decimal.TryParse(J012.Text, Nothing) = False Then
            ' Resetting to "0" means the page never keeps text that the derived section could not
            ' parse, whichever fields failed and however many did.
            J012.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J012
            End If
        Else
            ' Column-1 fields use "###,###,##0" and the others "###,###,###,##0". The extra #
            ' placeholders do not cap the digit count, and grouping follows the culture's group
            ' sizes, not where the commas sit, so both patterns give "12,345,678,901" for
            ' 12345678901. The trailing 0 placeholder makes zero show as "0" rather than blank.
            J012.Text = String.Format("{0:###,###,###,##0}", CDec(J012.Text))
        End If

        ' If this box fails, J014 is computed as if column 3 were 0, so the balance shown after
        ' the message is J012 − J017 until the user corrects the entry and the check runs again.
        J013.Text = StrConv(J013.Text, vbNarrow)
        If Decimal.TryParse(J013.Text, Nothing) = False Then
            J013.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J013
            End If
        Else
            ' The parse does not check where group separators sit, so "1,2,3,4" is read as 1234
            ' and written back here as "1,234". A misplaced separator is quietly normalised rather
            ' than reported.
            J013.Text = String.Format("{0:###,###,###,##0}", CDec(J013.Text))
        End If

        ' J017 is read twice below: it is subtracted in the row balance J014 and added into the
        ' column-7 total J087. Both uses see the same rounded text, which is why J084 still equals
        ' J082 − J083 − J087 after rounding.
        J017.Text = StrConv(J017.Text, vbNarrow)
        If Decimal.TryParse(J017.Text, Nothing) = False Then
            J017.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J017
            End If
        Else
            ' A negative entry keeps its sign, so "-200" is written as "-200". Subtracted in J014,
            ' it raises the balance: J012 1,000, J013 0 and J017 -200 give J014 "1,200".
            J017.Text = String.Format("{0:###,###,###,##0}", CDec(J017.Text))
        End If

        ' This row feeds only the balance J304 at 1706.
        J301.Text = StrConv(J301.Text, vbNarrow)
        ' A bad entry in this row still sets the failure flag and makes the method return False,
        ' even though the row reaches only its own balance.
        If Decimal.TryParse(J301.Text, Nothing) = False Then
            J301.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J301
            End If
        Else
            J301.Text = String.Format("{0:###,###,##0}", CDec(J301.Text))
        End If

        ' J302 is the amount the balance starts from: J302 1,000, J303 250 and J307 0 give J304
        ' "750".
        J302.Text = StrConv(J302.Text, vbNarrow)
        If Decimal.TryParse(J302.Text, Nothing) = False Then
            J302.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J302
            End If
        Else
            J302.Text = String.Format("{0:###,###,###,##0}", CDec(J302.Text))
        End If

        ' J303 is subtracted in J304 only. If it fails and is reset, J304 is shown as J302 − J307.
        J303.Text = StrConv(J303.Text, vbNarrow)
        If Decimal.TryParse(J303.Text, Nothing) = False Then
            J303.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J303
            End If
        Else
            J303.Text = String.Format("{0:###,###,###,##0}", CDec(J303.Text))
        End If

        ' A column-7 amount larger than J302 makes J304 negative. For example, J302 100, J303 0
        ' and J307 300 give "-200".
        J307.Text = StrConv(J307.Text, vbNarrow)
        If Decimal.TryParse(J307.Text, Nothing) = False Then
            J307.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J307
            End If
        Else
            J307.Text = String.Format("{0:###,###,###,##0}", CDec(J307.Text))
        End If

        ' Row J02x has columns 1, 3 and 7 but no column 2, which is why its balance at 1707 starts
        ' from zero.
        J021.Text = StrConv(J021.Text, vbNarrow)
        ' Column-1 values such as J021 never enter a balance. J021 is read only by the column-1
        ' total J081.
        If Decimal.TryParse(J021.Text, Nothing) = False Then
            J021.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J021
            End If
        Else
            J021.Text = String.Format("{0:###,###,##0}", CDec(J021.Text))
        End If

        ' J023 is read twice below: it is subtracted in the zero-start balance J024 and added into
        ' the column-3 total J083. Keeping both uses is what lets J084 match J082 − J083 − J087
        ' even though J082 has no term for this row.
        J023.Text = StrConv(J023.Text, vbNarrow)
        If Decimal.TryParse(J023.Text, Nothing) = False Then
            J023.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J023
            End If
        Else
            J023.Text = String.Format("{0:###,###,###,##0}", CDec(J023.Text))
        End If

        ' With J023 and J027 both 0, this row adds "0" to J084. Any amount typed here lowers J024
        ' and J084 and raises J087 by the same figure.
        J027.Text = StrConv(J027.Text, vbNarrow)
        If Decimal.TryParse(J027.Text, Nothing) = False Then
            J027.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J027
            End If
        Else
            J027.Text = String.Format("{0:###,###,###,##0}", CDec(J027.Text))
        End If

        ' J031 opens the six rows, with J1261, J1271, J1281, J1291 and J041, that 1714–1718 sum
        ' into J051–J057.
        J031.Text = StrConv(J031.Text, vbNarrow)
        ' The grouped rows are validated exactly like the others. Only in the derived section are
        ' they folded into the J05x subtotals, which the block totals then read in their place.
        If Decimal.TryParse(J031.Text, Nothing) = False Then
            J031.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J031
            End If
        Else
            J031.Text = String.Format("{0:###,###,##0}", CDec(J031.Text))
        End If

        ' J032 is read by the row balance J034 and by the subtotal J052, so if it fails, both are
        ' computed with 0 in its place.
        J032.Text = StrConv(J032.Text, vbNarrow)
        If Decimal.TryParse(J032.Text, Nothing) = False Then
            J032.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J032
            End If
        Else
            J032.Text = String.Format("{0:###,###,###,##0}", CDec(J032.Text))
        End If

        ' J033 is subtracted in J034 and added into the column-3 subtotal J053, which then reaches
        ' J083.
        J033.Text = StrConv(J033.Text, vbNarrow)
        If Decimal.TryParse(J033.Text, Nothing) = False Then
            J033.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J033
            End If
        Else
            J033.Text = String.Format("{0:###,###,###,##0}", CDec(J033.Text))
        End If

        ' J037 is subtracted in J034 and added into J057, so a value here moves J054 and J057 by
        ' the same amount in opposite directions.
        J037.Text = StrConv(J037.Text, vbNarrow)
        If Decimal.TryParse(J037.Text, Nothing) = False Then
            J037.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J037
            End If
        Else
            J037.Text = String.Format("{0:###,###,###,##0}", CDec(J037.Text))
        End If

        ' J1261 is read only by the column-1 subtotal J051, which in turn is one of the four terms
        ' of J081.
        J1261.Text = StrConv(J1261.Text, vbNarrow)
        If Decimal.TryParse(J1261.Text, Nothing) = False Then
            J1261.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1261
            End If
        Else
            J1261.Text = String.Format("{0:###,###,##0}", CDec(J1261.Text))
        End If

        ' J1262 is the starting amount of J1264 and one of the six terms of the column-2 subtotal
        ' J052.
        J1262.Text = StrConv(J1262.Text, vbNarrow)
        If Decimal.TryParse(J1262.Text, Nothing) = False Then
            J1262.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1262
            End If
        Else
            J1262.Text = String.Format("{0:###,###,###,##0}", CDec(J1262.Text))
        End If

        J1263.Text = StrConv(J1263.Text, vbNarrow)
        If Decimal.TryParse(J1263.Text, Nothing) = False Then
            J1263.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1263
            End If
        Else
            J1263.Text = String.Format("{0:###,###,###,##0}", CDec(J1263.Text))
        End If

        ' Column-7 entries of the grouped rows reach J087 only through J057. J1267 300, with the
        ' row's other inputs at 0, makes J1264 "-300", lowers J054 and J084 by 300, and raises
        ' J057 and J087 by 300.
        J1267.Text = StrConv(J1267.Text, vbNarrow)
        If Decimal.TryParse(J1267.Text, Nothing) = False Then
            J1267.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1267
            End If
        Else
            J1267.Text = String.Format("{0:###,###,###,##0}", CDec(J1267.Text))
        End If

        ' Row J127x uses the same layout, and its balance J1274 is one of the six terms of J054.
        J1271.Text = StrConv(J1271.Text, vbNarrow)
        If Decimal.TryParse(J1271.Text, Nothing) = False Then
            J1271.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1271
            End If
        Else
            J1271.Text = String.Format("{0:###,###,##0}", CDec(J1271.Text))
        End If

        J1272.Text = StrConv(J1272.Text, vbNarrow)
        If Decimal.TryParse(J1272.Text, Nothing) = False Then
            J1272.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1272
            End If
        Else
            J1272.Text = String.Format("{0:###,###,###,##0}", CDec(J1272.Text))
        End If

        ' J1273 is subtracted in J1274 and added into J053, so the group's column-3 subtotal and
        ' its balance subtotal stay consistent.
        J1273.Text = StrConv(J1273.Text, vbNarrow)
        If Decimal.TryParse(J1273.Text, Nothing) = False Then
            J1273.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1273
            End If
        Else
            J1273.Text = String.Format("{0:###,###,###,##0}", CDec(J1273.Text))
        End If

        J1277.Text = StrConv(J1277.Text, vbNarrow)
        If Decimal.TryParse(J1277.Text, Nothing) = False Then
            J1277.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1277
            End If
        Else
            J1277.Text = String.Format("{0:###,###,###,##0}", CDec(J1277.Text))
        End If

        ' J1281 adds to J051 and, through it, to J081. J1281 250, with the other five grouped
        ' column-1 values at 0, gives J051 "250".
        J1281.Text = StrConv(J1281.Text, vbNarrow)
        If Decimal.TryParse(J1281.Text, Nothing) = False Then
            J1281.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1281
            End If
        Else
            J1281.Text = String.Format("{0:###,###,##0}", CDec(J1281.Text))
        End If

        J1282.Text = StrConv(J1282.Text, vbNarrow)
        If Decimal.TryParse(J1282.Text, Nothing) = False Then
            J1282.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1282
            End If
        Else
            J1282.Text = String.Format("{0:###,###,###,##0}", CDec(J1282.Text))
        End If

        J1283.Text = StrConv(J1283.Text, vbNarrow)
        If Decimal.TryParse(J1283.Text, Nothing) = False Then
            J1283.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1283
            End If
        Else
            J1283.Text = String.Format("{0:###,###,###,##0}", CDec(J1283.Text))
        End If

        J1287.Text = StrConv(J1287.Text, vbNarrow)
        If Decimal.TryParse(J1287.Text, Nothing) = False Then
            J1287.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1287
            End If
        Else
            J1287.Text = String.Format("{0:###,###,###,##0}", CDec(J1287.Text))
        End If

        J1291.Text = StrConv(J1291.Text, vbNarrow)
        If Decimal.TryParse(J1291.Text, Nothing) = False Then
            J1291.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1291
            End If
        Else
            J1291.Text = String.Format("{0:###,###,##0}", CDec(J1291.Text))
        End If

        ' J1292 minus J1293 and J1297 gives J1294, and J1292 is also a term of the column-2
        ' subtotal J052.
        J1292.Text = StrConv(J1292.Text, vbNarrow)
        If Decimal.TryParse(J1292.Text, Nothing) = False Then
            J1292.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1292
            End If
        Else
            J1292.Text = String.Format("{0:###,###,###,##0}", CDec(J1292.Text))
        End If

        J1293.Text = StrConv(J1293.Text, vbNarrow)
        If Decimal.TryParse(J1293.Text, Nothing) = False Then
            J1293.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1293
            End If
        Else
            J1293.Text = String.Format("{0:###,###,###,##0}", CDec(J1293.Text))
        End If

        J1297.Text = StrConv(J1297.Text, vbNarrow)
        If Decimal.TryParse(J1297.Text, Nothing) = False Then
            J1297.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1297
            End If
        Else
            J1297.Text = String.Format("{0:###,###,###,##0}", CDec(J1297.Text))
        End If

        ' Last of the six rows summed into J051–J057. A row added to that group needs its own
        ' balance line before 1717 and a term in each of 1714–1718.
        J041.Text = StrConv(J041.Text, vbNarrow)
        If Decimal.TryParse(J041.Text, Nothing) = False Then
            J041.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J041
            End If
        Else
            J041.Text = String.Format("{0:###,###,##0}", CDec(J041.Text))
        End If

        ' J042 is the last term of J052 and the starting amount of J044, the balance of the last
        ' grouped row.
        J042.Text = StrConv(J042.Text, vbNarrow)
        If Decimal.TryParse(J042.Text, Nothing) = False Then
            J042.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J042
            End If
        Else
            J042.Text = String.Format("{0:###,###,###,##0}", CDec(J042.Text))
        End If

        ' J043 is subtracted in J044 and is the last term of the column-3 subtotal J053.
        J043.Text = StrConv(J043.Text, vbNarrow)
        If Decimal.TryParse(J043.Text, Nothing) = False Then
            J043.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J043
            End If
        Else
            J043.Text = String.Format("{0:###,###,###,##0}", CDec(J043.Text))
        End If

        ' J047 is subtracted in J044 and is the last term of J057.
        J047.Text = StrConv(J047.Text, vbNarrow)
        If Decimal.TryParse(J047.Text, Nothing) = False Then
            J047.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J047
            End If
        Else
            J047.Text = String.Format("{0:###,###,###,##0}", CDec(J047.Text))
        End If

        ' Row J07x is added into J081–J087 directly, beside J051–J057, rather than through the
        ' group subtotals.
        J071.Text = StrConv(J071.Text, vbNarrow)
        If Decimal.TryParse(J071.Text, Nothing) = False Then
            J071.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J071
            End If
        Else
            J071.Text = String.Format("{0:###,###,##0}", CDec(J071.Text))
        End If

        ' J072 is the starting amount of J074 and a direct term of J082, with no subtotal in
        ' between.
        J072.Text = StrConv(J072.Text, vbNarrow)
        If Decimal.TryParse(J072.Text, Nothing) = False Then
            J072.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J072
            End If
        Else
            J072.Text = String.Format("{0:###,###,###,##0}", CDec(J072.Text))
        End If

        J073.Text = StrConv(J073.Text, vbNarrow)
        If Decimal.TryParse(J073.Text, Nothing) = False Then
            J073.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J073
            End If
        Else
            J073.Text = String.Format("{0:###,###,###,##0}", CDec(J073.Text))
        End If

        ' A row with only a column-7 entry shows a negative balance. J072 0, J073 0 and J077 50
        ' give J074 "-50".
        J077.Text = StrConv(J077.Text, vbNarrow)
        If Decimal.TryParse(J077.Text, Nothing) = False Then
            J077.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J077
            End If
        Else
            J077.Text = String.Format("{0:###,###,###,##0}", CDec(J077.Text))
        End If

        ' Start of the second block of rows, totalled into J2081–J2087 at 1730–1734 with the same
        ' layout as J081–J087.
        J2001.Text = StrConv(J2001.Text, vbNarrow)
        If Decimal.TryParse(J2001.Text, Nothing) = False Then
            J2001.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2001
            End If
        Else
            J2001.Text = String.Format("{0:###,###,##0}", CDec(J2001.Text))
        End If

        ' Column-2 inputs of this block feed J2082 as well as their own balances. J2002 800, J2052
        ' 200 and J2072 0 give J2082 "1,000".
        J2002.Text = StrConv(J2002.Text, vbNarrow)
        If Decimal.TryParse(J2002.Text, Nothing) = False Then
            J2002.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2002
            End If
        Else
            J2002.Text = String.Format("{0:###,###,###,##0}", CDec(J2002.Text))
        End If

        ' J2003 is subtracted in J2004 and is the first term of the column-3 total J2083.
        J2003.Text = StrConv(J2003.Text, vbNarrow)
        If Decimal.TryParse(J2003.Text, Nothing) = False Then
            J2003.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2003
            End If
        Else
            J2003.Text = String.Format("{0:###,###,###,##0}", CDec(J2003.Text))
        End If

        ' J2007 is subtracted in J2004 and added into J2087. J2002 2,000, J2003 500 and J2007 300
        ' give J2004 "1,200".
        J2007.Text = StrConv(J2007.Text, vbNarrow)
        If Decimal.TryParse(J2007.Text, Nothing) = False Then
            J2007.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2007
            End If
        Else
            J2007.Text = String.Format("{0:###,###,###,##0}", CDec(J2007.Text))
        End If

        J2011.Text = StrConv(J2011.Text, vbNarrow)
        If Decimal.TryParse(J2011.Text, Nothing) = False Then
            J2011.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2011
            End If
        Else
            J2011.Text = String.Format("{0:###,###,##0}", CDec(J2011.Text))
        End If

        J2012.Text = StrConv(J2012.Text, vbNarrow)
        If Decimal.TryParse(J2012.Text, Nothing) = False Then
            J2012.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2012
            End If
        Else
            J2012.Text = String.Format("{0:###,###,###,##0}", CDec(J2012.Text))
        End If

        J2013.Text = StrConv(J2013.Text, vbNarrow)
        If Decimal.TryParse(J2013.Text, Nothing) = False Then
            J2013.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2013
            End If
        Else
            J2013.Text = String.Format("{0:###,###,###,##0}", CDec(J2013.Text))
        End If

        J2017.Text = StrConv(J2017.Text, vbNarrow)
        If Decimal.TryParse(J2017.Text, Nothing) = False Then
            J2017.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2017
            End If
        Else
            J2017.Text = String.Format("{0:###,###,###,##0}", CDec(J2017.Text))
        End If

        ' Like J021, this row has no column-2 input, and its balance J2024 starts from zero at
        ' 1727.
        J2021.Text = StrConv(J2021.Text, vbNarrow)
        ' J2021 reaches only the column-1 total J2081, because no balance has a column-1 term.
        If Decimal.TryParse(J2021.Text, Nothing) = False Then
            J2021.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2021
            End If
        Else
            J2021.Text = String.Format("{0:###,###,##0}", CDec(J2021.Text))
        End If

        ' J2023 lowers the zero-start balance J2024 and raises the column-3 total J2083 by the
        ' same amount.
        J2023.Text = StrConv(J2023.Text, vbNarrow)
        If Decimal.TryParse(J2023.Text, Nothing) = False Then
            J2023.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2023
            End If
        Else
            J2023.Text = String.Format("{0:###,###,###,##0}", CDec(J2023.Text))
        End If

        ' J2027 lowers J2024 and raises J2087 by the same amount, which keeps J2084 equal to J2082
        ' − J2083 − J2087.
        J2027.Text = StrConv(J2027.Text, vbNarrow)
        If Decimal.TryParse(J2027.Text, Nothing) = False Then
            J2027.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2027
            End If
        Else
            J2027.Text = String.Format("{0:###,###,###,##0}", CDec(J2027.Text))
        End If

        ' J2001 200, J2021 0, J2051 1,000 and J2071 50 give J2081 "1,250", written with the
        ' column-1 pattern.
        J2051.Text = StrConv(J2051.Text, vbNarrow)
        If Decimal.TryParse(J2051.Text, Nothing) = False Then
            J2051.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2051
            End If
        Else
            J2051.Text = String.Format("{0:###,###,##0}", CDec(J2051.Text))
        End If

        ' J2052 is the starting amount of J2054 and the middle term of J2082.
        J2052.Text = StrConv(J2052.Text, vbNarrow)
        If Decimal.TryParse(J2052.Text, Nothing) = False Then
            J2052.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2052
            End If
        Else
            J2052.Text = String.Format("{0:###,###,###,##0}", CDec(J2052.Text))
        End If

        J2053.Text = StrConv(J2053.Text, vbNarrow)
        If Decimal.TryParse(J2053.Text, Nothing) = False Then
            J2053.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2053
            End If
        Else
            J2053.Text = String.Format("{0:###,###,###,##0}", CDec(J2053.Text))
        End If

        J2057.Text = StrConv(J2057.Text, vbNarrow)
        If Decimal.TryParse(J2057.Text, Nothing) = False Then
            J2057.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2057
            End If
        Else
            J2057.Text = String.Format("{0:###,###,###,##0}", CDec(J2057.Text))
        End If

        J2071.Text = StrConv(J2071.Text, vbNarrow)
        If Decimal.TryParse(J2071.Text, Nothing) = False Then
            J2071.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2071
            End If
        Else
            J2071.Text = String.Format("{0:###,###,##0}", CDec(J2071.Text))
        End If

        ' J2072 is the starting amount of J2074 and the last term of J2082.
        J2072.Text = StrConv(J2072.Text, vbNarrow)
        If Decimal.TryParse(J2072.Text, Nothing) = False Then
            J2072.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2072
            End If
        Else
            J2072.Text = String.Format("{0:###,###,###,##0}", CDec(J2072.Text))
        End If

        J2073.Text = StrConv(J2073.Text, vbNarrow)
        If Decimal.TryParse(J2073.Text, Nothing) = False Then
            J2073.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2073
            End If
        Else
            J2073.Text = String.Format("{0:###,###,###,##0}", CDec(J2073.Text))
        End If

        J2077.Text = StrConv(J2077.Text, vbNarrow)
        If Decimal.TryParse(J2077.Text, Nothing) = False Then
            J2077.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J2077
            End If
        Else
            J2077.Text = String.Format("{0:###,###,###,##0}", CDec(J2077.Text))
        End If

        ' Start of the block totalled into J391–J397. Its zero-start row is J33x, not J32x.
        J311.Text = StrConv(J311.Text, vbNarrow)
        ' J311 500, J331 100, J361 0 and J381 400 give J391 "1,000".
        If Decimal.TryParse(J311.Text, Nothing) = False Then
            J311.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J311
            End If
        Else
            J311.Text = String.Format("{0:###,###,##0}", CDec(J311.Text))
        End If

        ' J312 is the starting amount of J314 and the first of the three terms of J392.
        J312.Text = StrConv(J312.Text, vbNarrow)
        If Decimal.TryParse(J312.Text, Nothing) = False Then
            J312.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J312
            End If
        Else
            J312.Text = String.Format("{0:###,###,###,##0}", CDec(J312.Text))
        End If

        J313.Text = StrConv(J313.Text, vbNarrow)
        If Decimal.TryParse(J313.Text, Nothing) = False Then
            J313.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J313
            End If
        Else
            J313.Text = String.Format("{0:###,###,###,##0}", CDec(J313.Text))
        End If

        J317.Text = StrConv(J317.Text, vbNarrow)
        If Decimal.TryParse(J317.Text, Nothing) = False Then
            J317.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J317
            End If
        Else
            J317.Text = String.Format("{0:###,###,###,##0}", CDec(J317.Text))
        End If

        J321.Text = StrConv(J321.Text, vbNarrow)
        If Decimal.TryParse(J321.Text, Nothing) = False Then
            J321.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J321
            End If
        Else
            J321.Text = String.Format("{0:###,###,##0}", CDec(J321.Text))
        End If

        J322.Text = StrConv(J322.Text, vbNarrow)
        If Decimal.TryParse(J322.Text, Nothing) = False Then
            J322.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J322
            End If
        Else
            J322.Text = String.Format("{0:###,###,###,##0}", CDec(J322.Text))
        End If

        J323.Text = StrConv(J323.Text, vbNarrow)
        If Decimal.TryParse(J323.Text, Nothing) = False Then
            J323.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J323
            End If
        Else
            J323.Text = String.Format("{0:###,###,###,##0}", CDec(J323.Text))
        End If

        J327.Text = StrConv(J327.Text, vbNarrow)
        If Decimal.TryParse(J327.Text, Nothing) = False Then
            J327.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J327
            End If
        Else
            J327.Text = String.Format("{0:###,###,###,##0}", CDec(J327.Text))
        End If

        ' This row has columns 1, 3 and 7 only, and J334 at 1737 starts its balance from zero.
        J331.Text = StrConv(J331.Text, vbNarrow)
        If Decimal.TryParse(J331.Text, Nothing) = False Then
            J331.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J331
            End If
        Else
            J331.Text = String.Format("{0:###,###,##0}", CDec(J331.Text))
        End If

        ' J333 and J337 have no column-2 partner. Each amount typed here lowers J334 and, through
        ' it, J394, while J393 or J397 rises by the same amount.
        J333.Text = StrConv(J333.Text, vbNarrow)
        If Decimal.TryParse(J333.Text, Nothing) = False Then
            J333.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J333
            End If
        Else
            J333.Text = String.Format("{0:###,###,###,##0}", CDec(J333.Text))
        End If

        ' J337 is subtracted in J334 and added into the column-7 total J397.
        J337.Text = StrConv(J337.Text, vbNarrow)
        If Decimal.TryParse(J337.Text, Nothing) = False Then
            J337.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J337
            End If
        Else
            J337.Text = String.Format("{0:###,###,###,##0}", CDec(J337.Text))
        End If

        J361.Text = StrConv(J361.Text, vbNarrow)
        If Decimal.TryParse(J361.Text, Nothing) = False Then
            J361.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J361
            End If
        Else
            J361.Text = String.Format("{0:###,###,##0}", CDec(J361.Text))
        End If

        ' J362 is the starting amount of J364 and one of the three terms of J392.
        J362.Text = StrConv(J362.Text, vbNarrow)
        If Decimal.TryParse(J362.Text, Nothing) = False Then
            J362.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J362
            End If
        Else
            J362.Text = String.Format("{0:###,###,###,##0}", CDec(J362.Text))
        End If

        J363.Text = StrConv(J363.Text, vbNarrow)
        If Decimal.TryParse(J363.Text, Nothing) = False Then
            J363.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J363
            End If
        Else
            J363.Text = String.Format("{0:###,###,###,##0}", CDec(J363.Text))
        End If

        J367.Text = StrConv(J367.Text, vbNarrow)
        If Decimal.TryParse(J367.Text, Nothing) = False Then
            J367.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J367
            End If
        Else
            J367.Text = String.Format("{0:###,###,###,##0}", CDec(J367.Text))
        End If

        ' J381 is the last term of the column-1 total J391.
        J381.Text = StrConv(J381.Text, vbNarrow)
        If Decimal.TryParse(J381.Text, Nothing) = False Then
            J381.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J381
            End If
        Else
            J381.Text = String.Format("{0:###,###,##0}", CDec(J381.Text))
        End If

        J382.Text = StrConv(J382.Text, vbNarrow)
        If Decimal.TryParse(J382.Text, Nothing) = False Then
            J382.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J382
            End If
        Else
            J382.Text = String.Format("{0:###,###,###,##0}", CDec(J382.Text))
        End If

        J383.Text = StrConv(J383.Text, vbNarrow)
        If Decimal.TryParse(J383.Text, Nothing) = False Then
            J383.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J383
            End If
        Else
            J383.Text = String.Format("{0:###,###,###,##0}", CDec(J383.Text))
        End If

        J387.Text = StrConv(J387.Text, vbNarrow)
        If Decimal.TryParse(J387.Text, Nothing) = False Then
            J387.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J387
            End If
        Else
            J387.Text = String.Format("{0:###,###,###,##0}", CDec(J387.Text))
        End If

        ' Start of the block totalled into J3081–J3087, with the same layout as the J20xx block.
        J3001.Text = StrConv(J3001.Text, vbNarrow)
        ' J3001 is the first of the four terms of the column-1 total J3081, which adds J3001,
        ' J3021, J3051 and J3071.
        If Decimal.TryParse(J3001.Text, Nothing) = False Then
            J3001.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3001
            End If
        Else
            J3001.Text = String.Format("{0:###,###,##0}", CDec(J3001.Text))
        End If

        ' J3002 is the starting amount of J3004 and the first term of J3082.
        J3002.Text = StrConv(J3002.Text, vbNarrow)
        If Decimal.TryParse(J3002.Text, Nothing) = False Then
            J3002.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3002
            End If
        Else
            J3002.Text = String.Format("{0:###,###,###,##0}", CDec(J3002.Text))
        End If

        J3003.Text = StrConv(J3003.Text, vbNarrow)
        If Decimal.TryParse(J3003.Text, Nothing) = False Then
            J3003.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3003
            End If
        Else
            J3003.Text = String.Format("{0:###,###,###,##0}", CDec(J3003.Text))
        End If

        J3007.Text = StrConv(J3007.Text, vbNarrow)
        If Decimal.TryParse(J3007.Text, Nothing) = False Then
            J3007.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3007
            End If
        Else
            J3007.Text = String.Format("{0:###,###,###,##0}", CDec(J3007.Text))
        End If

        J3011.Text = StrConv(J3011.Text, vbNarrow)
        If Decimal.TryParse(J3011.Text, Nothing) = False Then
            J3011.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3011
            End If
        Else
            J3011.Text = String.Format("{0:###,###,##0}", CDec(J3011.Text))
        End If

        J3012.Text = StrConv(J3012.Text, vbNarrow)
        If Decimal.TryParse(J3012.Text, Nothing) = False Then
            J3012.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3012
            End If
        Else
            J3012.Text = String.Format("{0:###,###,###,##0}", CDec(J3012.Text))
        End If

        J3013.Text = StrConv(J3013.Text, vbNarrow)
        If Decimal.TryParse(J3013.Text, Nothing) = False Then
            J3013.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3013
            End If
        Else
            J3013.Text = String.Format("{0:###,###,###,##0}", CDec(J3013.Text))
        End If

        J3017.Text = StrConv(J3017.Text, vbNarrow)
        If Decimal.TryParse(J3017.Text, Nothing) = False Then
            J3017.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3017
            End If
        Else
            J3017.Text = String.Format("{0:###,###,###,##0}", CDec(J3017.Text))
        End If

        J3021.Text = StrConv(J3021.Text, vbNarrow)
        If Decimal.TryParse(J3021.Text, Nothing) = False Then
            J3021.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3021
            End If
        Else
            J3021.Text = String.Format("{0:###,###,##0}", CDec(J3021.Text))
        End If

        ' J3023 enters both the zero-start balance J3024 and the column-3 total J3083. That pair
        ' keeps J3084 equal to J3082 − J3083 − J3087.
        J3023.Text = StrConv(J3023.Text, vbNarrow)
        If Decimal.TryParse(J3023.Text, Nothing) = False Then
            J3023.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3023
            End If
        Else
            J3023.Text = String.Format("{0:###,###,###,##0}", CDec(J3023.Text))
        End If

        ' J3027 is subtracted in J3024 and added into J3087, so a value here lowers J3084 and
        ' raises J3087 equally.
        J3027.Text = StrConv(J3027.Text, vbNarrow)
        If Decimal.TryParse(J3027.Text, Nothing) = False Then
            J3027.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3027
            End If
        Else
            J3027.Text = String.Format("{0:###,###,###,##0}", CDec(J3027.Text))
        End If

        J3051.Text = StrConv(J3051.Text, vbNarrow)
        If Decimal.TryParse(J3051.Text, Nothing) = False Then
            J3051.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3051
            End If
        Else
            J3051.Text = String.Format("{0:###,###,##0}", CDec(J3051.Text))
        End If

        ' J3052 is the starting amount of J3054 and the middle term of J3082.
        J3052.Text = StrConv(J3052.Text, vbNarrow)
        If Decimal.TryParse(J3052.Text, Nothing) = False Then
            J3052.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3052
            End If
        Else
            J3052.Text = String.Format("{0:###,###,###,##0}", CDec(J3052.Text))
        End If

        J3053.Text = StrConv(J3053.Text, vbNarrow)
        If Decimal.TryParse(J3053.Text, Nothing) = False Then
            J3053.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3053
            End If
        Else
            J3053.Text = String.Format("{0:###,###,###,##0}", CDec(J3053.Text))
        End If

        J3057.Text = StrConv(J3057.Text, vbNarrow)
        If Decimal.TryParse(J3057.Text, Nothing) = False Then
            J3057.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3057
            End If
        Else
            J3057.Text = String.Format("{0:###,###,###,##0}", CDec(J3057.Text))
        End If

        J3071.Text = StrConv(J3071.Text, vbNarrow)
        If Decimal.TryParse(J3071.Text, Nothing) = False Then
            J3071.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3071
            End If
        Else
            J3071.Text = String.Format("{0:###,###,##0}", CDec(J3071.Text))
        End If

        J3072.Text = StrConv(J3072.Text, vbNarrow)
        If Decimal.TryParse(J3072.Text, Nothing) = False Then
            J3072.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3072
            End If
        Else
            J3072.Text = String.Format("{0:###,###,###,##0}", CDec(J3072.Text))
        End If

        J3073.Text = StrConv(J3073.Text, vbNarrow)
        If Decimal.TryParse(J3073.Text, Nothing) = False Then
            J3073.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3073
            End If
        Else
            J3073.Text = String.Format("{0:###,###,###,##0}", CDec(J3073.Text))
        End If

        J3077.Text = StrConv(J3077.Text, vbNarrow)
        If Decimal.TryParse(J3077.Text, Nothing) = False Then
            J3077.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J3077
            End If
        Else
            J3077.Text = String.Format("{0:###,###,###,##0}", CDec(J3077.Text))
        End If

        ' Start of the block totalled into J481–J487, with J42x as the row that has no column 2.
        J401.Text = StrConv(J401.Text, vbNarrow)
        ' J401 200, J421 0, J451 300 and J471 500 give J481 "1,000".
        If Decimal.TryParse(J401.Text, Nothing) = False Then
            J401.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J401
            End If
        Else
            J401.Text = String.Format("{0:###,###,##0}", CDec(J401.Text))
        End If

        ' J402 is the starting amount of J404 and the first term of the column-2 total J482.
        J402.Text = StrConv(J402.Text, vbNarrow)
        If Decimal.TryParse(J402.Text, Nothing) = False Then
            J402.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J402
            End If
        Else
            J402.Text = String.Format("{0:###,###,###,##0}", CDec(J402.Text))
        End If

        J403.Text = StrConv(J403.Text, vbNarrow)
        If Decimal.TryParse(J403.Text, Nothing) = False Then
            J403.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J403
            End If
        Else
            J403.Text = String.Format("{0:###,###,###,##0}", CDec(J403.Text))
        End If

        J407.Text = StrConv(J407.Text, vbNarrow)
        If Decimal.TryParse(J407.Text, Nothing) = False Then
            J407.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J407
            End If
        Else
            J407.Text = String.Format("{0:###,###,###,##0}", CDec(J407.Text))
        End If

        J411.Text = StrConv(J411.Text, vbNarrow)
        If Decimal.TryParse(J411.Text, Nothing) = False Then
            J411.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J411
            End If
        Else
            J411.Text = String.Format("{0:###,###,##0}", CDec(J411.Text))
        End If

        J412.Text = StrConv(J412.Text, vbNarrow)
        If Decimal.TryParse(J412.Text, Nothing) = False Then
            J412.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J412
            End If
        Else
            J412.Text = String.Format("{0:###,###,###,##0}", CDec(J412.Text))
        End If

        J413.Text = StrConv(J413.Text, vbNarrow)
        If Decimal.TryParse(J413.Text, Nothing) = False Then
            J413.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J413
            End If
        Else
            J413.Text = String.Format("{0:###,###,###,##0}", CDec(J413.Text))
        End If

        J417.Text = StrConv(J417.Text, vbNarrow)
        If Decimal.TryParse(J417.Text, Nothing) = False Then
            J417.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J417
            End If
        Else
            J417.Text = String.Format("{0:###,###,###,##0}", CDec(J417.Text))
        End If

        ' This row has no column-2 input, and its balance J424 starts from zero at 1757.
        J421.Text = StrConv(J421.Text, vbNarrow)
        If Decimal.TryParse(J421.Text, Nothing) = False Then
            J421.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J421
            End If
        Else
            J421.Text = String.Format("{0:###,###,##0}", CDec(J421.Text))
        End If

        ' J423 is subtracted in J424 and added into the column-3 total J483.
        J423.Text = StrConv(J423.Text, vbNarrow)
        If Decimal.TryParse(J423.Text, Nothing) = False Then
            J423.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J423
            End If
        Else
            J423.Text = String.Format("{0:###,###,###,##0}", CDec(J423.Text))
        End If

        ' J427 is subtracted in J424 and added into the column-7 total J487.
        J427.Text = StrConv(J427.Text, vbNarrow)
        If Decimal.TryParse(J427.Text, Nothing) = False Then
            J427.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J427
            End If
        Else
            J427.Text = String.Format("{0:###,###,###,##0}", CDec(J427.Text))
        End If

        ' J451 is one of the four terms of the column-1 total J481.
        J451.Text = StrConv(J451.Text, vbNarrow)
        If Decimal.TryParse(J451.Text, Nothing) = False Then
            J451.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J451
            End If
        Else
            J451.Text = String.Format("{0:###,###,##0}", CDec(J451.Text))
        End If

        J452.Text = StrConv(J452.Text, vbNarrow)
        If Decimal.TryParse(J452.Text, Nothing) = False Then
            J452.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J452
            End If
        Else
            J452.Text = String.Format("{0:###,###,###,##0}", CDec(J452.Text))
        End If

        J453.Text = StrConv(J453.Text, vbNarrow)
        If Decimal.TryParse(J453.Text, Nothing) = False Then
            J453.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J453
            End If
        Else
            J453.Text = String.Format("{0:###,###,###,##0}", CDec(J453.Text))
        End If

        J457.Text = StrConv(J457.Text, vbNarrow)
        If Decimal.TryParse(J457.Text, Nothing) = False Then
            J457.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J457
            End If
        Else
            J457.Text = String.Format("{0:###,###,###,##0}", CDec(J457.Text))
        End If

        J471.Text = StrConv(J471.Text, vbNarrow)
        If Decimal.TryParse(J471.Text, Nothing) = False Then
            J471.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J471
            End If
        Else
            J471.Text = String.Format("{0:###,###,##0}", CDec(J471.Text))
        End If

        J472.Text = StrConv(J472.Text, vbNarrow)
        If Decimal.TryParse(J472.Text, Nothing) = False Then
            J472.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J472
            End If
        Else
            J472.Text = String.Format("{0:###,###,###,##0}", CDec(J472.Text))
        End If

        J473.Text = StrConv(J473.Text, vbNarrow)
        If Decimal.TryParse(J473.Text, Nothing) = False Then
            J473.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J473
            End If
        Else
            J473.Text = String.Format("{0:###,###,###,##0}", CDec(J473.Text))
        End If

        J477.Text = StrConv(J477.Text, vbNarrow)
        If Decimal.TryParse(J477.Text, Nothing) = False Then
            J477.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J477
            End If
        Else
            J477.Text = String.Format("{0:###,###,###,##0}", CDec(J477.Text))
        End If

        ' Start of the block totalled into J1081–J1087, with J102x as the row that has no column
        ' 2.
        J1001.Text = StrConv(J1001.Text, vbNarrow)
        ' J1001 100, J1021 50, J1051 0 and J1071 350 give J1081 "500".
        If Decimal.TryParse(J1001.Text, Nothing) = False Then
            J1001.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1001
            End If
        Else
            J1001.Text = String.Format("{0:###,###,##0}", CDec(J1001.Text))
        End If

        ' J1002 is the starting amount of J1004 and the first term of J1082.
        J1002.Text = StrConv(J1002.Text, vbNarrow)
        If Decimal.TryParse(J1002.Text, Nothing) = False Then
            J1002.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1002
            End If
        Else
            J1002.Text = String.Format("{0:###,###,###,##0}", CDec(J1002.Text))
        End If

        J1003.Text = StrConv(J1003.Text, vbNarrow)
        If Decimal.TryParse(J1003.Text, Nothing) = False Then
            J1003.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1003
            End If
        Else
            J1003.Text = String.Format("{0:###,###,###,##0}", CDec(J1003.Text))
        End If

        J1007.Text = StrConv(J1007.Text, vbNarrow)
        If Decimal.TryParse(J1007.Text, Nothing) = False Then
            J1007.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1007
            End If
        Else
            J1007.Text = String.Format("{0:###,###,###,##0}", CDec(J1007.Text))
        End If

        J1011.Text = StrConv(J1011.Text, vbNarrow)
        If Decimal.TryParse(J1011.Text, Nothing) = False Then
            J1011.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1011
            End If
        Else
            J1011.Text = String.Format("{0:###,###,##0}", CDec(J1011.Text))
        End If

        J1012.Text = StrConv(J1012.Text, vbNarrow)
        If Decimal.TryParse(J1012.Text, Nothing) = False Then
            J1012.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1012
            End If
        Else
            J1012.Text = String.Format("{0:###,###,###,##0}", CDec(J1012.Text))
        End If

        J1013.Text = StrConv(J1013.Text, vbNarrow)
        If Decimal.TryParse(J1013.Text, Nothing) = False Then
            J1013.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1013
            End If
        Else
            J1013.Text = String.Format("{0:###,###,###,##0}", CDec(J1013.Text))
        End If

        J1017.Text = StrConv(J1017.Text, vbNarrow)
        If Decimal.TryParse(J1017.Text, Nothing) = False Then
            J1017.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1017
            End If
        Else
            J1017.Text = String.Format("{0:###,###,###,##0}", CDec(J1017.Text))
        End If

        J1021.Text = StrConv(J1021.Text, vbNarrow)
        If Decimal.TryParse(J1021.Text, Nothing) = False Then
            J1021.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1021
            End If
        Else
            J1021.Text = String.Format("{0:###,###,##0}", CDec(J1021.Text))
        End If

        ' J1023 lowers J1024 and raises J1083 by the same amount, so J1084 and J1082 − J1083 −
        ' J1087 move together.
        J1023.Text = StrConv(J1023.Text, vbNarrow)
        If Decimal.TryParse(J1023.Text, Nothing) = False Then
            J1023.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1023
            End If
        Else
            J1023.Text = String.Format("{0:###,###,###,##0}", CDec(J1023.Text))
        End If

        ' J1027 is subtracted in J1024 and added into J1087.
        J1027.Text = StrConv(J1027.Text, vbNarrow)
        If Decimal.TryParse(J1027.Text, Nothing) = False Then
            J1027.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1027
            End If
        Else
            J1027.Text = String.Format("{0:###,###,###,##0}", CDec(J1027.Text))
        End If

        J1051.Text = StrConv(J1051.Text, vbNarrow)
        If Decimal.TryParse(J1051.Text, Nothing) = False Then
            J1051.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1051
            End If
        Else
            J1051.Text = String.Format("{0:###,###,##0}", CDec(J1051.Text))
        End If

        J1052.Text = StrConv(J1052.Text, vbNarrow)
        If Decimal.TryParse(J1052.Text, Nothing) = False Then
            J1052.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1052
            End If
        Else
            J1052.Text = String.Format("{0:###,###,###,##0}", CDec(J1052.Text))
        End If

        J1053.Text = StrConv(J1053.Text, vbNarrow)
        If Decimal.TryParse(J1053.Text, Nothing) = False Then
            J1053.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1053
            End If
        Else
            J1053.Text = String.Format("{0:###,###,###,##0}", CDec(J1053.Text))
        End If

        J1057.Text = StrConv(J1057.Text, vbNarrow)
        If Decimal.TryParse(J1057.Text, Nothing) = False Then
            J1057.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1057
            End If
        Else
            J1057.Text = String.Format("{0:###,###,###,##0}", CDec(J1057.Text))
        End If

        J1071.Text = StrConv(J1071.Text, vbNarrow)
        If Decimal.TryParse(J1071.Text, Nothing) = False Then
            J1071.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1071
            End If
        Else
            J1071.Text = String.Format("{0:###,###,##0}", CDec(J1071.Text))
        End If

        J1072.Text = StrConv(J1072.Text, vbNarrow)
        If Decimal.TryParse(J1072.Text, Nothing) = False Then
            J1072.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1072
            End If
        Else
            J1072.Text = String.Format("{0:###,###,###,##0}", CDec(J1072.Text))
        End If

        J1073.Text = StrConv(J1073.Text, vbNarrow)
        If Decimal.TryParse(J1073.Text, Nothing) = False Then
            J1073.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1073
            End If
        Else
            J1073.Text = String.Format("{0:###,###,###,##0}", CDec(J1073.Text))
        End If

        J1077.Text = StrConv(J1077.Text, vbNarrow)
        If Decimal.TryParse(J1077.Text, Nothing) = False Then
            J1077.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J1077
            End If
        Else
            J1077.Text = String.Format("{0:###,###,###,##0}", CDec(J1077.Text))
        End If

        ' Start of the last block, totalled into J571–J577, with J51x as the row that has no
        ' column 2.
        J491.Text = StrConv(J491.Text, vbNarrow)
        ' J491 1,000, J511 0, J541 250 and J561 250 give J571 "1,500".
        If Decimal.TryParse(J491.Text, Nothing) = False Then
            J491.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J491
            End If
        Else
            J491.Text = String.Format("{0:###,###,##0}", CDec(J491.Text))
        End If

        ' J492 is the starting amount of J494 and the first term of the column-2 total J572.
        J492.Text = StrConv(J492.Text, vbNarrow)
        If Decimal.TryParse(J492.Text, Nothing) = False Then
            J492.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J492
            End If
        Else
            J492.Text = String.Format("{0:###,###,###,##0}", CDec(J492.Text))
        End If

        J493.Text = StrConv(J493.Text, vbNarrow)
        If Decimal.TryParse(J493.Text, Nothing) = False Then
            J493.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J493
            End If
        Else
            J493.Text = String.Format("{0:###,###,###,##0}", CDec(J493.Text))
        End If

        J497.Text = StrConv(J497.Text, vbNarrow)
        If Decimal.TryParse(J497.Text, Nothing) = False Then
            J497.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J497
            End If
        Else
            J497.Text = String.Format("{0:###,###,###,##0}", CDec(J497.Text))
        End If

        J501.Text = StrConv(J501.Text, vbNarrow)
        If Decimal.TryParse(J501.Text, Nothing) = False Then
            J501.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J501
            End If
        Else
            J501.Text = String.Format("{0:###,###,##0}", CDec(J501.Text))
        End If

        J502.Text = StrConv(J502.Text, vbNarrow)
        If Decimal.TryParse(J502.Text, Nothing) = False Then
            J502.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J502
            End If
        Else
            J502.Text = String.Format("{0:###,###,###,##0}", CDec(J502.Text))
        End If

        J503.Text = StrConv(J503.Text, vbNarrow)
        If Decimal.TryParse(J503.Text, Nothing) = False Then
            J503.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J503
            End If
        Else
            J503.Text = String.Format("{0:###,###,###,##0}", CDec(J503.Text))
        End If

        J507.Text = StrConv(J507.Text, vbNarrow)
        If Decimal.TryParse(J507.Text, Nothing) = False Then
            J507.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J507
            End If
        Else
            J507.Text = String.Format("{0:###,###,###,##0}", CDec(J507.Text))
        End If

        ' This row has columns 1, 3 and 7 only, and its balance J514 starts from zero at 1777.
        J511.Text = StrConv(J511.Text, vbNarrow)
        If Decimal.TryParse(J511.Text, Nothing) = False Then
            J511.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J511
            End If
        Else
            J511.Text = String.Format("{0:###,###,##0}", CDec(J511.Text))
        End If

        ' J513 is subtracted in J514 and added into the column-3 total J573.
        J513.Text = StrConv(J513.Text, vbNarrow)
        If Decimal.TryParse(J513.Text, Nothing) = False Then
            J513.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J513
            End If
        Else
            J513.Text = String.Format("{0:###,###,###,##0}", CDec(J513.Text))
        End If

        ' J517 is subtracted in J514 and added into the column-7 total J577.
        J517.Text = StrConv(J517.Text, vbNarrow)
        If Decimal.TryParse(J517.Text, Nothing) = False Then
            J517.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J517
            End If
        Else
            J517.Text = String.Format("{0:###,###,###,##0}", CDec(J517.Text))
        End If

        ' J541 is one of the four terms of the column-1 total J571.
        J541.Text = StrConv(J541.Text, vbNarrow)
        If Decimal.TryParse(J541.Text, Nothing) = False Then
            J541.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J541
            End If
        Else
            J541.Text = String.Format("{0:###,###,##0}", CDec(J541.Text))
        End If

        J542.Text = StrConv(J542.Text, vbNarrow)
        If Decimal.TryParse(J542.Text, Nothing) = False Then
            J542.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J542
            End If
        Else
            J542.Text = String.Format("{0:###,###,###,##0}", CDec(J542.Text))
        End If

        J543.Text = StrConv(J543.Text, vbNarrow)
        If Decimal.TryParse(J543.Text, Nothing) = False Then
            J543.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J543
            End If
        Else
            J543.Text = String.Format("{0:###,###,###,##0}", CDec(J543.Text))
        End If

        J547.Text = StrConv(J547.Text, vbNarrow)
        If Decimal.TryParse(J547.Text, Nothing) = False Then
            J547.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J547
            End If
        Else
            J547.Text = String.Format("{0:###,###,###,##0}", CDec(J547.Text))
        End If

        J561.Text = StrConv(J561.Text, vbNarrow)
        If Decimal.TryParse(J561.Text, Nothing) = False Then
            J561.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J561
            End If
        Else
            J561.Text = String.Format("{0:###,###,##0}", CDec(J561.Text))
        End If

        J562.Text = StrConv(J562.Text, vbNarrow)
        If Decimal.TryParse(J562.Text, Nothing) = False Then
            J562.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J562
            End If
        Else
            J562.Text = String.Format("{0:###,###,###,##0}", CDec(J562.Text))
        End If

        J563.Text = StrConv(J563.Text, vbNarrow)
        If Decimal.TryParse(J563.Text, Nothing) = False Then
            J563.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J563
            End If
        Else
            J563.Text = String.Format("{0:###,###,###,##0}", CDec(J563.Text))
        End If

        ' Once this last block has run, every box read by the Decimal.Parse calls below holds
        ' either formatted digits or "0".
        J567.Text = StrConv(J567.Text, vbNarrow)
        If Decimal.TryParse(J567.Text, Nothing) = False Then
            J567.Text = 0
            If vbErrSet = False Then
                vbErrSet = True
                focusTx = J567
            End If
        Else
            ' This format rounds too, so "12.5" typed here becomes "13" before J564 and J577 read
            ' it, and a later check sees "13".
            J567.Text = String.Format("{0:###,###,###,##0}", CDec(J567.Text))
        End If

        ' Row balance: column 4 = column 2 − column 3 − column 7. For example, J012 1,000, J013
        ' 300 and J017 200 give J014 "500", and J012 100, J013 150 and J017 100 give "-150". Every
        ' derived line must come after all the input blocks above, because it parses field text
        ' that is only guaranteed numeric once those blocks have run.
        J014.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J012.Text) - Decimal.Parse(J013.Text)) - Decimal.Parse(J017.Text))))
        ' Same column 2 − 3 − 7 balance for this row. For example, J302 800, J303 0 and J307 300
        ' give "500".
        J304.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J302.Text) - Decimal.Parse(J303.Text)) - Decimal.Parse(J307.Text))))
        ' This row has no column-2 input, so its balance starts from Decimal.Zero and is never
        ' positive when the inputs are non-negative. For example, J023 300 and J027 200 give J024
        ' "-500".
        J024.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Zero - Decimal.Parse(J023.Text)) - Decimal.Parse(J027.Text))))
        ' This must stay above 1717, which parses J034.
        J034.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J032.Text) - Decimal.Parse(J033.Text)) - Decimal.Parse(J037.Text))))
        ' This is the balance of grouped row J126x and later one of the six terms of J054. J1262
        ' 600, J1263 100 and J1267 0 give "500".
        J1264.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J1262.Text) - Decimal.Parse(J1263.Text)) - Decimal.Parse(J1267.Text))))
        ' J1272 0, J1273 0 and J1277 40 give "-40". Negative balances are summed into J054 like
        ' positive ones.
        J1274.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J1272.Text) - Decimal.Parse(J1273.Text)) - Decimal.Parse(J1277.Text))))
        ' Format and Parse both use the current culture, so text written by the input pass, such
        ' as "1,200", reads back here as 1200. J1282 1,200, J1283 200 and J1287 0 give "1,000".
        J1284.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J1282.Text) - Decimal.Parse(J1283.Text)) - Decimal.Parse(J1287.Text))))
        ' All values are whole numbers by now, so these Decimal subtractions are exact: J1292
        ' 10,000, J1293 9,999 and J1297 1 give "0". A result beyond the Decimal range would throw
        ' OverflowException, which nothing in this method catches.
        J1294.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J1292.Text) - Decimal.Parse(J1293.Text)) - Decimal.Parse(J1297.Text))))
        ' This is the sixth grouped-row balance, and it must be written before J054 reads it a few
        ' lines below.
        J044.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J042.Text) - Decimal.Parse(J043.Text)) - Decimal.Parse(J047.Text))))
        ' The column-1 subtotal of the six grouped rows uses the shorter pattern, like every other
        ' column-1 field.
        J051.Text = String.Format("{0:###,###,##0}", (((((((Decimal.Parse(J031.Text) + Decimal.Parse(J1261.Text)) + Decimal.Parse(J1271.Text)) + Decimal.Parse(J1281.Text)) + Decimal.Parse(J1291.Text)) + Decimal.Parse(J041.Text)))))
        ' Column 2 of the six grouped rows. Each one has a column-2 input, so there is no
        ' zero-start row in this group.
        J052.Text = String.Format("{0:###,###,###,##0}", (((((((Decimal.Parse(J032.Text) + Decimal.Parse(J1262.Text)) + Decimal.Parse(J1272.Text)) + Decimal.Parse(J1282.Text)) + Decimal.Parse(J1292.Text)) + Decimal.Parse(J042.Text)))))
        ' J033 100, J1263 50 and the other four column-3 inputs at 0 give "150". This subtotal
        ' then stands for all six rows in J083.
        J053.Text = String.Format("{0:###,###,###,##0}", (((((((Decimal.Parse(J033.Text) + Decimal.Parse(J1263.Text)) + Decimal.Parse(J1273.Text)) + Decimal.Parse(J1283.Text)) + Decimal.Parse(J1293.Text)) + Decimal.Parse(J043.Text)))))
        ' This adds the six row balances that 1708–1713 have just written, so those lines must
        ' stay above it. Since each balance is column 2 − 3 − 7, J054 always equals J052 − J053 −
        ' J057. For example, balances of 500, 0, 100, 0, 0 and 400 give 1,000.
        J054.Text = String.Format("{0:###,###,###,##0}", (((((((Decimal.Parse(J034.Text) + Decimal.Parse(J1264.Text)) + Decimal.Parse(J1274.Text)) + Decimal.Parse(J1284.Text)) + Decimal.Parse(J1294.Text)) + Decimal.Parse(J044.Text)))))
        ' Column 7 of the six grouped rows. It must agree with the J0x7 terms used in their
        ' balances for J054 = J052 − J053 − J057 to hold.
        J057.Text = String.Format("{0:###,###,###,##0}", (((((((Decimal.Parse(J037.Text) + Decimal.Parse(J1267.Text)) + Decimal.Parse(J1277.Text)) + Decimal.Parse(J1287.Text)) + Decimal.Parse(J1297.Text)) + Decimal.Parse(J047.Text)))))
        ' Computed after J054 but before J084, which reads it. Moving it below 1723 would make
        ' J084 parse the previous value.
        J074.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J072.Text) - Decimal.Parse(J073.Text)) - Decimal.Parse(J077.Text))))
        ' This adds the subtotal J051, not the six grouped rows, so they are not counted twice.
        ' For example, J011 4, J021 1, J051 6 and J071 2 give 13.
        J081.Text = String.Format("{0:###,###,##0}", (((((Decimal.Parse(J011.Text) + Decimal.Parse(J021.Text)) + Decimal.Parse(J051.Text)) + Decimal.Parse(J071.Text)))))
        ' There is no J022 term, which matches the J024 balance starting from zero. Because of
        ' this, J084 stays equal to J082 − J083 − J087. Adding a column-2 amount for that row here
        ' alone would break that equality.
        J082.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J012.Text) + Decimal.Parse(J052.Text)) + Decimal.Parse(J072.Text))))
        ' Unlike J082, this includes the J02x row (J023), because that row has a column-3 input.
        J083.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J013.Text) + Decimal.Parse(J023.Text)) + Decimal.Parse(J053.Text)) + Decimal.Parse(J073.Text)))))
        ' This depends on J014, J024, J054 and J074, which are all computed above, and J074 only
        ' at 1719. For example, J082 5,000, J083 1,200 and J087 800 give J084 3,000, the same as
        ' summing the four balances.
        J084.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J014.Text) + Decimal.Parse(J024.Text)) + Decimal.Parse(J054.Text)) + Decimal.Parse(J074.Text)))))
        ' With 1721 and 1722 this gives J084 = J082 − J083 − J087. For example, with J082 5,000
        ' and J083 1,200, J087 800 gives J084 3,000.
        J087.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J017.Text) + Decimal.Parse(J027.Text)) + Decimal.Parse(J057.Text)) + Decimal.Parse(J077.Text)))))
        ' Column 2 − 3 − 7 again. J2002 2,000, J2003 500 and J2007 0 give "1,500".
        J2004.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J2002.Text) - Decimal.Parse(J2003.Text)) - Decimal.Parse(J2007.Text))))
        ' J2012 900, J2013 400 and J2017 100 give "400".
        J2014.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J2012.Text) - Decimal.Parse(J2013.Text)) - Decimal.Parse(J2017.Text))))
        ' There is no column-2 input, so the result is −(J2023 + J2027). For example, 100 and 50
        ' give "-150".
        J2024.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Zero - Decimal.Parse(J2023.Text)) - Decimal.Parse(J2027.Text))))
        ' J2052 1,000, J2053 1,000 and J2057 1 give "-1". Balances may be negative and keep a
        ' leading minus, which Decimal.Parse accepts when J2084 reads it.
        J2054.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J2052.Text) - Decimal.Parse(J2053.Text)) - Decimal.Parse(J2057.Text))))
        ' J2074 must be written before J2084 parses it. J2072 300, J2073 0 and J2077 0 give "300".
        J2074.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J2072.Text) - Decimal.Parse(J2073.Text)) - Decimal.Parse(J2077.Text))))
        ' This block has no subgroup, so its rows are added directly.
        J2081.Text = String.Format("{0:###,###,##0}", (((((Decimal.Parse(J2001.Text) + Decimal.Parse(J2021.Text)) + Decimal.Parse(J2051.Text)) + Decimal.Parse(J2071.Text)))))
        ' J2022 is left out, matching the zero start of J2024, so J2084 = J2082 − J2083 − J2087.
        J2082.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J2002.Text) + Decimal.Parse(J2052.Text)) + Decimal.Parse(J2072.Text))))
        ' The column-3 total adds J2023 from the zero-start row, because that row's column-3 value
        ' is already subtracted inside J2024. For example, J2003 500, J2023 100, J2053 0 and J2073
        ' 0 give "600".
        J2083.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J2003.Text) + Decimal.Parse(J2023.Text)) + Decimal.Parse(J2053.Text)) + Decimal.Parse(J2073.Text)))))
        ' Every balance it parses (J2004, J2014, J2024, J2054 and J2074) is written at 1725–1729,
        ' above this line.
        J2084.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J2004.Text) + Decimal.Parse(J2024.Text)) + Decimal.Parse(J2054.Text)) + Decimal.Parse(J2074.Text)))))
        ' J2007 0, J2027 50, J2057 0 and J2077 25 give "75". Together with J2082 and J2083, this
        ' keeps J2084 = J2082 − J2083 − J2087.
        J2087.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J2007.Text) + Decimal.Parse(J2027.Text)) + Decimal.Parse(J2057.Text)) + Decimal.Parse(J2077.Text)))))
        ' J312 700, J313 200 and J317 100 give "400", the first term of J394.
        J314.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J312.Text) - Decimal.Parse(J313.Text)) - Decimal.Parse(J317.Text))))
        J324.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J322.Text) - Decimal.Parse(J323.Text)) - Decimal.Parse(J327.Text))))
        ' −(J333 + J337). For example, 40 and 60 give "-100".
        J334.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Zero - Decimal.Parse(J333.Text)) - Decimal.Parse(J337.Text))))
        ' J362 600, J363 600 and J367 0 give "0". The result is written even when it is zero, so
        ' J394 always has text to parse.
        J364.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J362.Text) - Decimal.Parse(J363.Text)) - Decimal.Parse(J367.Text))))
        ' J382 5,000, J383 1,000 and J387 500 give "3,500".
        J384.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J382.Text) - Decimal.Parse(J383.Text)) - Decimal.Parse(J387.Text))))
        ' This includes J331 even though that row has no column 2. Column 1 totals always take
        ' every row.
        J391.Text = String.Format("{0:###,###,##0}", (((((Decimal.Parse(J311.Text) + Decimal.Parse(J331.Text)) + Decimal.Parse(J361.Text)) + Decimal.Parse(J381.Text)))))
        ' J32x is not in this total, and J33x has no column 2. Only J312, J362 and J382 are summed
        ' here.
        J392.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J312.Text) + Decimal.Parse(J362.Text)) + Decimal.Parse(J382.Text))))
        ' This includes J333 but not J323, in the same way that 1741 leaves out J322.
        J393.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J313.Text) + Decimal.Parse(J333.Text)) + Decimal.Parse(J363.Text)) + Decimal.Parse(J383.Text)))))
        ' This adds J314, J334, J364 and J384, all written at 1735–1739. J324 is not part of it.
        J394.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J314.Text) + Decimal.Parse(J334.Text)) + Decimal.Parse(J364.Text)) + Decimal.Parse(J384.Text)))))
        ' This includes J337 but not J327, mirroring 1742.
        J397.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J317.Text) + Decimal.Parse(J337.Text)) + Decimal.Parse(J367.Text)) + Decimal.Parse(J387.Text)))))
        ' J3002 3,000, J3003 1,000 and J3007 500 give "1,500".
        J3004.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J3002.Text) - Decimal.Parse(J3003.Text)) - Decimal.Parse(J3007.Text))))
        ' J3012 400, J3013 400 and J3017 100 give "-100".
        J3014.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J3012.Text) - Decimal.Parse(J3013.Text)) - Decimal.Parse(J3017.Text))))
        ' Zero-start balance for J302x. For example, J3023 0 and J3027 250 give "-250".
        J3024.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Zero - Decimal.Parse(J3023.Text)) - Decimal.Parse(J3027.Text))))
        ' J3052 250, J3053 0 and J3057 250 give "0".
        J3054.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J3052.Text) - Decimal.Parse(J3053.Text)) - Decimal.Parse(J3057.Text))))
        ' J3074 is the last balance J3084 reads. J3072 900, J3073 100 and J3077 50 give "750".
        J3074.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J3072.Text) - Decimal.Parse(J3073.Text)) - Decimal.Parse(J3077.Text))))
        ' This is a column-1 total written with the shorter pattern: J3001 100, J3021 0, J3051 200
        ' and J3071 300 give "600".
        J3081.Text = String.Format("{0:###,###,##0}", (((((Decimal.Parse(J3001.Text) + Decimal.Parse(J3021.Text)) + Decimal.Parse(J3051.Text)) + Decimal.Parse(J3071.Text)))))
        ' J3022 is left out, matching 1747, so J3084 = J3082 − J3083 − J3087.
        J3082.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J3002.Text) + Decimal.Parse(J3052.Text)) + Decimal.Parse(J3072.Text))))
        ' J3003 1,000, J3023 0, J3053 0 and J3073 100 give "1,100".
        J3083.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J3003.Text) + Decimal.Parse(J3023.Text)) + Decimal.Parse(J3053.Text)) + Decimal.Parse(J3073.Text)))))
        ' J3004 1,500, J3024 -250, J3054 0 and J3074 750 give "2,000". A negative balance simply
        ' reduces the sum.
        J3084.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J3004.Text) + Decimal.Parse(J3024.Text)) + Decimal.Parse(J3054.Text)) + Decimal.Parse(J3074.Text)))))
        ' J3007 500, J3027 250, J3057 250 and J3077 50 give "1,050". With J3082 at 3,000 + 250 +
        ' 900 = 4,150 and J3083 at 1,100, J3082 − J3083 − J3087 is also 2,000, matching J3084.
        J3087.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J3007.Text) + Decimal.Parse(J3027.Text)) + Decimal.Parse(J3057.Text)) + Decimal.Parse(J3077.Text)))))
        ' J402 2,000, J403 500 and J407 0 give "1,500".
        J404.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J402.Text) - Decimal.Parse(J403.Text)) - Decimal.Parse(J407.Text))))
        ' J412 100, J413 0 and J417 0 give "100".
        J414.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J412.Text) - Decimal.Parse(J413.Text)) - Decimal.Parse(J417.Text))))
        ' −(J423 + J427). For example, 300 and 0 give "-300".
        J424.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Zero - Decimal.Parse(J423.Text)) - Decimal.Parse(J427.Text))))
        ' J452 300, J453 100 and J457 100 give "100".
        J454.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J452.Text) - Decimal.Parse(J453.Text)) - Decimal.Parse(J457.Text))))
        ' J472 0, J473 0 and J477 20 give "-20".
        J474.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J472.Text) - Decimal.Parse(J473.Text)) - Decimal.Parse(J477.Text))))
        ' This column-1 total for the J40x block is written with the shorter pattern, like every
        ' column-1 field.
        J481.Text = String.Format("{0:###,###,##0}", (((((Decimal.Parse(J401.Text) + Decimal.Parse(J421.Text)) + Decimal.Parse(J451.Text)) + Decimal.Parse(J471.Text)))))
        ' J422 is left out, matching 1757, so J484 = J482 − J483 − J487.
        J482.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J402.Text) + Decimal.Parse(J452.Text)) + Decimal.Parse(J472.Text))))
        ' J403 500, J423 300, J453 100 and J473 0 give "900". J423 appears here as well as in
        ' J424.
        J483.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J403.Text) + Decimal.Parse(J423.Text)) + Decimal.Parse(J453.Text)) + Decimal.Parse(J473.Text)))))
        ' J404, J424, J454 and J474 are all computed at 1755–1759, above this line.
        J484.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J404.Text) + Decimal.Parse(J424.Text)) + Decimal.Parse(J454.Text)) + Decimal.Parse(J474.Text)))))
        ' J407 0, J427 0, J457 100 and J477 20 give "120". With J482 at 2,300 and J483 at 900,
        ' 2,300 − 900 − 120 = 1,280, the same as J484 from 1,500, -300, 100 and -20.
        J487.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J407.Text) + Decimal.Parse(J427.Text)) + Decimal.Parse(J457.Text)) + Decimal.Parse(J477.Text)))))
        ' J1002 500, J1003 100 and J1007 100 give "300".
        J1004.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J1002.Text) - Decimal.Parse(J1003.Text)) - Decimal.Parse(J1007.Text))))
        ' J1012 50, J1013 20 and J1017 0 give "30".
        J1014.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J1012.Text) - Decimal.Parse(J1013.Text)) - Decimal.Parse(J1017.Text))))
        ' Zero-start balance. J1023 10 and J1027 5 give "-15".
        J1024.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Zero - Decimal.Parse(J1023.Text)) - Decimal.Parse(J1027.Text))))
        ' J1052 1,000, J1053 0 and J1057 0 give "1,000".
        J1054.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J1052.Text) - Decimal.Parse(J1053.Text)) - Decimal.Parse(J1057.Text))))
        ' J1072 200, J1073 50 and J1077 0 give "150".
        J1074.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J1072.Text) - Decimal.Parse(J1073.Text)) - Decimal.Parse(J1077.Text))))
        ' This column-1 total is written with the shorter pattern. It parses J1001, J1021, J1051
        ' and J1071, all formatted by the input pass.
        J1081.Text = String.Format("{0:###,###,##0}", (((((Decimal.Parse(J1001.Text) + Decimal.Parse(J1021.Text)) + Decimal.Parse(J1051.Text)) + Decimal.Parse(J1071.Text)))))
        ' J1022 is left out, matching 1767, so J1084 = J1082 − J1083 − J1087.
        J1082.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J1002.Text) + Decimal.Parse(J1052.Text)) + Decimal.Parse(J1072.Text))))
        ' J1003 100, J1023 10, J1053 0 and J1073 50 give "160".
        J1083.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J1003.Text) + Decimal.Parse(J1023.Text)) + Decimal.Parse(J1053.Text)) + Decimal.Parse(J1073.Text)))))
        ' J1004 300, J1024 -15, J1054 1,000 and J1074 150 give "1,435".
        J1084.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J1004.Text) + Decimal.Parse(J1024.Text)) + Decimal.Parse(J1054.Text)) + Decimal.Parse(J1074.Text)))))
        ' J1007 100, J1027 5, J1057 0 and J1077 0 give "105". With J1082 at 1,700 and J1083 at
        ' 160, this matches J1084 at 1,435.
        J1087.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J1007.Text) + Decimal.Parse(J1027.Text)) + Decimal.Parse(J1057.Text)) + Decimal.Parse(J1077.Text)))))
        ' J492 2,000, J493 600 and J497 400 give "1,000".
        J494.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J492.Text) - Decimal.Parse(J493.Text)) - Decimal.Parse(J497.Text))))
        ' J502 0, J503 10 and J507 0 give "-10".
        J504.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J502.Text) - Decimal.Parse(J503.Text)) - Decimal.Parse(J507.Text))))
        ' −(J513 + J517). For example, 70 and 30 give "-100".
        J514.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Zero - Decimal.Parse(J513.Text)) - Decimal.Parse(J517.Text))))
        ' J542 800, J543 300 and J547 0 give "500".
        J544.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J542.Text) - Decimal.Parse(J543.Text)) - Decimal.Parse(J547.Text))))
        ' J562 100, J563 0 and J567 0 give "100".
        J564.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J562.Text) - Decimal.Parse(J563.Text)) - Decimal.Parse(J567.Text))))
        ' Column 1 totals include the zero-start row J511 like any other row.
        J571.Text = String.Format("{0:###,###,##0}", (((((Decimal.Parse(J491.Text) + Decimal.Parse(J511.Text)) + Decimal.Parse(J541.Text)) + Decimal.Parse(J561.Text)))))
        ' J512 is left out, matching 1777, so J574 = J572 − J573 − J577.
        J572.Text = String.Format("{0:###,###,###,##0}", (((Decimal.Parse(J492.Text) + Decimal.Parse(J542.Text)) + Decimal.Parse(J562.Text))))
        ' J493 600, J513 70, J543 300 and J563 0 give "970".
        J573.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J493.Text) + Decimal.Parse(J513.Text)) + Decimal.Parse(J543.Text)) + Decimal.Parse(J563.Text)))))
        ' The four balances it parses come from 1775–1779. A new row in this block needs its
        ' balance line added there before this line.
        J574.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J494.Text) + Decimal.Parse(J514.Text)) + Decimal.Parse(J544.Text)) + Decimal.Parse(J564.Text)))))
        ' J497 400, J517 30, J547 0 and J567 0 give "430". With J572 at 2,900 and J573 at 970,
        ' J572 − J573 − J577 is 1,500, the same as J574 from J494 1,000, J514 -100, J544 500 and
        ' J564 100.
        J577.Text = String.Format("{0:###,###,###,##0}", (((((Decimal.Parse(J497.Text) + Decimal.Parse(J517.Text)) + Decimal.Parse(J547.Text)) + Decimal.Parse(J567.Text)))))
        ' One message is shown however many fields failed. By this point every failed field
        ' already reads 0 and the totals include it as 0.
        If vbErrSet = True Then
            ' This runs only when at least one box failed, and only after every total is written,
            ' so the page already shows the zeroed boxes and totals that include them. The
            ' arguments are fixed strings, so the message does not name the failing field.
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' focusTx holds the first failing box in check order, and it cannot be Nothing here
            ' because it was set together with vbErrSet.
            focusTx.Focus()
            ' False means at least one field was replaced by 0 during this call.
            Gamen_Check = False
        Else
            '正常 
            Gamen_Check = True
        End If


    End Function

End Class
