' Copies one result row from an ODBC reader into the page's controls and saves the row's
' update-check values in session state. Columns prefixed tb1_ fill the J2... controls; columns
' prefixed tb2_ fill the J3... and J5... controls, plus J2191. Each column family repeats for the
' suffixes 01 to 09 as text, integer, ratio and integer fields. Every control is given text even
' when its column is null. The update-check values go into Session("UpdChk"), so they stay
' available on later requests in the same user session.
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class J06004画
    Inherits System.Web.UI.Page

    '----------------------------------------------------------------------------------------
    ' 画面項目へﾃﾞｰﾀ設定を行う 
    '----------------------------------------------------------------------------------------
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' The reader must already be on a row (Read returned True). IIf evaluates both branches
        ' before it chooses one, so String.Format also runs when the value is DBNull; this does no
        ' harm, because DBNull formats as an empty string and that result is thrown away. The
        ' pattern "###,###,###,##0" groups thousands and always shows at least one digit: 1234567
        ' shows as "1,234,567" and 0 as "0". A null also shows as "0", so on screen a null and a
        ' stored zero look the same.
        J2021.Text = IIf(IsDBNull(Rd("tb1_J2021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0")
        J2031.Text = IIf(IsDBNull(Rd("tb1_J2031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2031")), "0")
        ' Columns in the 2040nn family are copied without formatting, and a null becomes an empty
        ' string instead of "0". The Object that IIf returns is converted to the Text string
        ' implicitly.
        J204001.Text = IIf(IsDBNull(Rd("tb1_J204001")) = False, Rd("tb1_J204001"), "")
        ' The same two-digit suffix appears in the 2040, 2041, 2044 and 2045 families, so each
        ' suffix from 01 to 09 sets four controls. A new suffix needs all four assignments, in
        ' both the tb1_ and tb2_ blocks.
        J204101.Text = IIf(IsDBNull(Rd("tb1_J204101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204101")), "0")
        ' "##0.0000" always prints four decimals and never groups thousands: 1.5 shows as "1.5000"
        ' and 0.12345 rounds to "0.1235". A stored zero gives "0.0000" but a null gives "0", so
        ' for ratio fields the two cases look different.
        J204401.Text = IIf(IsDBNull(Rd("tb1_J204401")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204401")), "0")
        J204501.Text = IIf(IsDBNull(Rd("tb1_J204501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204501")), "0")
        J204002.Text = IIf(IsDBNull(Rd("tb1_J204002")) = False, Rd("tb1_J204002"), "")
        J204102.Text = IIf(IsDBNull(Rd("tb1_J204102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204102")), "0")
        J204402.Text = IIf(IsDBNull(Rd("tb1_J204402")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204402")), "0")
        J204502.Text = IIf(IsDBNull(Rd("tb1_J204502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204502")), "0")
        J204003.Text = IIf(IsDBNull(Rd("tb1_J204003")) = False, Rd("tb1_J204003"), "")
        J204103.Text = IIf(IsDBNull(Rd("tb1_J204103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204103")), "0")
        J204403.Text = IIf(IsDBNull(Rd("tb1_J204403")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204403")), "0")
        J204503.Text = IIf(IsDBNull(Rd("tb1_J204503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204503")), "0")
        J204004.Text = IIf(IsDBNull(Rd("tb1_J204004")) = False, Rd("tb1_J204004"), "")
        J204104.Text = IIf(IsDBNull(Rd("tb1_J204104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204104")), "0")
        J204404.Text = IIf(IsDBNull(Rd("tb1_J204404")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204404")), "0")
        J204504.Text = IIf(IsDBNull(Rd("tb1_J204504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204504")), "0")
        J204005.Text = IIf(IsDBNull(Rd("tb1_J204005")) = False, Rd("tb1_J204005"), "")
        J204105.Text = IIf(IsDBNull(Rd("tb1_J204105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204105")), "0")
        J204405.Text = IIf(IsDBNull(Rd("tb1_J204405")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204405")), "0")
        J204505.Text = IIf(IsDBNull(Rd("tb1_J204505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204505")), "0")
        J204006.Text = IIf(IsDBNull(Rd("tb1_J204006")) = False, Rd("tb1_J204006"), "")
        J204106.Text = IIf(IsDBNull(Rd("tb1_J204106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204106")), "0")
        J204406.Text = IIf(IsDBNull(Rd("tb1_J204406")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204406")), "0")
        J204506.Text = IIf(IsDBNull(Rd("tb1_J204506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204506")), "0")
        J204007.Text = IIf(IsDBNull(Rd("tb1_J204007")) = False, Rd("tb1_J204007"), "")
        J204107.Text = IIf(IsDBNull(Rd("tb1_J204107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204107")), "0")
        J204407.Text = IIf(IsDBNull(Rd("tb1_J204407")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204407")), "0")
        J204507.Text = IIf(IsDBNull(Rd("tb1_J204507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204507")), "0")
        J204008.Text = IIf(IsDBNull(Rd("tb1_J204008")) = False, Rd("tb1_J204008"), "")
        J204108.Text = IIf(IsDBNull(Rd("tb1_J204108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204108")), "0")
        J204408.Text = IIf(IsDBNull(Rd("tb1_J204408")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204408")), "0")
        J204508.Text = IIf(IsDBNull(Rd("tb1_J204508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204508")), "0")
        J204009.Text = IIf(IsDBNull(Rd("tb1_J204009")) = False, Rd("tb1_J204009"), "")
        J204109.Text = IIf(IsDBNull(Rd("tb1_J204109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204109")), "0")
        J204409.Text = IIf(IsDBNull(Rd("tb1_J204409")) = False, String.Format("{0:##0.0000}", Rd("tb1_J204409")), "0")
        J204509.Text = IIf(IsDBNull(Rd("tb1_J204509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J204509")), "0")
        ' These four columns have no row suffix and use the same thousands format as the other
        ' integer fields.
        J2201.Text = IIf(IsDBNull(Rd("tb1_J2201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2201")), "0")
        J2205.Text = IIf(IsDBNull(Rd("tb1_J2205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2205")), "0")
        J2211.Text = IIf(IsDBNull(Rd("tb1_J2211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2211")), "0")
        J2215.Text = IIf(IsDBNull(Rd("tb1_J2215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J2215")), "0")
        ' From here the values come from tb2_ columns, in the same order and with the same null
        ' rules as the tb1_ block above. Only the prefix and the control names change.
        J3021.Text = IIf(IsDBNull(Rd("tb2_J3021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3021")), "0")
        J3031.Text = IIf(IsDBNull(Rd("tb2_J3031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3031")), "0")
        ' As in the tb1_ block, the 3040nn fields are shown as stored, and a null becomes an empty
        ' string.
        J304001.Text = IIf(IsDBNull(Rd("tb2_J304001")) = False, Rd("tb2_J304001"), "")
        J304101.Text = IIf(IsDBNull(Rd("tb2_J304101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304101")), "0")
        ' Ratio field for this source: four decimals when a value is present, "0" when it is null.
        J304401.Text = IIf(IsDBNull(Rd("tb2_J304401")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304401")), "0")
        J304501.Text = IIf(IsDBNull(Rd("tb2_J304501")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304501")), "0")
        J304002.Text = IIf(IsDBNull(Rd("tb2_J304002")) = False, Rd("tb2_J304002"), "")
        J304102.Text = IIf(IsDBNull(Rd("tb2_J304102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304102")), "0")
        J304402.Text = IIf(IsDBNull(Rd("tb2_J304402")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304402")), "0")
        J304502.Text = IIf(IsDBNull(Rd("tb2_J304502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304502")), "0")
        J304003.Text = IIf(IsDBNull(Rd("tb2_J304003")) = False, Rd("tb2_J304003"), "")
        J304103.Text = IIf(IsDBNull(Rd("tb2_J304103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304103")), "0")
        J304403.Text = IIf(IsDBNull(Rd("tb2_J304403")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304403")), "0")
        J304503.Text = IIf(IsDBNull(Rd("tb2_J304503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304503")), "0")
        J304004.Text = IIf(IsDBNull(Rd("tb2_J304004")) = False, Rd("tb2_J304004"), "")
        J304104.Text = IIf(IsDBNull(Rd("tb2_J304104")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304104")), "0")
        J304404.Text = IIf(IsDBNull(Rd("tb2_J304404")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304404")), "0")
        J304504.Text = IIf(IsDBNull(Rd("tb2_J304504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304504")), "0")
        J304005.Text = IIf(IsDBNull(Rd("tb2_J304005")) = False, Rd("tb2_J304005"), "")
        J304105.Text = IIf(IsDBNull(Rd("tb2_J304105")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304105")), "0")
        J304405.Text = IIf(IsDBNull(Rd("tb2_J304405")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304405")), "0")
        J304505.Text = IIf(IsDBNull(Rd("tb2_J304505")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304505")), "0")
        J304006.Text = IIf(IsDBNull(Rd("tb2_J304006")) = False, Rd("tb2_J304006"), "")
        J304106.Text = IIf(IsDBNull(Rd("tb2_J304106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304106")), "0")
        J304406.Text = IIf(IsDBNull(Rd("tb2_J304406")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304406")), "0")
        J304506.Text = IIf(IsDBNull(Rd("tb2_J304506")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304506")), "0")
        J304007.Text = IIf(IsDBNull(Rd("tb2_J304007")) = False, Rd("tb2_J304007"), "")
        J304107.Text = IIf(IsDBNull(Rd("tb2_J304107")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304107")), "0")
        J304407.Text = IIf(IsDBNull(Rd("tb2_J304407")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304407")), "0")
        J304507.Text = IIf(IsDBNull(Rd("tb2_J304507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304507")), "0")
        J304008.Text = IIf(IsDBNull(Rd("tb2_J304008")) = False, Rd("tb2_J304008"), "")
        J304108.Text = IIf(IsDBNull(Rd("tb2_J304108")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304108")), "0")
        J304408.Text = IIf(IsDBNull(Rd("tb2_J304408")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304408")), "0")
        J304508.Text = IIf(IsDBNull(Rd("tb2_J304508")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304508")), "0")
        J304009.Text = IIf(IsDBNull(Rd("tb2_J304009")) = False, Rd("tb2_J304009"), "")
        J304109.Text = IIf(IsDBNull(Rd("tb2_J304109")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304109")), "0")
        J304409.Text = IIf(IsDBNull(Rd("tb2_J304409")) = False, String.Format("{0:##0.0000}", Rd("tb2_J304409")), "0")
        J304509.Text = IIf(IsDBNull(Rd("tb2_J304509")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J304509")), "0")
        ' Suffix-free integer fields for the second source, mirroring J2201 to J2215 above.
        J3201.Text = IIf(IsDBNull(Rd("tb2_J3201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3201")), "0")
        J3205.Text = IIf(IsDBNull(Rd("tb2_J3205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3205")), "0")
        J3211.Text = IIf(IsDBNull(Rd("tb2_J3211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3211")), "0")
        J3215.Text = IIf(IsDBNull(Rd("tb2_J3215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3215")), "0")
        ' The J5... values are also read from tb2_ columns; there is no tb5_ prefix.
        J5211.Text = IIf(IsDBNull(Rd("tb2_J5211")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5211")), "0")
        J5215.Text = IIf(IsDBNull(Rd("tb2_J5215")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5215")), "0")
        ' J2191 is filled from tb2_J2191, not from a tb1_ column, so the column name decides the
        ' source, not the digits in the control name.
        J2191.Text = IIf(IsDBNull(Rd("tb2_J2191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J2191")), "0")
        J3191.Text = IIf(IsDBNull(Rd("tb2_J3191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3191")), "0")
        J5191.Text = IIf(IsDBNull(Rd("tb2_J5191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J5191")), "0")

        ' Slot 0 is set to an empty string, and slots 1 and 2 take the values of the two prefixes,
        ' so each index matches the tb1/tb2 number.
        gupdchk(0) = ""
        ' These two values are assigned directly, with no IsDBNull check and no formatting.
        gupdchk(1) = Rd("tb1_UPDCHK")
        gupdchk(2) = Rd("tb2_UPDCHK")
        ' Keeping the array in Session lets the values be read again after this page instance is
        ' gone, on a postback within the same session.
        Session("UpdChk") = gupdchk
        ' The function always returns True. A problem such as a column name missing from the
        ' result shows up as an exception from the reader's indexer (IndexOutOfRangeException),
        ' not as a False result.
        Return True
    End Function

End Class
