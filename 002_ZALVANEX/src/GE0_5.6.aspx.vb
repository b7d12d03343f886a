' Drives an entry page of amount fields. On register it normalizes every input box, recomputes the
' subtotals and three percentage ratios from the rewritten text, and only then calls Data_Update,
' so Gamen_Check must always come first. After a successful save the register handler clears
' 戻るボタン.OnClientClick, and the back handler reads that empty value as its only sign that this page
' registered data. On back, a registered page is passed to GanClass and logged. A cancelled page
' may delete the GETUE0 row and is logged as a cancel. Both paths then redirect to the menu.
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Web.UI.WebControls
Imports System.Web.UI

Partial Public Class GE0画5
    Inherits System.Web.UI.Page

#Region "Gamen_Check"
    ''' <summary>
    ''' Normalizes every numeric input in place, recomputes all derived totals and the three ratios,
    ''' and returns False when any input failed. The derived fields are rewritten even when it
    ''' returns False, so the page always shows consistent figures.
    ''' </summary>
    Private Function Gamen_Check() As Boolean
        ' True means at least one field failed. Once set it is never reset, and it is only set
        ' together with FocusItem.
        Dim No_Err As Boolean = False 'ｴﾗｰ検出Flag
        ' Stays Nothing only while No_Err is False, so the Focus call at the end always has a
        ' control.
        Dim FocusItem As Control = Nothing '最初にエラーだったコントロールを格納

        ' StrConv Narrow turns full-width digits, commas and signs into half-width ones so
        ' the check accepts them. Example: full-width 1234567 becomes "1234567", then "1,234,567".
        E04.Text = StrConv(E04.Text, VbStrConv.Narrow)
        ' The check accepts text that already has thousands separators, so a field formatted on an
        ' earlier postback passes again unchanged.
        If Decimal.TryParse(E04.Text, Nothing) = False Then
            ' A failed field is forced to "0" so the Decimal.Parse calls in the totals below never
            ' see its bad text. The user's entry is lost and the field shows 0.
            E04.Text = 0
            ' Only the first failing field is recorded. The order of these blocks therefore
            ' decides which field gets focus.
            If No_Err = False Then
                No_Err = True
                ' E04 is the first block, so when E04 fails it always gets focus, whatever other
                ' fields fail after it.
                FocusItem = E04
            End If
        Else
            ' The format keeps at least one digit, groups thousands and drops the fraction by
            ' rounding. Example: 1234567.6 shows as "1,234,568". The totals below parse this
            ' rounded text, so fractions never reach them.
            E04.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E04.Text, NumberStyles.Any))
        End If

        ' Every block below follows the same rule: narrow, then test, then either 0 plus a
        ' first-error mark or reformat. Keep a new field's block in the order its focus priority
        ' should take.
        E08.Text = StrConv(E08.Text, VbStrConv.Narrow)
        ' Decimal.TryParse uses the Number style and the current culture. Blank or whitespace-only
        ' text fails, so an empty box counts as an error and becomes 0. "-500" and "1,234.5" pass.
        ' Passing Nothing as the second argument throws away the parsed value, which is why the
        ' Else branch parses again. E04 and E08 are validated here, but no total or ratio in this
        ' method reads them.
        If Decimal.TryParse(E08.Text, Nothing) = False Then
            E08.Text = 0
            If No_Err = False Then
                No_Err = True
                ' E08 gets focus only when E04 parsed and E08 did not.
                FocusItem = E08
            End If
        Else
            ' NumberStyles.Any accepts more than the style TryParse used above, so any text that
            ' passed the check also parses here. The custom format rounds midpoints away from
            ' zero. Examples: 2.5 becomes "3", 1234.49 becomes "1,234", and -1234567 keeps its
            ' sign as "-1,234,567".
            E08.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E08.Text, NumberStyles.Any))
        End If

        ' E12 and E16 are read only by the E20 sum below.
        E12.Text = StrConv(E12.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E12.Text, Nothing) = False Then
            E12.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E12
            End If
        Else
            E12.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E12.Text, NumberStyles.Any))
        End If

        E16.Text = StrConv(E16.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E16.Text, Nothing) = False Then
            E16.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E16
            End If
        Else
            E16.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E16.Text, NumberStyles.Any))
        End If

        ' E162 feeds nothing but its copy E165, so E165 receives the value already rounded.
        E162.Text = StrConv(E162.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E162.Text, Nothing) = False Then
            E162.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E162
            End If
        Else
            E162.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E162.Text, NumberStyles.Any))
        End If

        ' E156, E27, E28 and E29 are the four addends of E30. None of them enter the E42, E44, E47
        ' chain.
        E156.Text = StrConv(E156.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E156.Text, Nothing) = False Then
            E156.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E156
            End If
        Else
            E156.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E156.Text, NumberStyles.Any))
        End If

        ' E40 and E41 start the chain E42, then E44, then E47, so a change in E40 moves all three
        ' totals. Example: E40 100, E41 20, E43 3, E136 0, E177 0, E45 5 and E46 0 give E42 120,
        ' E44 123 and E47 128.
        E40.Text = StrConv(E40.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E40.Text, Nothing) = False Then
            E40.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E40
            End If
        Else
            E40.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E40.Text, NumberStyles.Any))
        End If

        E27.Text = StrConv(E27.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E27.Text, Nothing) = False Then
            E27.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E27
            End If
        Else
            E27.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E27.Text, NumberStyles.Any))
        End If

        ' E41 is added only in E42, but through that total it also reaches E44 and E47.
        E41.Text = StrConv(E41.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E41.Text, Nothing) = False Then
            E41.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E41
            End If
        Else
            E41.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E41.Text, NumberStyles.Any))
        End If

        E28.Text = StrConv(E28.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E28.Text, Nothing) = False Then
            E28.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E28
            End If
        Else
            E28.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E28.Text, NumberStyles.Any))
        End If

        E29.Text = StrConv(E29.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E29.Text, Nothing) = False Then
            E29.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E29
            End If
        Else
            E29.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E29.Text, NumberStyles.Any))
        End If

        E43.Text = StrConv(E43.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E43.Text, Nothing) = False Then
            E43.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E43
            End If
        Else
            E43.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E43.Text, NumberStyles.Any))
        End If

        ' E177 is checked after E43, but E43, E136 and E177 are all addends of E44.
        E177.Text = StrConv(E177.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E177.Text, Nothing) = False Then
            E177.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E177
            End If
        Else
            E177.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E177.Text, NumberStyles.Any))
        End If

        E136.Text = StrConv(E136.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E136.Text, Nothing) = False Then
            E136.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E136
            End If
        Else
            E136.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E136.Text, NumberStyles.Any))
        End If

        ' E45 and E46 are added only at the E47 step, on top of E44.
        E45.Text = StrConv(E45.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E45.Text, Nothing) = False Then
            E45.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E45
            End If
        Else
            E45.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E45.Text, NumberStyles.Any))
        End If

        E46.Text = StrConv(E46.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E46.Text, Nothing) = False Then
            E46.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E46
            End If
        Else
            E46.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E46.Text, NumberStyles.Any))
        End If

        ' E48 is read three times below: as the first term of E52, as an addend of E60, and in
        ' ratio 1's denominator E48 - E137. All three read the rounded text written here.
        E48.Text = StrConv(E48.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E48.Text, Nothing) = False Then
            E48.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E48
            End If
        Else
            E48.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E48.Text, NumberStyles.Any))
        End If

        ' E49 is subtracted in E52, summed into E61, and is the numerator of ratio 1.
        E49.Text = StrConv(E49.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E49.Text, Nothing) = False Then
            E49.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E49
            End If
        Else
            E49.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E49.Text, NumberStyles.Any))
        End If

        ' E50 reaches only E62, together with E56.
        E50.Text = StrConv(E50.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E50.Text, Nothing) = False Then
            E50.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E50
            End If
        Else
            E50.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E50.Text, NumberStyles.Any))
        End If

        ' E51 is subtracted in E52 and summed into E63.
        E51.Text = StrConv(E51.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E51.Text, Nothing) = False Then
            E51.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E51
            End If
        Else
            E51.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E51.Text, NumberStyles.Any))
        End If

        ' E137 is not part of E52. It lowers ratio 1's denominator directly, and ratio 3's through
        ' E139. When E137 equals E48, ratio 1 is forced to 0.
        E137.Text = StrConv(E137.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E137.Text, Nothing) = False Then
            E137.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E137
            End If
        Else
            E137.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E137.Text, NumberStyles.Any))
        End If

        ' E54 through E57 mirror E48 through E51 for the second group, and E138 mirrors E137. E54
        ' - E138 is ratio 2's denominator.
        E54.Text = StrConv(E54.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E54.Text, Nothing) = False Then
            E54.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E54
            End If
        Else
            E54.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E54.Text, NumberStyles.Any))
        End If

        E55.Text = StrConv(E55.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E55.Text, Nothing) = False Then
            E55.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E55
            End If
        Else
            E55.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E55.Text, NumberStyles.Any))
        End If

        E56.Text = StrConv(E56.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E56.Text, Nothing) = False Then
            E56.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E56
            End If
        Else
            E56.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E56.Text, NumberStyles.Any))
        End If

        E57.Text = StrConv(E57.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E57.Text, Nothing) = False Then
            E57.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E57
            End If
        Else
            E57.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E57.Text, NumberStyles.Any))
        End If

        E138.Text = StrConv(E138.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E138.Text, Nothing) = False Then
            E138.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E138
            End If
        Else
            E138.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E138.Text, NumberStyles.Any))
        End If

        ' The blocks from E66 through E143 form seven groups of four inputs. Each group feeds one
        ' total of the form first - second + third + fourth below. Focus priority among them
        ' follows the group order E66, E71, E76, E81, E86, E178, E140.
        E66.Text = StrConv(E66.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E66.Text, Nothing) = False Then
            E66.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E66
            End If
        Else
            E66.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E66.Text, NumberStyles.Any))
        End If

        E67.Text = StrConv(E67.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E67.Text, Nothing) = False Then
            E67.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E67
            End If
        Else
            E67.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E67.Text, NumberStyles.Any))
        End If

        E68.Text = StrConv(E68.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E68.Text, Nothing) = False Then
            E68.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E68
            End If
        Else
            E68.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E68.Text, NumberStyles.Any))
        End If

        E69.Text = StrConv(E69.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E69.Text, Nothing) = False Then
            E69.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E69
            End If
        Else
            E69.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E69.Text, NumberStyles.Any))
        End If

        E71.Text = StrConv(E71.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E71.Text, Nothing) = False Then
            E71.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E71
            End If
        Else
            E71.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E71.Text, NumberStyles.Any))
        End If

        E72.Text = StrConv(E72.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E72.Text, Nothing) = False Then
            E72.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E72
            End If
        Else
            E72.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E72.Text, NumberStyles.Any))
        End If

        E73.Text = StrConv(E73.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E73.Text, Nothing) = False Then
            E73.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E73
            End If
        Else
            E73.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E73.Text, NumberStyles.Any))
        End If

        E74.Text = StrConv(E74.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E74.Text, Nothing) = False Then
            E74.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E74
            End If
        Else
            E74.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E74.Text, NumberStyles.Any))
        End If

        E76.Text = StrConv(E76.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E76.Text, Nothing) = False Then
            E76.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E76
            End If
        Else
            E76.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E76.Text, NumberStyles.Any))
        End If

        E77.Text = StrConv(E77.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E77.Text, Nothing) = False Then
            E77.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E77
            End If
        Else
            E77.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E77.Text, NumberStyles.Any))
        End If

        E78.Text = StrConv(E78.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E78.Text, Nothing) = False Then
            E78.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E78
            End If
        Else
            E78.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E78.Text, NumberStyles.Any))
        End If

        E79.Text = StrConv(E79.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E79.Text, Nothing) = False Then
            E79.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E79
            End If
        Else
            E79.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E79.Text, NumberStyles.Any))
        End If

        E81.Text = StrConv(E81.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E81.Text, Nothing) = False Then
            E81.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E81
            End If
        Else
            E81.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E81.Text, NumberStyles.Any))
        End If

        E82.Text = StrConv(E82.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E82.Text, Nothing) = False Then
            E82.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E82
            End If
        Else
            E82.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E82.Text, NumberStyles.Any))
        End If

        E83.Text = StrConv(E83.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E83.Text, Nothing) = False Then
            E83.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E83
            End If
        Else
            E83.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E83.Text, NumberStyles.Any))
        End If

        E84.Text = StrConv(E84.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E84.Text, Nothing) = False Then
            E84.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E84
            End If
        Else
            E84.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E84.Text, NumberStyles.Any))
        End If

        E86.Text = StrConv(E86.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E86.Text, Nothing) = False Then
            E86.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E86
            End If
        Else
            E86.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E86.Text, NumberStyles.Any))
        End If

        E87.Text = StrConv(E87.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E87.Text, Nothing) = False Then
            E87.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E87
            End If
        Else
            E87.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E87.Text, NumberStyles.Any))
        End If

        E88.Text = StrConv(E88.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E88.Text, Nothing) = False Then
            E88.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E88
            End If
        Else
            E88.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E88.Text, NumberStyles.Any))
        End If

        E89.Text = StrConv(E89.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E89.Text, Nothing) = False Then
            E89.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E89
            End If
        Else
            E89.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E89.Text, NumberStyles.Any))
        End If

        E178.Text = StrConv(E178.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E178.Text, Nothing) = False Then
            E178.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E178
            End If
        Else
            E178.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E178.Text, NumberStyles.Any))
        End If

        E179.Text = StrConv(E179.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E179.Text, Nothing) = False Then
            E179.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E179
            End If
        Else
            E179.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E179.Text, NumberStyles.Any))
        End If

        E180.Text = StrConv(E180.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E180.Text, Nothing) = False Then
            E180.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E180
            End If
        Else
            E180.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E180.Text, NumberStyles.Any))
        End If

        E181.Text = StrConv(E181.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E181.Text, Nothing) = False Then
            E181.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E181
            End If
        Else
            E181.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E181.Text, NumberStyles.Any))
        End If

        E140.Text = StrConv(E140.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E140.Text, Nothing) = False Then
            E140.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E140
            End If
        Else
            E140.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E140.Text, NumberStyles.Any))
        End If

        E141.Text = StrConv(E141.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E141.Text, Nothing) = False Then
            E141.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E141
            End If
        Else
            E141.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E141.Text, NumberStyles.Any))
        End If

        E142.Text = StrConv(E142.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E142.Text, Nothing) = False Then
            E142.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E142
            End If
        Else
            E142.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E142.Text, NumberStyles.Any))
        End If

        E143.Text = StrConv(E143.Text, VbStrConv.Narrow)
        If Decimal.TryParse(E143.Text, Nothing) = False Then
            E143.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = E143
            End If
        Else
            E143.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E143.Text, NumberStyles.Any))
        End If

        ' The YB fields are validated and formatted like the others, but none of the totals or
        ' ratios below read them.
        YB9_1.Text = StrConv(YB9_1.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB9_1.Text, Nothing) = False Then
            YB9_1.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = YB9_1
            End If
        Else
            YB9_1.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(YB9_1.Text, NumberStyles.Any))
        End If

        YB9_2.Text = StrConv(YB9_2.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB9_2.Text, Nothing) = False Then
            YB9_2.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = YB9_2
            End If
        Else
            YB9_2.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(YB9_2.Text, NumberStyles.Any))
        End If

        YB10_1.Text = StrConv(YB10_1.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB10_1.Text, Nothing) = False Then
            YB10_1.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = YB10_1
            End If
        Else
            YB10_1.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(YB10_1.Text, NumberStyles.Any))
        End If

        YB10_2.Text = StrConv(YB10_2.Text, VbStrConv.Narrow)
        If Decimal.TryParse(YB10_2.Text, Nothing) = False Then
            YB10_2.Text = 0
            If No_Err = False Then
                No_Err = True
                FocusItem = YB10_2
            End If
        Else
            YB10_2.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(YB10_2.Text, NumberStyles.Any))
        End If

        ' The totals parse the field texts just rewritten above. Each is either "0" or formatted
        ' with the current culture's group separator, and Decimal.Parse reads that separator back.
        ' Because inputs were rounded first, entering 10.4 in both E12 and E16 gives "10" + "10" =
        ' "20", not 21.
        E20.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(E12.Text), Decimal.Parse(E16.Text)))
        ' E165 is only a reformatted copy of E162.
        E165.Text = String.Format("{0:###,###,###,##0}", Decimal.Parse(E162.Text))
        ' E42 must be computed before E44 because E44 parses it.
        E42.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(E40.Text), Decimal.Parse(E41.Text)))
        ' E30 = E156 + E27 + E28 + E29.
        E30.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(E156.Text), Decimal.Parse(E27.Text)), Decimal.Parse(E28.Text)), Decimal.Parse(E29.Text)))
        ' This depends on the E42 value from the line above. E44 = E42 + E43 + E136 + E177.
        E44.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(E42.Text), Decimal.Parse(E43.Text)), Decimal.Parse(E136.Text)), Decimal.Parse(E177.Text)))
        ' This depends on E44. E47 = E44 + E45 + E46.
        E47.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Parse(E44.Text), Decimal.Parse(E45.Text)), Decimal.Parse(E46.Text)))
        ' E52 = E48 - E49 - E51. E50 is not part of this difference and appears only in E62.
        E52.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(E48.Text), Decimal.Parse(E49.Text)), Decimal.Parse(E51.Text)))
        ' This line mirrors E52 for the second group: E58 = E54 - E55 - E57.
        E58.Text = String.Format("{0:###,###,###,##0}", Decimal.Subtract(Decimal.Subtract(Decimal.Parse(E54.Text), Decimal.Parse(E55.Text)), Decimal.Parse(E57.Text)))
        ' E60 and E61 feed the denominator and numerator of ratio 3, so they must stay above the
        ' ratio lines.
        E60.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(E48.Text), Decimal.Parse(E54.Text)))
        ' E61 = E49 + E55 is the numerator of ratio 3. E62 and E63 below are read by nothing else
        ' in this method.
        E61.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(E49.Text), Decimal.Parse(E55.Text)))
        E62.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(E50.Text), Decimal.Parse(E56.Text)))
        E63.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(E51.Text), Decimal.Parse(E57.Text)))
        ' This depends on E52 and E58 computed above.
        E64.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(E52.Text), Decimal.Parse(E58.Text)))
        ' E139 = E137 + E138. It is subtracted in the ratio 3 denominator.
        E139.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Parse(E137.Text), Decimal.Parse(E138.Text)))
        ' Each of these lines follows the pattern first - second + third + fourth. Example: 100 -
        ' 30 + 5 + 2 = 77.
        E70.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(E66.Text), Decimal.Parse(E67.Text)), Decimal.Parse(E68.Text)), Decimal.Parse(E69.Text)))
        E75.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(E71.Text), Decimal.Parse(E72.Text)), Decimal.Parse(E73.Text)), Decimal.Parse(E74.Text)))
        E80.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(E76.Text), Decimal.Parse(E77.Text)), Decimal.Parse(E78.Text)), Decimal.Parse(E79.Text)))
        E85.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(E81.Text), Decimal.Parse(E82.Text)), Decimal.Parse(E83.Text)), Decimal.Parse(E84.Text)))
        E90.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(E86.Text), Decimal.Parse(E87.Text)), Decimal.Parse(E88.Text)), Decimal.Parse(E89.Text)))
        E182.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(E178.Text), Decimal.Parse(E179.Text)), Decimal.Parse(E180.Text)), Decimal.Parse(E181.Text)))
        ' E144 is the last total. The ratio lines read none of E70 through E144, and each of these
        ' seven lines reads only input boxes, so their order among themselves does not affect the
        ' results.
        E144.Text = String.Format("{0:###,###,###,##0}", Decimal.Add(Decimal.Add(Decimal.Subtract(Decimal.Parse(E140.Text), Decimal.Parse(E141.Text)), Decimal.Parse(E142.Text)), Decimal.Parse(E143.Text)))

        'Excel用　率を文字型で出力
        E率1.Text = String.Format("{0:##0.00}", IIf((Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999), 0, IIf((Val(E48.Text.Replace(",", "")) - Val(E137.Text.Replace(",", "")) = 0), 0, IIf(((Val(E49.Text.Replace(",", "")) / (Val(E48.Text.Replace(",", "")) - Val(E137.Text.Replace(",", ""))) * 100).ToString("000000000000.00") > 999.99), 999.99, (Val(E49.Text.Replace(",", "")) / (Val(E48.Text.Replace(",", "")) - Val(E137.Text.Replace(",", ""))) * 100)))))
        ' Ratio 1 above is E49 / (E48 - E137) * 100, formatted with two decimals. It is 0 when HCD
        ' is 0, 888 or 999, and 0 when the denominator is 0. Commas are stripped before Val
        ' because Val stops reading at the first comma: "1,234" would read as 1. Example: E49 250,
        ' E48 1,200, E137 200 gives 25 and "25.00". IIf evaluates all of its arguments, so the
        ' quotient is computed even when a guard selects 0. Only the selected value is kept. The
        ' first cap only checks values above 999.99. This second check uses the absolute value, so
        ' a result of -1234.50 also becomes "999.99" and loses its sign.
        E率1.Text = IIf((Math.Abs(Val(E率1.Text)) > 999.99), "999.99", E率1.Text)
        ' Example for ratio 2: E55 350, E54 1,000 and E138 400 give 350 / 600 * 100 = 58.33...,
        ' shown as "58.33". When E54 equals E138, the inner guard returns 0 and the text is
        ' "0.00". The middle test compares the zero-padded text with 999.99. With Option Strict
        ' off, VB converts that text to a number, so the test is numeric and 1200 becomes 999.99.
        E率2.Text = String.Format("{0:##0.00}", IIf((Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999), 0, IIf((Val(E54.Text.Replace(",", "")) - Val(E138.Text.Replace(",", "")) = 0), 0, IIf(((Val(E55.Text.Replace(",", "")) / (Val(E54.Text.Replace(",", "")) - Val(E138.Text.Replace(",", ""))) * 100).ToString("000000000000.00") > 999.99), 999.99, (Val(E55.Text.Replace(",", "")) / (Val(E54.Text.Replace(",", "")) - Val(E138.Text.Replace(",", ""))) * 100)))))
        ' Ratio 2 uses the same rules as ratio 1: E55 / (E54 - E138) * 100.
        E率2.Text = IIf((Math.Abs(Val(E率2.Text)) > 999.99), "999.99", E率2.Text)
        ' Ratio 3 pools both groups: E61 / (E60 - E139) * 100. With the ratio 1 and ratio 2
        ' examples (E49 250, E48 1,200, E137 200; E55 350, E54 1,000, E138 400), it gives 600 /
        ' (2,200 - 600) * 100 = 37.5, shown as "37.50". That is not the average of 25.00 and
        ' 58.33. Each ratio repeats the HCD test, so an HCD of 888 gives "0.00" for all three.
        E率3.Text = String.Format("{0:##0.00}", IIf((Val(HCD.Text.Replace(",", "")) = 0 Or Val(HCD.Text.Replace(",", "")) = 888 Or Val(HCD.Text.Replace(",", "")) = 999), 0, IIf((Val(E60.Text.Replace(",", "")) - Val(E139.Text.Replace(",", "")) = 0), 0, IIf(((Val(E61.Text.Replace(",", "")) / (Val(E60.Text.Replace(",", "")) - Val(E139.Text.Replace(",", ""))) * 100).ToString("000000000000.00") > 999.99), 999.99, (Val(E61.Text.Replace(",", "")) / (Val(E60.Text.Replace(",", "")) - Val(E139.Text.Replace(",", ""))) * 100)))))
        ' Ratio 3 uses the same rules: E61 / (E60 - E139) * 100. All three operands are totals
        ' computed above, so this must run after them.
        E率3.Text = IIf((Math.Abs(Val(E率3.Text)) > 999.99), "999.99", E率3.Text)

        備考１01.Text = cm.StrCut(備考１01.Text, 備考１01.MaxLength)
        備考１02.Text = cm.StrCut(備考１02.Text, 備考１02.MaxLength)
        備考１03.Text = cm.StrCut(備考１03.Text, 備考１03.MaxLength)

        ' All fields have already been normalized at this point, so failed fields show 0 while the
        ' warning is displayed.
        If No_Err = True Then
            JMsgBox("データチェック", "入力内容を確認して下さい。")
            ' FocusItem is always set here, because it is assigned whenever No_Err becomes True.
            FocusItem.Focus()
            ' Returning False stops 登録ボタン_Click before Data_Update is called. The failed boxes now
            ' hold "0", which passes the check, so pressing register again without edits goes
            ' through with those fields as 0.
            Gamen_Check = False
        Else
            ' This is reached only when every checked field parsed. A single blank box anywhere
            ' leads to the False branch instead.
            Gamen_Check = True
        End If
    End Function
#End Region

    ''' <summary>
    ''' This handler calls Data_Check alone. It neither runs Gamen_Check nor clears
    ''' 戻るボタン.OnClientClick, so a check never counts as a registration for the back button.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(sender As Object, e As EventArgs) Handles ﾁｪｯｸボタン.Click
        Call Data_Check()
    End Sub

    ''' <summary>
    ''' Gamen_Check runs first, so the boxes and totals are rewritten before Data_Update is called.
    ''' A False from either step ends the handler with nothing marked as registered.
    ''' </summary>
    Protected Sub 登録ボタン_Click(sender As Object, e As EventArgs) Handles 登録ボタン.Click
        If Gamen_Check() = False Then
            Exit Sub
        End If
        If Data_Update() = False Then
            Exit Sub
        End If
        戻るボタン.OnClientClick = ""
        ' The confirmation and the focus move happen only after Data_Update returned True.
        Call JMsgBox("データ登録", "入力したデータを登録しました。")
        戻るボタン.Focus()
    End Sub

    ''' <summary>
    ''' The range 1 to 887 is the same test the back handler uses. Values of 0, 888, 999 and any
    ''' other out-of-range value open the PDF whose name ends in S.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(sender As Object, e As EventArgs) Handles 仕様ボタン.Click
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
            Call Window_Open("PDF/GE0画5.pdf", "計算式表示")
        Else
            Call Window_Open("PDF/GE0画5S.pdf", "計算式表示")
        End If
    End Sub

    ''' <summary>
    ''' 戻る：登録済なら状況を進めてログ、登録していなければ（月年有無表の様式のフラグが 0 のとき）追加した行を消す
    ''' </summary>
    Protected Sub 戻るボタン_Click(sender As Object, e As EventArgs) Handles 戻るボタン.Click
        ' Response.Redirect with only a URL ends the response. So when pm.gLock is 1, the handler
        ' leaves here with no database work and no log entry.
        If pm.gLock = 1 Then
            If gmenu = "" Then
                Response.Redirect("GMENU11.aspx")
            Else
                Response.Redirect(gmenu)
            End If
        End If
        ' An empty value means 登録ボタン_Click completed a save on this page. Any other value is
        ' treated as leaving without registering.
        If 戻るボタン.OnClientClick = "" Then
            Dim gs As New GanClass
            ' A new GanClass instance is created on each click and used only in this branch, with
            ' the same 1 to 887 split as the spec button.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                Call gs.GS画(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ, 0)
            Else
                ' Values outside 1 to 887 go to GSK戻, which takes no gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ argument.
                Call gs.GSK戻(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾈﾝｹﾞﾂ)
            End If
            ' Both registered branches write this same log entry. The cancel path below uses the
            ' same label with (キャンセル) appended.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｅ表", "")
        Else
            ' Outside 1 to 887 the cancel path changes nothing in the database and only logs.
            If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ >= 1 And gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ <= 887 Then
                '前年度Ｅ表（４・５月で年度と年が違う）は FLG08
                Dim flg As String = "FLG05"
                ' Example: when gﾈﾝｹﾞﾂ falls in month 5 and its year differs from the year of
                ' gﾈﾝﾄﾞ, the column becomes FLG08. Month 5 with equal years, or month 6 with
                ' different years, keeps FLG05.
                If (gﾈﾝｹﾞﾂ.Month = 4 Or gﾈﾝｹﾞﾂ.Month = 5) And gﾈﾝﾄﾞ.Year <> gﾈﾝｹﾞﾂ.Year Then
                    flg = "FLG08"
                End If
                '月年有無表のフラグが 0 の時のみ、開いたときに追加した行を消す
                Dim odbcDB As New OdbcDbIf
                odbcDB.Connect("kokuho", "kokuho", "kokuho", -1)
                ' flg can only be one of the two literals set above, so the concatenated column
                ' name is always one of two fixed names. The ? placeholders bind by position, so
                ' the three values must stay in the order TUKI, TCD, HCD.
                Dim dt As DataTable = odbcDB.ExecuteParam("SELECT " & flg & " FROM 月年有無表 WHERE TUKI = ? AND TCD = ? AND HCD = ? AND DIV = 1", gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
                ' OrElse keeps Rows(0) from being read when no row matched. A missing row, a 0
                ' flag, or text that Val reads as 0 (including empty text) all lead to the delete.
                If dt.Rows.Count = 0 OrElse Val(dt.Rows(0)(0).ToString) = 0 Then
                    ' This DELETE also filters on NENDO, which the SELECT above does not. Its four
                    ' values bind in the order NENDO, TUKI, TCD, HCD.
                    odbcDB.ExecuteParam("DELETE FROM GETUE0 WHERE NENDO = ? AND TUKI = ? AND TCD = ? AND HCD = ?", gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
                End If
                ' Disconnect and Dispose must stay before the redirect below, because
                ' Response.Redirect ends the response and no code after it runs.
                odbcDB.Disconnect()
                odbcDB.Dispose()
            End If
            ' The cancel entry is written on every cancel, whether or not a row was deleted and
            ' whatever the value of gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝｹﾞﾂ, HNM.Text, "事業月報", "入力処理　Ｅ表（キャンセル）", "")
        End If
        ' Both paths reach this redirect when the page is not locked. An empty gmenu falls back to
        ' GMENU11.aspx, the same target as the locked case.
        If gmenu = "" Then
            Response.Redirect("GMENU11.aspx")
        Else
            Response.Redirect(gmenu)
        End If
    End Sub

End Class
