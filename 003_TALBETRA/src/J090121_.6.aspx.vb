' Fills the page's text controls from one row of an ODBC data reader and records that row's check
' value in session state. Gamen_Set reads each column by name, shows "0" for DBNull, and formats
' other values either as whole numbers with group separators or as decimals with eight places.
' Each control Jxxxx takes its text from the column tb1_Jxxxx with the same suffix. After the
' controls are filled, the row's tb1_UPDCHK value goes into the gupdchk array, which is then saved
' under the session key UpdChk. The caller must position the reader on a row before calling.
Imports System.Data.Odbc
Imports System.Transactions
Imports System.Web
Imports System.Web.Security.AntiXss
Imports System.Web.UI
Partial Public Class J090121画
    Inherits System.Web.UI.Page


#Region "前画面情報セット"
    ''' <summary>
    ''' Expects Rd to already be on a row, that is, Read has returned True. Otherwise reading any
    ''' column throws. A column name missing from the query's result set also throws, and that
    ''' exception propagates out of this method. Values appear in the order the statements run, one
    ''' column per control, with no validation or arithmetic on the data itself.
    ''' </summary>
    Private Function Gamen_Set(Rd As OdbcDataReader) As Boolean

        ' IIf evaluates both of its arguments, so String.Format runs on the column even when it is
        ' DBNull; only the selected result is assigned. The pattern "###,###,###,##0" groups
        ' digits in threes and keeps at least one digit. For example, 1234567 gives "1,234,567", 0
        ' gives "0", -5000 gives "-5,000", and a fraction such as 1234.6 is rounded to "1,235".
        ' The separators come from the current thread culture.
        Me.J0211.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0211")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0211")), "0")
        Me.J0212.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0212")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0212")), "0")
        Me.J0213.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0213")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0213")), "0")
        Me.J0214.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0214")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0214")), "0")
        Me.J0215.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0215")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0215")), "0")
        Me.J0216.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0216")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0216")), "0")
        Me.J0221.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0221")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0221")), "0")
        Me.J0222.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0222")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0222")), "0")
        Me.J0223.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0223")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0223")), "0")
        Me.J0224.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0224")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0224")), "0")
        Me.J0225.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0225")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0225")), "0")
        Me.J0226.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0226")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0226")), "0")
        Me.J0231.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0231")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0231")), "0")
        Me.J0232.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0232")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0232")), "0")
        Me.J0233.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0233")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0233")), "0")
        Me.J0234.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0234")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0234")), "0")
        Me.J0235.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0235")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0235")), "0")
        Me.J0236.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0236")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0236")), "0")
        ' The fourth row of each block (J0241 to J0246, and likewise J0341 to J0346 and J0541 to
        ' J0546) uses "###0.00000000" instead. It has no grouping and always shows exactly eight
        ' decimal places. For example, 0.125 gives "0.12500000" and 12345.5 gives
        ' "12345.50000000". A DBNull here still gives the plain text "0", not "0.00000000", so
        ' null and a stored zero look different on screen.
        Me.J0241.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0241")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0241")), "0")
        Me.J0242.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0242")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0242")), "0")
        Me.J0243.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0243")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0243")), "0")
        Me.J0244.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0244")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0244")), "0")
        Me.J0245.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0245")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0245")), "0")
        Me.J0246.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0246")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0246")), "0")
        ' The fifth row of the block returns to the grouped whole-number pattern. Any fractional
        ' part of these columns is rounded away in the display.
        Me.J0251.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0251")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0251")), "0")
        Me.J0252.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0252")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0252")), "0")
        Me.J0253.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0253")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0253")), "0")
        Me.J0254.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0254")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0254")), "0")
        Me.J0255.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0255")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0255")), "0")
        Me.J0256.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0256")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0256")), "0")
        ' The second block, J0311 to J0356, repeats the same layout as the first. Rows 1, 2, 3 and
        ' 5 use grouped whole numbers and row 4 uses eight decimal places, with "0" shown for
        ' DBNull in every case.
        Me.J0311.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0311")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0311")), "0")
        Me.J0312.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0312")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0312")), "0")
        Me.J0313.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0313")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0313")), "0")
        Me.J0314.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0314")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0314")), "0")
        Me.J0315.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0315")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0315")), "0")
        Me.J0316.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0316")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0316")), "0")
        Me.J0321.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0321")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0321")), "0")
        Me.J0322.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0322")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0322")), "0")
        Me.J0323.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0323")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0323")), "0")
        Me.J0324.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0324")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0324")), "0")
        Me.J0325.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0325")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0325")), "0")
        Me.J0326.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0326")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0326")), "0")
        Me.J0331.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0331")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0331")), "0")
        Me.J0332.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0332")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0332")), "0")
        Me.J0333.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0333")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0333")), "0")
        Me.J0334.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0334")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0334")), "0")
        Me.J0335.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0335")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0335")), "0")
        Me.J0336.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0336")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0336")), "0")
        ' This is the eight-decimal row of the second block. It has the same format and null
        ' behaviour as J0241 to J0246.
        Me.J0341.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0341")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0341")), "0")
        Me.J0342.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0342")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0342")), "0")
        Me.J0343.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0343")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0343")), "0")
        Me.J0344.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0344")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0344")), "0")
        Me.J0345.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0345")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0345")), "0")
        Me.J0346.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0346")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0346")), "0")
        ' This is the last row of the second block and it uses whole-number formatting again.
        Me.J0351.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0351")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0351")), "0")
        Me.J0352.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0352")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0352")), "0")
        Me.J0353.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0353")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0353")), "0")
        Me.J0354.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0354")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0354")), "0")
        Me.J0355.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0355")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0355")), "0")
        Me.J0356.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0356")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0356")), "0")

        ' The third block, J0511 to J0556, follows the same layout as the two blocks above. These
        ' controls also receive their text in the same statement order as the others.
        Me.J0511.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0511")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0511")), "0")
        Me.J0512.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0512")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0512")), "0")
        Me.J0513.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0513")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0513")), "0")
        Me.J0514.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0514")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0514")), "0")
        Me.J0515.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0515")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0515")), "0")
        Me.J0516.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0516")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0516")), "0")
        Me.J0521.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0521")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0521")), "0")
        Me.J0522.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0522")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0522")), "0")
        Me.J0523.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0523")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0523")), "0")
        Me.J0524.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0524")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0524")), "0")
        Me.J0525.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0525")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0525")), "0")
        Me.J0526.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0526")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0526")), "0")
        Me.J0531.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0531")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0531")), "0")
        Me.J0532.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0532")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0532")), "0")
        Me.J0533.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0533")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0533")), "0")
        Me.J0534.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0534")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0534")), "0")
        Me.J0535.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0535")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0535")), "0")
        Me.J0536.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0536")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0536")), "0")
        ' This is the eight-decimal row of the third block. A value with more than eight decimals
        ' is rounded to eight in the display.
        Me.J0541.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0541")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0541")), "0")
        Me.J0542.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0542")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0542")), "0")
        Me.J0543.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0543")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0543")), "0")
        Me.J0544.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0544")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0544")), "0")
        Me.J0545.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0545")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0545")), "0")
        Me.J0546.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0546")), String.Format("{0:###0.00000000}", Rd.Item("tb1_J0546")), "0")
        ' This is the final row of the third block and it uses grouped whole numbers.
        Me.J0551.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0551")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0551")), "0")
        Me.J0552.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0552")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0552")), "0")
        Me.J0553.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0553")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0553")), "0")
        Me.J0554.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0554")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0554")), "0")
        Me.J0555.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0555")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0555")), "0")
        Me.J0556.Text = IIf(Not IsDBNull(Rd.Item("tb1_J0556")), String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0556")), "0")

        ' Slot 0 of the check array is cleared here, and only slot 1 is taken from the current
        ' row.
        gupdchk(0) = ""
        ' The row's tb1_UPDCHK value is stored as read. Unlike the display columns, it has no
        ' DBNull test and no formatting, so its type and content come straight from the reader.
        gupdchk(1) = Rd.Item("tb1_UPDCHK")

        ' The array is placed in session state under the key UpdChk so that later requests in the
        ' same session can read it back. Writing under the same key again replaces the earlier
        ' entry.
        Session("UpdChk") = gupdchk

        ' This path always returns True. A failure while reading a column surfaces as an
        ' exception, not as a False result.
        Return True
    End Function
#End Region

End Class
