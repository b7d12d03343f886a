' Copies one database row, read through an ODBC data reader, into the text boxes and check boxes
' of a web page, and decides which fields may be edited. Gamen_Set reads each display column by
' its tb1_ name, formats the number as text and puts it in the text box with the same code,
' showing "0" when the column is null. It then reads ten flag columns into check boxes, and each
' checked box unlocks one pair of text boxes for input. Last, it stores the row's update-check
' value in session state under "UpdChk", where later requests in the same session can read it
' back.
Imports System.Data.Odbc

Partial Public Class J07011画
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Rd must already be positioned on a row, because every value is read from its current record
    ''' and the method never calls Read itself. If a column name is missing from the result set, the
    ''' reader throws. Nothing here catches that error, so it stops the method before the later
    ''' controls and the session entry are set. The True result carries no information, since no
    ''' path returns False.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' IIf is an ordinary function, so both of its branches are evaluated before the test is
        ' applied: String.Format runs even on a DBNull value, and that result is then thrown away.
        ' The Object that IIf returns reaches Text through late conversion. This pattern gives
        ' eight fixed decimal places, with the period replaced by the current culture's decimal
        ' separator: 12.5 shows as "12.50000000" and 0.123456789 rounds to "0.12345679". A null
        ' column shows as plain "0", which is shorter than the "0.00000000" a stored zero would
        ' give.
        J0001.Text = IIf(IsDBNull(Rd.Item("tb1_J0001")) = False, _
                                 String.Format("{0:###0.00000000}", Rd.Item("tb1_J0001")), "0")
        ' The grouped pattern used from here on drops decimals and rounds, and its commas become
        ' the current culture's group separator: 1234567.6 shows as "1,234,568" where that
        ' separator is a comma. The trailing 0 placeholder makes a stored zero print as "0", so a
        ' zero and a null column look the same on screen. Values wider than the pattern still
        ' print every digit, because extra leading digits are kept.
        J0011.Text = IIf(IsDBNull(Rd.Item("tb1_J0011")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0011")), "0")
        ' J0018 and J0019 in this run are the pair that 入力01 unlocks further down.
        J0012.Text = IIf(IsDBNull(Rd.Item("tb1_J0012")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0012")), "0")
        ' Every later line repeats this shape: the column tb1_ plus the control's code, the
        ' grouped pattern, and "0" for null. A new field needs its column in the reader's result
        ' set under exactly that name, or the read throws.
        J0013.Text = IIf(IsDBNull(Rd.Item("tb1_J0013")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0013")), "0")
        J0014.Text = IIf(IsDBNull(Rd.Item("tb1_J0014")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0014")), "0")
        J0015.Text = IIf(IsDBNull(Rd.Item("tb1_J0015")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0015")), "0")
        J0016.Text = IIf(IsDBNull(Rd.Item("tb1_J0016")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0016")), "0")
        J0017.Text = IIf(IsDBNull(Rd.Item("tb1_J0017")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0017")), "0")
        J0018.Text = IIf(IsDBNull(Rd.Item("tb1_J0018")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0018")), "0")
        J0019.Text = IIf(IsDBNull(Rd.Item("tb1_J0019")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0019")), "0")

        ' Same null-to-"0" rule and grouped format as above. None of J0021 to J0029 is touched by
        ' the flag checks, so this method leaves their editability unchanged.
        J0021.Text = IIf(IsDBNull(Rd.Item("tb1_J0021")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0021")), "0")
        J0022.Text = IIf(IsDBNull(Rd.Item("tb1_J0022")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0022")), "0")
        J0023.Text = IIf(IsDBNull(Rd.Item("tb1_J0023")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0023")), "0")
        J0024.Text = IIf(IsDBNull(Rd.Item("tb1_J0024")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0024")), "0")
        J0025.Text = IIf(IsDBNull(Rd.Item("tb1_J0025")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0025")), "0")
        J0026.Text = IIf(IsDBNull(Rd.Item("tb1_J0026")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0026")), "0")
        J0027.Text = IIf(IsDBNull(Rd.Item("tb1_J0027")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0027")), "0")
        J0028.Text = IIf(IsDBNull(Rd.Item("tb1_J0028")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0028")), "0")
        J0029.Text = IIf(IsDBNull(Rd.Item("tb1_J0029")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0029")), "0")

        ' J0038 and J0039 in this run are the pair unlocked when 入力02 is checked.
        J0031.Text = IIf(IsDBNull(Rd.Item("tb1_J0031")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0031")), "0")
        J0032.Text = IIf(IsDBNull(Rd.Item("tb1_J0032")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0032")), "0")
        J0033.Text = IIf(IsDBNull(Rd.Item("tb1_J0033")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0033")), "0")
        J0034.Text = IIf(IsDBNull(Rd.Item("tb1_J0034")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0034")), "0")
        J0035.Text = IIf(IsDBNull(Rd.Item("tb1_J0035")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0035")), "0")
        J0036.Text = IIf(IsDBNull(Rd.Item("tb1_J0036")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0036")), "0")
        J0037.Text = IIf(IsDBNull(Rd.Item("tb1_J0037")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0037")), "0")
        J0038.Text = IIf(IsDBNull(Rd.Item("tb1_J0038")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0038")), "0")
        J0039.Text = IIf(IsDBNull(Rd.Item("tb1_J0039")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0039")), "0")

        ' No flag check touches any of J0041 to J0049.
        J0041.Text = IIf(IsDBNull(Rd.Item("tb1_J0041")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0041")), "0")
        J0042.Text = IIf(IsDBNull(Rd.Item("tb1_J0042")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0042")), "0")
        J0043.Text = IIf(IsDBNull(Rd.Item("tb1_J0043")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0043")), "0")
        J0044.Text = IIf(IsDBNull(Rd.Item("tb1_J0044")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0044")), "0")
        J0045.Text = IIf(IsDBNull(Rd.Item("tb1_J0045")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0045")), "0")
        J0046.Text = IIf(IsDBNull(Rd.Item("tb1_J0046")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0046")), "0")
        J0047.Text = IIf(IsDBNull(Rd.Item("tb1_J0047")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0047")), "0")
        J0048.Text = IIf(IsDBNull(Rd.Item("tb1_J0048")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0048")), "0")
        J0049.Text = IIf(IsDBNull(Rd.Item("tb1_J0049")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0049")), "0")

        ' J0058 and J0059 here are opened for input by 入力03.
        J0051.Text = IIf(IsDBNull(Rd.Item("tb1_J0051")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0051")), "0")
        J0052.Text = IIf(IsDBNull(Rd.Item("tb1_J0052")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0052")), "0")
        J0053.Text = IIf(IsDBNull(Rd.Item("tb1_J0053")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0053")), "0")
        J0054.Text = IIf(IsDBNull(Rd.Item("tb1_J0054")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0054")), "0")
        J0055.Text = IIf(IsDBNull(Rd.Item("tb1_J0055")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0055")), "0")
        J0056.Text = IIf(IsDBNull(Rd.Item("tb1_J0056")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0056")), "0")
        J0057.Text = IIf(IsDBNull(Rd.Item("tb1_J0057")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0057")), "0")
        J0058.Text = IIf(IsDBNull(Rd.Item("tb1_J0058")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0058")), "0")
        J0059.Text = IIf(IsDBNull(Rd.Item("tb1_J0059")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0059")), "0")

        ' From here the runs are shorter and skip codes: J0064 to J0070, J0074, J0077 and others
        ' are never set. Nothing in this method gives those controls text.
        J0061.Text = IIf(IsDBNull(Rd.Item("tb1_J0061")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0061")), "0")
        J0062.Text = IIf(IsDBNull(Rd.Item("tb1_J0062")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0062")), "0")
        J0063.Text = IIf(IsDBNull(Rd.Item("tb1_J0063")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0063")), "0")

        J0071.Text = IIf(IsDBNull(Rd.Item("tb1_J0071")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0071")), "0")
        J0072.Text = IIf(IsDBNull(Rd.Item("tb1_J0072")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0072")), "0")
        J0073.Text = IIf(IsDBNull(Rd.Item("tb1_J0073")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0073")), "0")

        J0075.Text = IIf(IsDBNull(Rd.Item("tb1_J0075")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0075")), "0")
        J0076.Text = IIf(IsDBNull(Rd.Item("tb1_J0076")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0076")), "0")

        ' J0078 and J0079 are the pair that 入力04 unlocks.
        J0078.Text = IIf(IsDBNull(Rd.Item("tb1_J0078")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0078")), "0")
        J0079.Text = IIf(IsDBNull(Rd.Item("tb1_J0079")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0079")), "0")

        J0081.Text = IIf(IsDBNull(Rd.Item("tb1_J0081")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0081")), "0")
        J0082.Text = IIf(IsDBNull(Rd.Item("tb1_J0082")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0082")), "0")
        J0083.Text = IIf(IsDBNull(Rd.Item("tb1_J0083")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0083")), "0")

        J0085.Text = IIf(IsDBNull(Rd.Item("tb1_J0085")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0085")), "0")
        J0086.Text = IIf(IsDBNull(Rd.Item("tb1_J0086")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0086")), "0")

        J0088.Text = IIf(IsDBNull(Rd.Item("tb1_J0088")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0088")), "0")
        J0089.Text = IIf(IsDBNull(Rd.Item("tb1_J0089")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0089")), "0")

        J0091.Text = IIf(IsDBNull(Rd.Item("tb1_J0091")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0091")), "0")
        J0092.Text = IIf(IsDBNull(Rd.Item("tb1_J0092")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0092")), "0")
        J0093.Text = IIf(IsDBNull(Rd.Item("tb1_J0093")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0093")), "0")

        J0095.Text = IIf(IsDBNull(Rd.Item("tb1_J0095")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0095")), "0")
        J0096.Text = IIf(IsDBNull(Rd.Item("tb1_J0096")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0096")), "0")

        ' J0098 and J0099 are unlocked by 入力05.
        J0098.Text = IIf(IsDBNull(Rd.Item("tb1_J0098")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0098")), "0")
        J0099.Text = IIf(IsDBNull(Rd.Item("tb1_J0099")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0099")), "0")

        J0101.Text = IIf(IsDBNull(Rd.Item("tb1_J0101")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0101")), "0")
        J0102.Text = IIf(IsDBNull(Rd.Item("tb1_J0102")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0102")), "0")
        J0103.Text = IIf(IsDBNull(Rd.Item("tb1_J0103")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0103")), "0")

        J0105.Text = IIf(IsDBNull(Rd.Item("tb1_J0105")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0105")), "0")
        J0106.Text = IIf(IsDBNull(Rd.Item("tb1_J0106")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0106")), "0")

        J0108.Text = IIf(IsDBNull(Rd.Item("tb1_J0108")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0108")), "0")
        J0109.Text = IIf(IsDBNull(Rd.Item("tb1_J0109")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0109")), "0")

        J0111.Text = IIf(IsDBNull(Rd.Item("tb1_J0111")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0111")), "0")
        J0112.Text = IIf(IsDBNull(Rd.Item("tb1_J0112")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0112")), "0")
        J0113.Text = IIf(IsDBNull(Rd.Item("tb1_J0113")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0113")), "0")

        J0115.Text = IIf(IsDBNull(Rd.Item("tb1_J0115")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0115")), "0")
        J0116.Text = IIf(IsDBNull(Rd.Item("tb1_J0116")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0116")), "0")

        ' J0118 and J0119 are unlocked by 入力06.
        J0118.Text = IIf(IsDBNull(Rd.Item("tb1_J0118")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0118")), "0")
        J0119.Text = IIf(IsDBNull(Rd.Item("tb1_J0119")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0119")), "0")

        J0121.Text = IIf(IsDBNull(Rd.Item("tb1_J0121")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0121")), "0")
        J0122.Text = IIf(IsDBNull(Rd.Item("tb1_J0122")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0122")), "0")
        J0123.Text = IIf(IsDBNull(Rd.Item("tb1_J0123")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0123")), "0")

        ' J0131 to J0139 is a full run of nine again. Only its eighth and ninth codes, J0138 and
        ' J0139, are tied to a flag (入力07).
        J0131.Text = IIf(IsDBNull(Rd.Item("tb1_J0131")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0131")), "0")
        J0132.Text = IIf(IsDBNull(Rd.Item("tb1_J0132")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0132")), "0")
        J0133.Text = IIf(IsDBNull(Rd.Item("tb1_J0133")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0133")), "0")
        J0134.Text = IIf(IsDBNull(Rd.Item("tb1_J0134")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0134")), "0")
        J0135.Text = IIf(IsDBNull(Rd.Item("tb1_J0135")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0135")), "0")
        J0136.Text = IIf(IsDBNull(Rd.Item("tb1_J0136")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0136")), "0")
        J0137.Text = IIf(IsDBNull(Rd.Item("tb1_J0137")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0137")), "0")
        J0138.Text = IIf(IsDBNull(Rd.Item("tb1_J0138")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0138")), "0")
        J0139.Text = IIf(IsDBNull(Rd.Item("tb1_J0139")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0139")), "0")

        J0141.Text = IIf(IsDBNull(Rd.Item("tb1_J0141")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0141")), "0")
        J0142.Text = IIf(IsDBNull(Rd.Item("tb1_J0142")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0142")), "0")
        J0143.Text = IIf(IsDBNull(Rd.Item("tb1_J0143")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0143")), "0")
        J0144.Text = IIf(IsDBNull(Rd.Item("tb1_J0144")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0144")), "0")
        J0145.Text = IIf(IsDBNull(Rd.Item("tb1_J0145")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0145")), "0")
        J0146.Text = IIf(IsDBNull(Rd.Item("tb1_J0146")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0146")), "0")
        J0147.Text = IIf(IsDBNull(Rd.Item("tb1_J0147")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0147")), "0")
        ' J0148 and J0149 are unlocked by 入力08.
        J0148.Text = IIf(IsDBNull(Rd.Item("tb1_J0148")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0148")), "0")
        J0149.Text = IIf(IsDBNull(Rd.Item("tb1_J0149")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0149")), "0")

        ' This run has only two codes, so J0153 to J0160 are not filled here.
        J0151.Text = IIf(IsDBNull(Rd.Item("tb1_J0151")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0151")), "0")
        J0152.Text = IIf(IsDBNull(Rd.Item("tb1_J0152")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0152")), "0")

        J0161.Text = IIf(IsDBNull(Rd.Item("tb1_J0161")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0161")), "0")
        J0162.Text = IIf(IsDBNull(Rd.Item("tb1_J0162")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0162")), "0")
        J0163.Text = IIf(IsDBNull(Rd.Item("tb1_J0163")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0163")), "0")

        J0165.Text = IIf(IsDBNull(Rd.Item("tb1_J0165")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0165")), "0")
        J0166.Text = IIf(IsDBNull(Rd.Item("tb1_J0166")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0166")), "0")
        J0167.Text = IIf(IsDBNull(Rd.Item("tb1_J0167")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0167")), "0")
        ' J0168 and J0169 are unlocked by 入力09.
        J0168.Text = IIf(IsDBNull(Rd.Item("tb1_J0168")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0168")), "0")
        J0169.Text = IIf(IsDBNull(Rd.Item("tb1_J0169")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0169")), "0")

        J0171.Text = IIf(IsDBNull(Rd.Item("tb1_J0171")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0171")), "0")
        J0172.Text = IIf(IsDBNull(Rd.Item("tb1_J0172")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0172")), "0")
        J0173.Text = IIf(IsDBNull(Rd.Item("tb1_J0173")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0173")), "0")

        J0175.Text = IIf(IsDBNull(Rd.Item("tb1_J0175")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0175")), "0")
        J0176.Text = IIf(IsDBNull(Rd.Item("tb1_J0176")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0176")), "0")
        J0177.Text = IIf(IsDBNull(Rd.Item("tb1_J0177")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0177")), "0")
        ' J0178 and J0179 are unlocked by 入力10.
        J0178.Text = IIf(IsDBNull(Rd.Item("tb1_J0178")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0178")), "0")
        J0179.Text = IIf(IsDBNull(Rd.Item("tb1_J0179")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0179")), "0")

        J0181.Text = IIf(IsDBNull(Rd.Item("tb1_J0181")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0181")), "0")
        J0182.Text = IIf(IsDBNull(Rd.Item("tb1_J0182")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0182")), "0")

        ' In the last run, J0191 and J0192 are grouped whole numbers, while J0193 below uses the
        ' decimal pattern.
        J0191.Text = IIf(IsDBNull(Rd.Item("tb1_J0191")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0191")), "0")
        J0192.Text = IIf(IsDBNull(Rd.Item("tb1_J0192")) = False, _
                                 String.Format("{0:###,###,###,##0}", Rd.Item("tb1_J0192")), "0")
        ' This switches back to the eight-decimal pattern used for J0001, with the same plain "0"
        ' for a null column rather than "0.00000000".
        J0193.Text = IIf(IsDBNull(Rd.Item("tb1_J0193")) = False, _
                                 String.Format("{0:###0.00000000}", Rd.Item("tb1_J0193")), "0")


        入力01.Checked = If(IsDBNull(Rd.Item("tb1_入力フラグ01")) = False, _
                                 If(Rd.Item("tb1_入力フラグ01") = 0, 0, 1), 0)
        ' The check box value above comes from a nested If, which, unlike IIf, evaluates only the
        ' branch it picks. A null gives 0, a stored 0 gives 0 and any other number gives 1, and
        ' that integer converts to False or True on assignment, so a stored 2 or -1 checks the box
        ' just as 1 does. When the box is checked, the two text boxes lose ReadOnly and get a
        ' white background so they look editable. When it is not checked, nothing is changed and
        ' both boxes keep their state.
        If 入力01.Checked = True Then
            J0018.ReadOnly = False
            J0018.Style.Add("background-color", "#FFFFFF")
            J0019.ReadOnly = False
            J0019.Style.Add("background-color", "#FFFFFF")
        End If

        入力02.Checked = If(IsDBNull(Rd.Item("tb1_入力フラグ02")) = False, _
                                 If(Rd.Item("tb1_入力フラグ02") = 0, 0, 1), 0)
        ' Same rule for 入力02 and the J0038/J0039 pair. This method only ever unlocks fields and
        ' never sets ReadOnly back to True, so unchecked flags leave their pairs untouched.
        If 入力02.Checked = True Then
            J0038.ReadOnly = False
            J0038.Style.Add("background-color", "#FFFFFF")
            J0039.ReadOnly = False
            J0039.Style.Add("background-color", "#FFFFFF")
        End If

        入力03.Checked = If(IsDBNull(Rd.Item("tb1_入力フラグ03")) = False, _
                                 If(Rd.Item("tb1_入力フラグ03") = 0, 0, 1), 0)
        ' 入力03 governs J0058 and J0059.
        If 入力03.Checked = True Then
            J0058.ReadOnly = False
            J0058.Style.Add("background-color", "#FFFFFF")
            J0059.ReadOnly = False
            J0059.Style.Add("background-color", "#FFFFFF")
        End If

        入力04.Checked = If(IsDBNull(Rd.Item("tb1_入力フラグ04")) = False, _
                                 If(Rd.Item("tb1_入力フラグ04") = 0, 0, 1), 0)
        ' 入力04 governs J0078 and J0079.
        If 入力04.Checked = True Then
            J0078.ReadOnly = False
            J0078.Style.Add("background-color", "#FFFFFF")
            J0079.ReadOnly = False
            J0079.Style.Add("background-color", "#FFFFFF")
        End If

        入力05.Checked = If(IsDBNull(Rd.Item("tb1_入力フラグ05")) = False, _
                                 If(Rd.Item("tb1_入力フラグ05") = 0, 0, 1), 0)
        ' 入力05 governs J0098 and J0099.
        If 入力05.Checked = True Then
            J0098.ReadOnly = False
            J0098.Style.Add("background-color", "#FFFFFF")
            J0099.ReadOnly = False
            J0099.Style.Add("background-color", "#FFFFFF")
        End If

        入力06.Checked = If(IsDBNull(Rd.Item("tb1_入力フラグ06")) = False, _
                                 If(Rd.Item("tb1_入力フラグ06") = 0, 0, 1), 0)
        ' 入力06 governs J0118 and J0119.
        If 入力06.Checked = True Then
            J0118.ReadOnly = False
            J0118.Style.Add("background-color", "#FFFFFF")
            J0119.ReadOnly = False
            J0119.Style.Add("background-color", "#FFFFFF")
        End If

        入力07.Checked = If(IsDBNull(Rd.Item("tb1_入力フラグ07")) = False, _
                                 If(Rd.Item("tb1_入力フラグ07") = 0, 0, 1), 0)
        ' 入力07 governs J0138 and J0139.
        If 入力07.Checked = True Then
            J0138.ReadOnly = False
            J0138.Style.Add("background-color", "#FFFFFF")
            J0139.ReadOnly = False
            J0139.Style.Add("background-color", "#FFFFFF")
        End If

        入力08.Checked = If(IsDBNull(Rd.Item("tb1_入力フラグ08")) = False, _
                                 If(Rd.Item("tb1_入力フラグ08") = 0, 0, 1), 0)
        ' 入力08 governs J0148 and J0149. The gaps between controlled pairs are not uniform (J0138,
        ' J0148, J0168, J0178), so the pair for a new flag cannot be found by pattern alone.
        If 入力08.Checked = True Then
            J0148.ReadOnly = False
            J0148.Style.Add("background-color", "#FFFFFF")
            J0149.ReadOnly = False
            J0149.Style.Add("background-color", "#FFFFFF")
        End If

        入力09.Checked = If(IsDBNull(Rd.Item("tb1_入力フラグ09")) = False, _
                                 If(Rd.Item("tb1_入力フラグ09") = 0, 0, 1), 0)
        ' 入力09 governs J0168 and J0169.
        If 入力09.Checked = True Then
            J0168.ReadOnly = False
            J0168.Style.Add("background-color", "#FFFFFF")
            J0169.ReadOnly = False
            J0169.Style.Add("background-color", "#FFFFFF")
        End If

        入力10.Checked = If(IsDBNull(Rd.Item("tb1_入力フラグ10")) = False, _
                                 If(Rd.Item("tb1_入力フラグ10") = 0, 0, 1), 0)
        ' 入力10 governs J0178 and J0179, the last of the ten flag-controlled pairs.
        If 入力10.Checked = True Then
            J0178.ReadOnly = False
            J0178.Style.Add("background-color", "#FFFFFF")
            J0179.ReadOnly = False
            J0179.Style.Add("background-color", "#FFFFFF")
        End If

        ' gupdchk is not declared in this method, so it lives beyond this call. Slot 0 is emptied
        ' and slot 1 takes the row's update-check value.
        gupdchk(0) = ""
        ' Unlike the display columns, this read has no DBNull branch, so the raw column value goes
        ' straight into slot 1.
        gupdchk(1) = Rd.Item("tb1_UPDCHK")
        ' Putting the array in session state under "UpdChk" lets later requests in the same
        ' session read the value captured from this row. This step comes after all controls are
        ' filled, so an exception while filling leaves any earlier session entry in place.
        Session("UpdChk") = gupdchk

        ' This line is reached only when every read and assignment above has succeeded.
        Return (True)
    End Function

End Class
