' Fills one screen of figures from a single database row. Gamen_Set takes an OdbcDataReader that
' the caller has already moved onto a row. It writes each named column into the text box with the
' matching J number as formatted text, then sets ten check boxes from flag columns. Each checked
' flag opens one fixed pair of text boxes for input; the code only ever unlocks fields and never
' locks them. Last, it puts the row's change-check value into the gupdchk array, which must hold
' at least two slots, and stores that array in Session.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Imports System
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.Security
Imports System.Web.Caching



Partial Public Class J070111画
    Inherits System.Web.UI.Page

#Region "メソッド"

    ''' <summary>画面セット関数</summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        'テーブル内容
        J0001.Text = IIf(Not IsDBNull(Rd("tb1_J0001")), String.Format("{0:###0.00000000}", Rd("tb1_J0001")), "0")
        ' Rd must already be positioned on a row, because every column is read by name. A missing
        ' column or a reader with no current row raises an exception; it does not make this
        ' function return False.
        J0011.Text = IIf(Not IsDBNull(Rd("tb1_J0011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        ' The pattern "###,###,###,##0" rounds to a whole number and groups thousands with the
        ' current culture's separator. It always keeps at least one digit. For example, 1234567
        ' gives "1,234,567", 1234.4 gives "1,234", 0 gives "0" and -1500 gives "-1,500".
        J0012.Text = IIf(Not IsDBNull(Rd("tb1_J0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
        ' A DBNull column shows "0", the same text as a stored zero, so on this screen an empty
        ' figure cannot be told apart from zero.
        J0013.Text = IIf(Not IsDBNull(Rd("tb1_J0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
        ' Each text box is read from the column named tb1_ plus its own ID, so renaming either
        ' side, or adding a box without selecting its column, makes the reader throw on that line.
        ' IIf is a function, so both of its branches are always evaluated: String.Format also runs
        ' on a DBNull value, and that result is thrown away in favour of "0".
        J0014.Text = IIf(Not IsDBNull(Rd("tb1_J0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
        ' The # placeholders do not cap the number of digits. A value longer than the pattern
        ' keeps all its integer digits and the grouping carries on, so 12345678901234 gives
        ' "12,345,678,901,234".
        J0015.Text = IIf(Not IsDBNull(Rd("tb1_J0015")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0015")), "0")
        ' The column value reaches String.Format boxed as Object, so the numeric pattern applies
        ' only when the provider returns a numeric type. A string value comes through unchanged,
        ' with no grouping.
        J0016.Text = IIf(Not IsDBNull(Rd("tb1_J0016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0")
        ' IIf returns Object, and assigning it to Text converts it to String implicitly, which
        ' compiles only with Option Strict Off.
        J0017.Text = IIf(Not IsDBNull(Rd("tb1_J0017")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0017")), "0")
        J0018.Text = IIf(Not IsDBNull(Rd("tb1_J0018")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0018")), "0")
        ' The 1x group fills x1 to x9 with no gaps, and its last two boxes are the pair that flag
        ' 01 can open below.
        J0019.Text = IIf(Not IsDBNull(Rd("tb1_J0019")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0019")), "0")

        ' No flag below touches the 2x group, so Gamen_Set never changes ReadOnly for J0021 to
        ' J0029.
        J0021.Text = IIf(Not IsDBNull(Rd("tb1_J0021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")
        J0022.Text = IIf(Not IsDBNull(Rd("tb1_J0022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0")
        J0023.Text = IIf(Not IsDBNull(Rd("tb1_J0023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")
        J0024.Text = IIf(Not IsDBNull(Rd("tb1_J0024")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0024")), "0")
        J0025.Text = IIf(Not IsDBNull(Rd("tb1_J0025")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0025")), "0")
        J0026.Text = IIf(Not IsDBNull(Rd("tb1_J0026")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0026")), "0")
        J0027.Text = IIf(Not IsDBNull(Rd("tb1_J0027")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0027")), "0")
        J0028.Text = IIf(Not IsDBNull(Rd("tb1_J0028")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0028")), "0")
        J0029.Text = IIf(Not IsDBNull(Rd("tb1_J0029")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0029")), "0")

        ' The 3x group again runs from x1 to x9, and its x8 and x9 boxes belong to flag 02.
        J0031.Text = IIf(Not IsDBNull(Rd("tb1_J0031")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")
        J0032.Text = IIf(Not IsDBNull(Rd("tb1_J0032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")
        J0033.Text = IIf(Not IsDBNull(Rd("tb1_J0033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0033")), "0")
        J0034.Text = IIf(Not IsDBNull(Rd("tb1_J0034")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0034")), "0")
        J0035.Text = IIf(Not IsDBNull(Rd("tb1_J0035")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0035")), "0")
        J0036.Text = IIf(Not IsDBNull(Rd("tb1_J0036")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0036")), "0")
        J0037.Text = IIf(Not IsDBNull(Rd("tb1_J0037")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0037")), "0")
        J0038.Text = IIf(Not IsDBNull(Rd("tb1_J0038")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0038")), "0")
        J0039.Text = IIf(Not IsDBNull(Rd("tb1_J0039")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0039")), "0")

        ' The 4x group is complete like 2x, and it is only filled with text here.
        J0041.Text = IIf(Not IsDBNull(Rd("tb1_J0041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0041")), "0")
        J0042.Text = IIf(Not IsDBNull(Rd("tb1_J0042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")
        J0043.Text = IIf(Not IsDBNull(Rd("tb1_J0043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), "0")
        J0044.Text = IIf(Not IsDBNull(Rd("tb1_J0044")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0044")), "0")
        J0045.Text = IIf(Not IsDBNull(Rd("tb1_J0045")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0045")), "0")
        J0046.Text = IIf(Not IsDBNull(Rd("tb1_J0046")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0046")), "0")
        J0047.Text = IIf(Not IsDBNull(Rd("tb1_J0047")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0047")), "0")
        J0048.Text = IIf(Not IsDBNull(Rd("tb1_J0048")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0048")), "0")
        J0049.Text = IIf(Not IsDBNull(Rd("tb1_J0049")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0049")), "0")

        ' J0058 and J0059 at the end of this group are the boxes that flag 03 opens.
        J0051.Text = IIf(Not IsDBNull(Rd("tb1_J0051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0052.Text = IIf(Not IsDBNull(Rd("tb1_J0052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")
        J0053.Text = IIf(Not IsDBNull(Rd("tb1_J0053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")
        J0054.Text = IIf(Not IsDBNull(Rd("tb1_J0054")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0054")), "0")
        J0055.Text = IIf(Not IsDBNull(Rd("tb1_J0055")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0055")), "0")
        J0056.Text = IIf(Not IsDBNull(Rd("tb1_J0056")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0056")), "0")
        J0057.Text = IIf(Not IsDBNull(Rd("tb1_J0057")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0057")), "0")
        J0058.Text = IIf(Not IsDBNull(Rd("tb1_J0058")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0058")), "0")
        J0059.Text = IIf(Not IsDBNull(Rd("tb1_J0059")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0059")), "0")

        ' The 6x group has only x1 to x3, and no flag refers to it.
        J0061.Text = IIf(Not IsDBNull(Rd("tb1_J0061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0062.Text = IIf(Not IsDBNull(Rd("tb1_J0062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")
        J0063.Text = IIf(Not IsDBNull(Rd("tb1_J0063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0")

        ' From 7x through 11x each group skips x4 and x7, so no J0074 or J0077 box or column is
        ' used. The x8 and x9 boxes stay, because flags 04 to 06 unlock them.
        J0071.Text = IIf(Not IsDBNull(Rd("tb1_J0071")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")
        J0072.Text = IIf(Not IsDBNull(Rd("tb1_J0072")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")
        J0073.Text = IIf(Not IsDBNull(Rd("tb1_J0073")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")
        J0075.Text = IIf(Not IsDBNull(Rd("tb1_J0075")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0075")), "0")
        J0076.Text = IIf(Not IsDBNull(Rd("tb1_J0076")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0076")), "0")
        J0078.Text = IIf(Not IsDBNull(Rd("tb1_J0078")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0078")), "0")
        J0079.Text = IIf(Not IsDBNull(Rd("tb1_J0079")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0079")), "0")

        ' The 8x group keeps the same seven-member layout as 7x and has no flag of its own.
        J0081.Text = IIf(Not IsDBNull(Rd("tb1_J0081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")
        J0082.Text = IIf(Not IsDBNull(Rd("tb1_J0082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")
        J0083.Text = IIf(Not IsDBNull(Rd("tb1_J0083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")
        J0085.Text = IIf(Not IsDBNull(Rd("tb1_J0085")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0085")), "0")
        J0086.Text = IIf(Not IsDBNull(Rd("tb1_J0086")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0086")), "0")
        J0088.Text = IIf(Not IsDBNull(Rd("tb1_J0088")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0088")), "0")
        J0089.Text = IIf(Not IsDBNull(Rd("tb1_J0089")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0089")), "0")

        ' J0098 and J0099 close this group and are opened by flag 05.
        J0091.Text = IIf(Not IsDBNull(Rd("tb1_J0091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0")
        J0092.Text = IIf(Not IsDBNull(Rd("tb1_J0092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0")
        J0093.Text = IIf(Not IsDBNull(Rd("tb1_J0093")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0")
        J0095.Text = IIf(Not IsDBNull(Rd("tb1_J0095")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0095")), "0")
        J0096.Text = IIf(Not IsDBNull(Rd("tb1_J0096")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0096")), "0")
        J0098.Text = IIf(Not IsDBNull(Rd("tb1_J0098")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0098")), "0")
        J0099.Text = IIf(Not IsDBNull(Rd("tb1_J0099")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0099")), "0")

        ' The 10x group mirrors the layout of 9x and has no flag.
        J0101.Text = IIf(Not IsDBNull(Rd("tb1_J0101")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0")
        J0102.Text = IIf(Not IsDBNull(Rd("tb1_J0102")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0")
        J0103.Text = IIf(Not IsDBNull(Rd("tb1_J0103")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0")
        J0105.Text = IIf(Not IsDBNull(Rd("tb1_J0105")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0105")), "0")
        J0106.Text = IIf(Not IsDBNull(Rd("tb1_J0106")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0106")), "0")
        J0108.Text = IIf(Not IsDBNull(Rd("tb1_J0108")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0108")), "0")
        J0109.Text = IIf(Not IsDBNull(Rd("tb1_J0109")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0109")), "0")

        ' J0118 and J0119 are the pair tied to flag 06.
        J0111.Text = IIf(Not IsDBNull(Rd("tb1_J0111")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0")
        J0112.Text = IIf(Not IsDBNull(Rd("tb1_J0112")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0")
        J0113.Text = IIf(Not IsDBNull(Rd("tb1_J0113")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0113")), "0")
        J0115.Text = IIf(Not IsDBNull(Rd("tb1_J0115")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0")
        J0116.Text = IIf(Not IsDBNull(Rd("tb1_J0116")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0116")), "0")
        J0118.Text = IIf(Not IsDBNull(Rd("tb1_J0118")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0118")), "0")
        J0119.Text = IIf(Not IsDBNull(Rd("tb1_J0119")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0119")), "0")

        ' Like 6x, the 12x group has only x1 to x3.
        J0121.Text = IIf(Not IsDBNull(Rd("tb1_J0121")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0")
        J0122.Text = IIf(Not IsDBNull(Rd("tb1_J0122")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0")
        J0123.Text = IIf(Not IsDBNull(Rd("tb1_J0123")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0123")), "0")

        ' The 13x group is full again, from x1 to x9.
        J0131.Text = IIf(Not IsDBNull(Rd("tb1_J0131")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0131")), "0")
        J0132.Text = IIf(Not IsDBNull(Rd("tb1_J0132")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0")
        J0133.Text = IIf(Not IsDBNull(Rd("tb1_J0133")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0133")), "0")
        J0134.Text = IIf(Not IsDBNull(Rd("tb1_J0134")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0134")), "0")
        J0135.Text = IIf(Not IsDBNull(Rd("tb1_J0135")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0135")), "0")
        J0136.Text = IIf(Not IsDBNull(Rd("tb1_J0136")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0136")), "0")
        J0137.Text = IIf(Not IsDBNull(Rd("tb1_J0137")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0137")), "0")
        J0138.Text = IIf(Not IsDBNull(Rd("tb1_J0138")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0138")), "0")
        J0139.Text = IIf(Not IsDBNull(Rd("tb1_J0139")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0139")), "0")

        ' The 14x group is also complete, and flag 08 works on its x8 and x9 boxes.
        J0141.Text = IIf(Not IsDBNull(Rd("tb1_J0141")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0141")), "0")
        J0142.Text = IIf(Not IsDBNull(Rd("tb1_J0142")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0")
        J0143.Text = IIf(Not IsDBNull(Rd("tb1_J0143")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0143")), "0")
        J0144.Text = IIf(Not IsDBNull(Rd("tb1_J0144")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0144")), "0")
        J0145.Text = IIf(Not IsDBNull(Rd("tb1_J0145")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0145")), "0")
        J0146.Text = IIf(Not IsDBNull(Rd("tb1_J0146")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0146")), "0")
        J0147.Text = IIf(Not IsDBNull(Rd("tb1_J0147")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0147")), "0")
        J0148.Text = IIf(Not IsDBNull(Rd("tb1_J0148")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0148")), "0")
        J0149.Text = IIf(Not IsDBNull(Rd("tb1_J0149")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0149")), "0")

        ' The 15x group holds only J0151 and J0152, so no flag has an x8 or x9 pair to open here.
        J0151.Text = IIf(Not IsDBNull(Rd("tb1_J0151")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0")
        J0152.Text = IIf(Not IsDBNull(Rd("tb1_J0152")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0")

        ' The 16x group skips only x4, and flag 09 opens J0168 and J0169.
        J0161.Text = IIf(Not IsDBNull(Rd("tb1_J0161")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0161")), "0")
        J0162.Text = IIf(Not IsDBNull(Rd("tb1_J0162")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0162")), "0")
        J0163.Text = IIf(Not IsDBNull(Rd("tb1_J0163")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0163")), "0")
        J0165.Text = IIf(Not IsDBNull(Rd("tb1_J0165")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0165")), "0")
        J0166.Text = IIf(Not IsDBNull(Rd("tb1_J0166")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0166")), "0")
        J0167.Text = IIf(Not IsDBNull(Rd("tb1_J0167")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0167")), "0")
        J0168.Text = IIf(Not IsDBNull(Rd("tb1_J0168")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0168")), "0")
        J0169.Text = IIf(Not IsDBNull(Rd("tb1_J0169")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0169")), "0")

        ' The 17x group also skips x4, and it is the last group with a pair that can be opened.
        J0171.Text = IIf(Not IsDBNull(Rd("tb1_J0171")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0171")), "0")
        J0172.Text = IIf(Not IsDBNull(Rd("tb1_J0172")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0172")), "0")
        J0173.Text = IIf(Not IsDBNull(Rd("tb1_J0173")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0173")), "0")
        J0175.Text = IIf(Not IsDBNull(Rd("tb1_J0175")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0175")), "0")
        J0176.Text = IIf(Not IsDBNull(Rd("tb1_J0176")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0176")), "0")
        J0177.Text = IIf(Not IsDBNull(Rd("tb1_J0177")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0177")), "0")
        J0178.Text = IIf(Not IsDBNull(Rd("tb1_J0178")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0178")), "0")
        J0179.Text = IIf(Not IsDBNull(Rd("tb1_J0179")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0179")), "0")

        ' The 18x group holds J0181 and J0182 only, with the same grouped whole-number format.
        J0181.Text = IIf(Not IsDBNull(Rd("tb1_J0181")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0181")), "0")
        J0182.Text = IIf(Not IsDBNull(Rd("tb1_J0182")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0182")), "0")

        ' The 19x group mixes formats: J0191 and J0192 use grouped whole numbers, while J0193
        ' below uses eight decimals.
        J0191.Text = IIf(Not IsDBNull(Rd("tb1_J0191")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0191")), "0")
        J0192.Text = IIf(Not IsDBNull(Rd("tb1_J0192")), String.Format("{0:###,###,###,##0}", Rd("tb1_J0192")), "0")
        ' J0193, like J0001, uses eight fixed decimals and no thousands grouping. For example, 0.5
        ' gives "0.50000000" and 12345.678 gives "12345.67800000". A DBNull value still shows a
        ' bare "0", so an empty column and a stored zero ("0.00000000") produce different text.
        J0193.Text = IIf(Not IsDBNull(Rd("tb1_J0193")), String.Format("{0:###0.00000000}", Rd("tb1_J0193")), "0")


        入力01.Checked = If(Not IsDBNull(Rd("tb1_入力フラグ01")), If(Rd("tb1_入力フラグ01") = 0, 0, 1), 0) '0:False 1:True
        ' The flag is checked for any non-zero value, including negative ones. It stays unchecked
        ' for 0 or DBNull, and the inner If returns an integer that is converted to the Boolean
        ' Checked value.
        If 入力01.Checked = True Then
            ' A TextBox whose ReadOnly is True ignores the posted value on postback. Only pairs
            ' unlocked here can bring user edits back to the server.
            J0018.ReadOnly = False
            ' The white inline background is the visual cue that the pair is open for input. It
            ' goes together with the ReadOnly change above it.
            J0018.Style.Add("background-color", "#FFFFFF")
            ' Nothing in this function sets ReadOnly back to True or resets the background. When a
            ' flag is 0, its pair keeps whatever ReadOnly state and style the control already had.
            J0019.ReadOnly = False
            J0019.Style.Add("background-color", "#FFFFFF")

        End If
        入力02.Checked = If(Not IsDBNull(Rd("tb1_入力フラグ02")), If(Rd("tb1_入力フラグ02") = 0, 0, 1), 0) '0:False 1:True
        ' Each flag unlocks the last two fields (x8 and x9) of one row group: flag 01 opens J0018
        ' and J0019, and flag 02 opens J0038 and J0039. Flags 01 to 07 step through every other
        ' group (1x, 3x, 5x, 7x, 9x, 11x, 13x). Flags 08, 09 and 10 take groups 14x, 16x and 17x
        ' instead, so the field numbers cannot be computed from the flag number with one formula.
        If 入力02.Checked = True Then
            ' The text already placed in J0038 still carries group separators, such as "1,234". A
            ' user who edits it is editing that formatted form, not the raw number.
            J0038.ReadOnly = False
            J0038.Style.Add("background-color", "#FFFFFF")
            J0039.ReadOnly = False
            J0039.Style.Add("background-color", "#FFFFFF")
        End If
        入力03.Checked = If(Not IsDBNull(Rd("tb1_入力フラグ03")), If(Rd("tb1_入力フラグ03") = 0, 0, 1), 0) '0:False 1:True
        ' The comparison with 0 is late-bound. A flag stored as a string such as "1" is converted
        ' to a number before comparing, and a value that cannot be read as a number raises an
        ' exception.
        If 入力03.Checked = True Then
            J0058.ReadOnly = False
            J0058.Style.Add("background-color", "#FFFFFF")
            J0059.ReadOnly = False
            J0059.Style.Add("background-color", "#FFFFFF")
        End If
        入力04.Checked = If(Not IsDBNull(Rd("tb1_入力フラグ04")), If(Rd("tb1_入力フラグ04") = 0, 0, 1), 0) '0:False 1:True
        ' The Checked property of the check box, not the raw column, decides the unlock. The If
        ' below therefore always agrees with what 入力04 shows.
        If 入力04.Checked = True Then
            J0078.ReadOnly = False
            J0078.Style.Add("background-color", "#FFFFFF")
            J0079.ReadOnly = False
            J0079.Style.Add("background-color", "#FFFFFF")
        End If
        入力05.Checked = If(Not IsDBNull(Rd("tb1_入力フラグ05")), If(Rd("tb1_入力フラグ05") = 0, 0, 1), 0) '0:False 1:True
        ' A DBNull flag column clears the check box and skips the pair below, exactly as a stored
        ' 0 does.
        If 入力05.Checked = True Then
            J0098.ReadOnly = False
            J0098.Style.Add("background-color", "#FFFFFF")
            J0099.ReadOnly = False
            J0099.Style.Add("background-color", "#FFFFFF")
        End If
        入力06.Checked = If(Not IsDBNull(Rd("tb1_入力フラグ06")), If(Rd("tb1_入力フラグ06") = 0, 0, 1), 0) '0:False 1:True
        ' Each check box is assigned on every call, which replaces any Checked state it held
        ' before the call.
        If 入力06.Checked = True Then
            J0118.ReadOnly = False
            J0118.Style.Add("background-color", "#FFFFFF")
            J0119.ReadOnly = False
            J0119.Style.Add("background-color", "#FFFFFF")
        End If
        入力07.Checked = If(Not IsDBNull(Rd("tb1_入力フラグ07")), If(Rd("tb1_入力フラグ07") = 0, 0, 1), 0) '0:False 1:True
        ' Flag 07 affects only J0138 and J0139. The other seven 13x boxes get text but no ReadOnly
        ' change here.
        If 入力07.Checked = True Then
            J0138.ReadOnly = False
            J0138.Style.Add("background-color", "#FFFFFF")
            J0139.ReadOnly = False
            J0139.Style.Add("background-color", "#FFFFFF")
        End If
        入力08.Checked = If(Not IsDBNull(Rd("tb1_入力フラグ08")), If(Rd("tb1_入力フラグ08") = 0, 0, 1), 0) '0:False 1:True
        ' The background is set as an inline style on the control. It is rendered as a style
        ' attribute, so it takes precedence over a background colour set through a CSS class
        ' without !important.
        If 入力08.Checked = True Then
            J0148.ReadOnly = False
            J0148.Style.Add("background-color", "#FFFFFF")
            J0149.ReadOnly = False
            J0149.Style.Add("background-color", "#FFFFFF")
        End If
        入力09.Checked = If(Not IsDBNull(Rd("tb1_入力フラグ09")), If(Rd("tb1_入力フラグ09") = 0, 0, 1), 0) '0:False 1:True
        ' Flag 09 skips 15x and moves to 16x, because 15x has no x8 or x9 box to open.
        If 入力09.Checked = True Then
            J0168.ReadOnly = False
            J0168.Style.Add("background-color", "#FFFFFF")
            J0169.ReadOnly = False
            J0169.Style.Add("background-color", "#FFFFFF")
        End If
        入力10.Checked = If(Not IsDBNull(Rd("tb1_入力フラグ10")), If(Rd("tb1_入力フラグ10") = 0, 0, 1), 0) '0:False 1:True
        ' Flag 10 is the last block, so every text box is filled and every unlock is done before
        ' the change-check value is stored below.
        If 入力10.Checked = True Then
            J0178.ReadOnly = False
            J0178.Style.Add("background-color", "#FFFFFF")
            J0179.ReadOnly = False
            J0179.Style.Add("background-color", "#FFFFFF")
        End If

        'UPDCHK設定
        gupdchk(0) = "" : gupdchk(1) = Rd("tb1_UPDCHK") : Session("UpdChk") = gupdchk

        ' The function always returns True; any failure shows up as an exception from the reader.
        ' Just before this, the tb1_UPDCHK value is put into slot 1 of gupdchk, slot 0 is cleared,
        ' and the array is stored in Session under "UpdChk". Code that later reads the
        ' change-check value has to run in the same session.
        Return True

    End Function

#End Region


End Class
