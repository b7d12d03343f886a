' Page code that copies one database row into the screen's text boxes, writes year captions, and
' decides which input boxes the user may edit. Gamen_Set receives an OdbcDataReader already
' positioned on a row and reads each tb1_ column by name. It turns a null into "0" and applies one
' of several number formats. The 16 whole-number values filled first then act as switches: each
' one whose text is not "0" unlocks a matching five-decimal box. Last, the row's tb1_UPDCHK value
' goes into gupdchk, and that array is stored in the session under "UpdChk".
Partial Public Class J11画
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' The caller must have moved Rd onto a row with Read, and every tb1_ column named here must be
    ''' in the result set, because the reader's name indexer throws for an unknown column. Columns
    ''' are read in the order written, so a failure part way leaves the earlier boxes already
    ''' filled. The unlock checks further down read the text set here, so the formatting lines must
    ''' run before them.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As System.Data.Odbc.OdbcDataReader) As Boolean

        ' Every assignment follows one pattern: a DBNull column shows "0", and any other value is
        ' formatted. IIf is a function, so it evaluates both result arguments before choosing; the
        ' column is formatted even when it is null, and only the chosen string is kept. Format "0"
        ' rounds away decimals and adds no grouping, so 12.4 shows as "12" and 12345 as "12345".
        J0902.Text = IIf(IsDBNull(Rd("tb1_J0902")) = False, String.Format("{0:0}", Rd("tb1_J0902")), "0")
        J0906.Text = IIf(IsDBNull(Rd("tb1_J0906")) = False, String.Format("{0:0}", Rd("tb1_J0906")), "0")
        J0901.Text = IIf(IsDBNull(Rd("tb1_J0901")) = False, String.Format("{0:0}", Rd("tb1_J0901")), "0")
        J0910.Text = IIf(IsDBNull(Rd("tb1_J0910")) = False, String.Format("{0:0}", Rd("tb1_J0910")), "0")
        J0912.Text = IIf(IsDBNull(Rd("tb1_J0912")) = False, String.Format("{0:0}", Rd("tb1_J0912")), "0")
        J0913.Text = IIf(IsDBNull(Rd("tb1_J0913")) = False, String.Format("{0:0}", Rd("tb1_J0913")), "0")
        J0914.Text = IIf(IsDBNull(Rd("tb1_J0914")) = False, String.Format("{0:0}", Rd("tb1_J0914")), "0")
        J0915.Text = IIf(IsDBNull(Rd("tb1_J0915")) = False, String.Format("{0:0}", Rd("tb1_J0915")), "0")
        J0916.Text = IIf(IsDBNull(Rd("tb1_J0916")) = False, String.Format("{0:0}", Rd("tb1_J0916")), "0")
        J0919.Text = IIf(IsDBNull(Rd("tb1_J0919")) = False, String.Format("{0:0}", Rd("tb1_J0919")), "0")

        ' These six, like the ten above, are switches that are tested later. A zero or null column
        ' must give exactly "0" here to leave the paired box locked.
        J0903.Text = IIf(IsDBNull(Rd("tb1_J0903")) = False, String.Format("{0:0}", Rd("tb1_J0903")), "0")
        J0905.Text = IIf(IsDBNull(Rd("tb1_J0905")) = False, String.Format("{0:0}", Rd("tb1_J0905")), "0")
        J0917.Text = IIf(IsDBNull(Rd("tb1_J0917")) = False, String.Format("{0:0}", Rd("tb1_J0917")), "0")
        J0907.Text = IIf(IsDBNull(Rd("tb1_J0907")) = False, String.Format("{0:0}", Rd("tb1_J0907")), "0")
        J0911.Text = IIf(IsDBNull(Rd("tb1_J0911")) = False, String.Format("{0:0}", Rd("tb1_J0911")), "0")
        J0918.Text = IIf(IsDBNull(Rd("tb1_J0918")) = False, String.Format("{0:0}", Rd("tb1_J0918")), "0")

        ' "###,###,###,##0" groups thousands and always keeps at least one digit: 1234567 becomes
        ' "1,234,567", 0 becomes "0", and any fraction is rounded off.
        J0011.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0")
        J0012.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
        J0013.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")

        J0021.Text = IIf(IsDBNull(Rd("tb1_J0021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0")
        J0023.Text = IIf(IsDBNull(Rd("tb1_J0023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")

        J0031.Text = IIf(IsDBNull(Rd("tb1_J0031")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0031")), "0")
        J0032.Text = IIf(IsDBNull(Rd("tb1_J0032")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")
        J0033.Text = IIf(IsDBNull(Rd("tb1_J0033")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0033")), "0")

        ' "#,###,##0.00000" keeps five decimals with grouping, so 1234.5 shows as "1,234.50000". A
        ' null column still shows a bare "0" rather than "0.00000", so these boxes can hold text
        ' in either shape.
        J0234.Text = IIf(IsDBNull(Rd("tb1_J0234")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0234")), "0")
        J0235.Text = IIf(IsDBNull(Rd("tb1_J0235")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0235")), "0")

        J0224.Text = IIf(IsDBNull(Rd("tb1_J0224")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0224")), "0")
        J0229.Text = IIf(IsDBNull(Rd("tb1_J0229")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0229")), "0")
        J0230.Text = IIf(IsDBNull(Rd("tb1_J0230")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0230")), "0")

        J0233.Text = IIf(IsDBNull(Rd("tb1_J0233")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0233")), "0")

        J0236.Text = IIf(IsDBNull(Rd("tb1_J0236")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0236")), "0")
        J0237.Text = IIf(IsDBNull(Rd("tb1_J0237")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0237")), "0")
        J0238.Text = IIf(IsDBNull(Rd("tb1_J0238")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0238")), "0")

        ' J0807 sits among the five-decimal boxes and is unlocked by J0919 below. J0801 and J0804
        ' are likewise paired with J0907 and J0911.
        J0807.Text = IIf(IsDBNull(Rd("tb1_J0807")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0807")), "0")
        J0226.Text = IIf(IsDBNull(Rd("tb1_J0226")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0226")), "0")
        J0228.Text = IIf(IsDBNull(Rd("tb1_J0228")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0228")), "0")
        J0239.Text = IIf(IsDBNull(Rd("tb1_J0239")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0239")), "0")

        J0801.Text = IIf(IsDBNull(Rd("tb1_J0801")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0801")), "0")
        J0804.Text = IIf(IsDBNull(Rd("tb1_J0804")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0804")), "0")

        J0240.Text = IIf(IsDBNull(Rd("tb1_J0240")) = False, String.Format("{0:#,###,##0.00000}", Rd("tb1_J0240")), "0")

        ' From here on, every amount uses the grouped whole-number format except J0073.
        J0371.Text = IIf(IsDBNull(Rd("tb1_J0371")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0371")), "0")
        J0376.Text = IIf(IsDBNull(Rd("tb1_J0376")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0376")), "0")
        J0377.Text = IIf(IsDBNull(Rd("tb1_J0377")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0377")), "0")

        J0372.Text = IIf(IsDBNull(Rd("tb1_J0372")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0372")), "0")

        J0361.Text = IIf(IsDBNull(Rd("tb1_J0361")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0361")), "0")
        J0362.Text = IIf(IsDBNull(Rd("tb1_J0362")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0362")), "0")

        J0351.Text = IIf(IsDBNull(Rd("tb1_J0351")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0351")), "0")
        J0352.Text = IIf(IsDBNull(Rd("tb1_J0352")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0352")), "0")

        J0341.Text = IIf(IsDBNull(Rd("tb1_J0341")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0341")), "0")
        J0342.Text = IIf(IsDBNull(Rd("tb1_J0342")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0342")), "0")

        J0331.Text = IIf(IsDBNull(Rd("tb1_J0331")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0331")), "0")
        J0332.Text = IIf(IsDBNull(Rd("tb1_J0332")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0332")), "0")

        J0291.Text = IIf(IsDBNull(Rd("tb1_J0291")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0291")), "0")
        J0292.Text = IIf(IsDBNull(Rd("tb1_J0292")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0292")), "0")

        J0281.Text = IIf(IsDBNull(Rd("tb1_J0281")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0281")), "0")
        J0282.Text = IIf(IsDBNull(Rd("tb1_J0282")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0282")), "0")


        J0271.Text = IIf(IsDBNull(Rd("tb1_J0271")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0271")), "0")
        J0272.Text = IIf(IsDBNull(Rd("tb1_J0272")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0272")), "0")

        J0261.Text = IIf(IsDBNull(Rd("tb1_J0261")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0261")), "0")
        J0262.Text = IIf(IsDBNull(Rd("tb1_J0262")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0262")), "0")

        J0251.Text = IIf(IsDBNull(Rd("tb1_J0251")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0251")), "0")
        J0252.Text = IIf(IsDBNull(Rd("tb1_J0252")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0252")), "0")

        J0241.Text = IIf(IsDBNull(Rd("tb1_J0241")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0241")), "0")
        J0242.Text = IIf(IsDBNull(Rd("tb1_J0242")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0242")), "0")

        J0051.Text = IIf(IsDBNull(Rd("tb1_J0051")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0")
        J0056.Text = IIf(IsDBNull(Rd("tb1_J0056")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0056")), "0")
        J0057.Text = IIf(IsDBNull(Rd("tb1_J0057")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0057")), "0")
        J0052.Text = IIf(IsDBNull(Rd("tb1_J0052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")

        J0151.Text = IIf(IsDBNull(Rd("tb1_J0151")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0")
        J0152.Text = IIf(IsDBNull(Rd("tb1_J0152")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0")

        J0601.Text = IIf(IsDBNull(Rd("tb1_J0601")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0601")), "0")
        J0606.Text = IIf(IsDBNull(Rd("tb1_J0606")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0606")), "0")
        J0607.Text = IIf(IsDBNull(Rd("tb1_J0607")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0607")), "0")

        J0602.Text = IIf(IsDBNull(Rd("tb1_J0602")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0602")), "0")

        J0061.Text = IIf(IsDBNull(Rd("tb1_J0061")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0")
        J0062.Text = IIf(IsDBNull(Rd("tb1_J0062")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0")
        J0065.Text = IIf(IsDBNull(Rd("tb1_J0065")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0065")), "0")

        J0064.Text = IIf(IsDBNull(Rd("tb1_J0064")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0064")), "0")

        J0071.Text = IIf(IsDBNull(Rd("tb1_J0071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0")
        ' "#0" gives a whole number with no thousands separators, so 1234 shows as "1234", unlike
        ' the amounts around it.
        J0073.Text = IIf(IsDBNull(Rd("tb1_J0073")) = False, String.Format("{0:#0}", Rd("tb1_J0073")), "0")
        J0072.Text = IIf(IsDBNull(Rd("tb1_J0072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")
        J0075.Text = IIf(IsDBNull(Rd("tb1_J0075")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0075")), "0")

        J0081.Text = IIf(IsDBNull(Rd("tb1_J0081")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0")
        J0082.Text = IIf(IsDBNull(Rd("tb1_J0082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")
        J0084.Text = IIf(IsDBNull(Rd("tb1_J0084")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0084")), "0")
        J0085.Text = IIf(IsDBNull(Rd("tb1_J0085")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0085")), "0")

        'ラベル表示
        Text001.Text = "(" + cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度交付済額）"
        ' Each caption passes gﾈﾝﾄﾞ to cm.GetWareki as an eight-digit yyyyMMdd string and appends
        ' 年度. Text001 wraps the same call in parentheses with 交付済額.
        Text004.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
        Text005.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
        ' Text006, Text007 and Text009 use the year two before gﾈﾝﾄﾞ. DateAdd with "yyyy" and -2
        ' subtracts two from the year and keeps the month and day, so a gﾈﾝﾄﾞ in year Y gives a
        ' yyyyMMdd string that starts with Y-2.
        Text006.Text = cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) + "年度"
        Text007.Text = cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) + "年度"
        Text008.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
        Text009.Text = cm.GetWareki(DateAdd("yyyy", -2, gﾈﾝﾄﾞ).ToString("yyyyMMdd")) + "年度"

        ' Text003 and Text012 end in 年度分, and Text002 repeats the bracketed 交付済額 wording of
        ' Text001 for the year of gﾈﾝﾄﾞ.
        Text003.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度分"
        Text002.Text = "(" + cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度交付済額）"
        Text012.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度分"

        ' Each check compares the formatted text with "0", not the raw value. A null, a zero, or a
        ' small fraction such as 0.3 that rounds to "0" leaves the paired box unchanged. Any other
        ' value sets ReadOnly to False and paints the box white. Nothing here sets ReadOnly back
        ' to True, so a box that is already editable stays editable when its switch is "0".
        If J0902.Text <> "0" Then
            J0224.ReadOnly = False
            J0224.BackColor = System.Drawing.Color.White
        End If
        If J0906.Text <> "0" Then
            J0229.ReadOnly = False
            J0229.BackColor = System.Drawing.Color.White
        End If
        If J0901.Text <> "0" Then
            J0230.ReadOnly = False
            J0230.BackColor = System.Drawing.Color.White
        End If
        If J0910.Text <> "0" Then
            J0233.ReadOnly = False
            J0233.BackColor = System.Drawing.Color.White
        End If
        If J0912.Text <> "0" Then
            J0234.ReadOnly = False
            J0234.BackColor = System.Drawing.Color.White
        End If
        If J0913.Text <> "0" Then
            J0235.ReadOnly = False
            J0235.BackColor = System.Drawing.Color.White
        End If
        If J0914.Text <> "0" Then
            J0236.ReadOnly = False
            J0236.BackColor = System.Drawing.Color.White
        End If
        If J0915.Text <> "0" Then
            J0237.ReadOnly = False
            J0237.BackColor = System.Drawing.Color.White
        End If
        If J0916.Text <> "0" Then
            J0238.ReadOnly = False
            J0238.BackColor = System.Drawing.Color.White
        End If
        ' J0919 opens J0807 rather than one of the J02 boxes. The pairing is fixed by these
        ' checks, not by any numbering rule.
        If J0919.Text <> "0" Then
            J0807.ReadOnly = False
            J0807.BackColor = System.Drawing.Color.White
        End If
        If J0903.Text <> "0" Then
            J0226.ReadOnly = False
            J0226.BackColor = System.Drawing.Color.White
        End If
        If J0905.Text <> "0" Then
            J0228.ReadOnly = False
            J0228.BackColor = System.Drawing.Color.White
        End If
        If J0917.Text <> "0" Then
            J0239.ReadOnly = False
            J0239.BackColor = System.Drawing.Color.White
        End If
        ' J0907 and J0911 unlock J0801 and J0804, and J0918 below unlocks J0240.
        If J0907.Text <> "0" Then
            J0801.ReadOnly = False
            J0801.BackColor = System.Drawing.Color.White
        End If
        If J0911.Text <> "0" Then
            J0804.ReadOnly = False
            J0804.BackColor = System.Drawing.Color.White
        End If
        If J0918.Text <> "0" Then
            J0240.ReadOnly = False
            J0240.BackColor = System.Drawing.Color.White
        End If

        ' gupdchk gets a blank first slot and the row's tb1_UPDCHK value in its second slot. Both
        ' slots are set before the array is stored in Session("UpdChk").
        gupdchk(0) = ""
        ' Unlike the display columns, tb1_UPDCHK is taken as read, with no null-to-"0"
        ' substitution and no formatting.
        gupdchk(1) = Rd("tb1_UPDCHK")
        Session("UpdChk") = gupdchk

        ' Every path that reaches this line returns True. A missing column or a reader not on a
        ' row ends the method with an exception rather than a False result.
        Return True
    End Function
End Class
