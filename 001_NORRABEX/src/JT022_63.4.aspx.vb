' Fills the page's controls from one database row read through ODBC. Gamen_Set takes an
' OdbcDataReader already positioned on a row. It copies the numeric columns of the tb1 to tb5
' column groups into the matching J controls as digit-grouped text, showing "0" for database
' nulls. It then shows the start and end dates, builds a month-range caption from them, and fills
' TNM and HNM through cm.Refer using the TCD and HCD codes. Finally it keeps each group's UPDCHK
' value in gupdchk and in Session("UpdChk"), so those values outlive this request.
Imports System.Data.Odbc

Partial Public Class JT022画63
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each column is read by name through the reader's default Item property. Rd must therefore
    ''' already be on a row (Read returned True), and every named column must exist in the result,
    ''' because a missing name throws instead of falling back to "0". The assignments run top to
    ''' bottom with no error handling, so a failure partway leaves the earlier controls filled and
    ''' the later ones unchanged.
    ''' </summary>
    Private Function Gamen_Set(Rd As OdbcDataReader) As Boolean

        ' Every count line uses the same rule. A DBNull column shows "0"; any other value goes
        ' through a custom numeric format whose commas group thousands and whose final 0 forces at
        ' least one digit, so 1234567 shows "1,234,567" and 0 shows "0". Digits beyond the
        ' pattern's length still print, and a fractional part is rounded away because the pattern
        ' has no decimal point. IIf evaluates both branches, so String.Format also runs on DBNull;
        ' it returns empty text rather than throwing, which is why this form does not fail on
        ' nulls.
        J181.Text = IIf(Not IsDBNull(Rd!tb1_J0181), String.Format("{0:###,###,##0}", Rd!tb1_J0181), "0")
        ' Controls ending in 2 and 3 use a longer pattern than those ending in 1. For whole
        ' numbers both patterns give the same text: 9876543210 becomes "9,876,543,210" under
        ' either.
        J182.Text = IIf(Not IsDBNull(Rd!tb1_J0182), String.Format("{0:###,###,###,##0}", Rd!tb1_J0182), "0")
        J183.Text = IIf(Not IsDBNull(Rd!tb1_J0183), String.Format("{0:###,###,###,##0}", Rd!tb1_J0183), "0")
        J191.Text = IIf(Not IsDBNull(Rd!tb1_J0191), String.Format("{0:###,###,##0}", Rd!tb1_J0191), "0")
        J192.Text = IIf(Not IsDBNull(Rd!tb1_J0192), String.Format("{0:###,###,###,##0}", Rd!tb1_J0192), "0")
        J193.Text = IIf(Not IsDBNull(Rd!tb1_J0193), String.Format("{0:###,###,###,##0}", Rd!tb1_J0193), "0")
        J201.Text = IIf(Not IsDBNull(Rd!tb1_J0201), String.Format("{0:###,###,##0}", Rd!tb1_J0201), "0")
        J202.Text = IIf(Not IsDBNull(Rd!tb1_J0202), String.Format("{0:###,###,###,##0}", Rd!tb1_J0202), "0")
        J203.Text = IIf(Not IsDBNull(Rd!tb1_J0203), String.Format("{0:###,###,###,##0}", Rd!tb1_J0203), "0")
        J211.Text = IIf(Not IsDBNull(Rd!tb1_J0211), String.Format("{0:###,###,##0}", Rd!tb1_J0211), "0")
        J212.Text = IIf(Not IsDBNull(Rd!tb1_J0212), String.Format("{0:###,###,###,##0}", Rd!tb1_J0212), "0")
        J213.Text = IIf(Not IsDBNull(Rd!tb1_J0213), String.Format("{0:###,###,###,##0}", Rd!tb1_J0213), "0")

        ' Column names carry the prefixes tb1 to tb5, the same prefixes whose UPDCHK values are
        ' saved at the end. The control name is the column name without the prefix and without the
        ' leading zero of a three-digit code, so tb1_J0221 lands in J221.
        J221.Text = IIf(Not IsDBNull(Rd!tb1_J0221), String.Format("{0:###,###,##0}", Rd!tb1_J0221), "0")
        J222.Text = IIf(Not IsDBNull(Rd!tb1_J0222), String.Format("{0:###,###,###,##0}", Rd!tb1_J0222), "0")
        J223.Text = IIf(Not IsDBNull(Rd!tb1_J0223), String.Format("{0:###,###,###,##0}", Rd!tb1_J0223), "0")
        J231.Text = IIf(Not IsDBNull(Rd!tb1_J0231), String.Format("{0:###,###,##0}", Rd!tb1_J0231), "0")
        J232.Text = IIf(Not IsDBNull(Rd!tb1_J0232), String.Format("{0:###,###,###,##0}", Rd!tb1_J0232), "0")
        J233.Text = IIf(Not IsDBNull(Rd!tb1_J0233), String.Format("{0:###,###,###,##0}", Rd!tb1_J0233), "0")
        J241.Text = IIf(Not IsDBNull(Rd!tb1_J0241), String.Format("{0:###,###,##0}", Rd!tb1_J0241), "0")
        J242.Text = IIf(Not IsDBNull(Rd!tb1_J0242), String.Format("{0:###,###,###,##0}", Rd!tb1_J0242), "0")
        J243.Text = IIf(Not IsDBNull(Rd!tb1_J0243), String.Format("{0:###,###,###,##0}", Rd!tb1_J0243), "0")
        J251.Text = IIf(Not IsDBNull(Rd!tb1_J0251), String.Format("{0:###,###,##0}", Rd!tb1_J0251), "0")
        J252.Text = IIf(Not IsDBNull(Rd!tb1_J0252), String.Format("{0:###,###,###,##0}", Rd!tb1_J0252), "0")
        J253.Text = IIf(Not IsDBNull(Rd!tb1_J0253), String.Format("{0:###,###,###,##0}", Rd!tb1_J0253), "0")

        ' The tb5 block sits between the tb1 and tb2 blocks. The order of the blocks does not
        ' affect the result because each line writes a different control, but each prefixed name
        ' must match a column in the reader or the read throws.
        J2091.Text = IIf(Not IsDBNull(Rd!tb5_J2091), String.Format("{0:###,###,##0}", Rd!tb5_J2091), "0")
        J2092.Text = IIf(Not IsDBNull(Rd!tb5_J2092), String.Format("{0:###,###,###,##0}", Rd!tb5_J2092), "0")
        J2093.Text = IIf(Not IsDBNull(Rd!tb5_J2093), String.Format("{0:###,###,###,##0}", Rd!tb5_J2093), "0")
        J2101.Text = IIf(Not IsDBNull(Rd!tb5_J2101), String.Format("{0:###,###,##0}", Rd!tb5_J2101), "0")
        J2102.Text = IIf(Not IsDBNull(Rd!tb5_J2102), String.Format("{0:###,###,###,##0}", Rd!tb5_J2102), "0")
        J2103.Text = IIf(Not IsDBNull(Rd!tb5_J2103), String.Format("{0:###,###,###,##0}", Rd!tb5_J2103), "0")
        J2111.Text = IIf(Not IsDBNull(Rd!tb5_J2111), String.Format("{0:###,###,##0}", Rd!tb5_J2111), "0")
        J2112.Text = IIf(Not IsDBNull(Rd!tb5_J2112), String.Format("{0:###,###,###,##0}", Rd!tb5_J2112), "0")
        J2113.Text = IIf(Not IsDBNull(Rd!tb5_J2113), String.Format("{0:###,###,###,##0}", Rd!tb5_J2113), "0")

        J2121.Text = IIf(Not IsDBNull(Rd!tb5_J2121), String.Format("{0:###,###,##0}", Rd!tb5_J2121), "0")
        J2122.Text = IIf(Not IsDBNull(Rd!tb5_J2122), String.Format("{0:###,###,###,##0}", Rd!tb5_J2122), "0")
        J2123.Text = IIf(Not IsDBNull(Rd!tb5_J2123), String.Format("{0:###,###,###,##0}", Rd!tb5_J2123), "0")
        J2131.Text = IIf(Not IsDBNull(Rd!tb5_J2131), String.Format("{0:###,###,##0}", Rd!tb5_J2131), "0")
        J2132.Text = IIf(Not IsDBNull(Rd!tb5_J2132), String.Format("{0:###,###,###,##0}", Rd!tb5_J2132), "0")
        J2133.Text = IIf(Not IsDBNull(Rd!tb5_J2133), String.Format("{0:###,###,###,##0}", Rd!tb5_J2133), "0")
        J2141.Text = IIf(Not IsDBNull(Rd!tb5_J2141), String.Format("{0:###,###,##0}", Rd!tb5_J2141), "0")
        J2142.Text = IIf(Not IsDBNull(Rd!tb5_J2142), String.Format("{0:###,###,###,##0}", Rd!tb5_J2142), "0")
        J2143.Text = IIf(Not IsDBNull(Rd!tb5_J2143), String.Format("{0:###,###,###,##0}", Rd!tb5_J2143), "0")
        J2151.Text = IIf(Not IsDBNull(Rd!tb5_J2151), String.Format("{0:###,###,##0}", Rd!tb5_J2151), "0")
        J2152.Text = IIf(Not IsDBNull(Rd!tb5_J2152), String.Format("{0:###,###,###,##0}", Rd!tb5_J2152), "0")
        J2153.Text = IIf(Not IsDBNull(Rd!tb5_J2153), String.Format("{0:###,###,###,##0}", Rd!tb5_J2153), "0")
        J2161.Text = IIf(Not IsDBNull(Rd!tb5_J2161), String.Format("{0:###,###,##0}", Rd!tb5_J2161), "0")
        J2162.Text = IIf(Not IsDBNull(Rd!tb5_J2162), String.Format("{0:###,###,###,##0}", Rd!tb5_J2162), "0")
        J2163.Text = IIf(Not IsDBNull(Rd!tb5_J2163), String.Format("{0:###,###,###,##0}", Rd!tb5_J2163), "0")

        ' The tb2 group covers two ranges, J076 to J083 and J309 to J316. Each field is again
        ' split into parts 1, 2 and 3 under the same null-to-"0" rule.
        J761.Text = IIf(Not IsDBNull(Rd!tb2_J0761), String.Format("{0:###,###,##0}", Rd!tb2_J0761), "0")
        J762.Text = IIf(Not IsDBNull(Rd!tb2_J0762), String.Format("{0:###,###,###,##0}", Rd!tb2_J0762), "0")
        J763.Text = IIf(Not IsDBNull(Rd!tb2_J0763), String.Format("{0:###,###,###,##0}", Rd!tb2_J0763), "0")
        J771.Text = IIf(Not IsDBNull(Rd!tb2_J0771), String.Format("{0:###,###,##0}", Rd!tb2_J0771), "0")
        J772.Text = IIf(Not IsDBNull(Rd!tb2_J0772), String.Format("{0:###,###,###,##0}", Rd!tb2_J0772), "0")
        J773.Text = IIf(Not IsDBNull(Rd!tb2_J0773), String.Format("{0:###,###,###,##0}", Rd!tb2_J0773), "0")

        J781.Text = IIf(Not IsDBNull(Rd!tb2_J0781), String.Format("{0:###,###,##0}", Rd!tb2_J0781), "0")
        J782.Text = IIf(Not IsDBNull(Rd!tb2_J0782), String.Format("{0:###,###,###,##0}", Rd!tb2_J0782), "0")
        J783.Text = IIf(Not IsDBNull(Rd!tb2_J0783), String.Format("{0:###,###,###,##0}", Rd!tb2_J0783), "0")
        J791.Text = IIf(Not IsDBNull(Rd!tb2_J0791), String.Format("{0:###,###,##0}", Rd!tb2_J0791), "0")
        J792.Text = IIf(Not IsDBNull(Rd!tb2_J0792), String.Format("{0:###,###,###,##0}", Rd!tb2_J0792), "0")
        J793.Text = IIf(Not IsDBNull(Rd!tb2_J0793), String.Format("{0:###,###,###,##0}", Rd!tb2_J0793), "0")

        J801.Text = IIf(Not IsDBNull(Rd!tb2_J0801), String.Format("{0:###,###,##0}", Rd!tb2_J0801), "0")
        J802.Text = IIf(Not IsDBNull(Rd!tb2_J0802), String.Format("{0:###,###,###,##0}", Rd!tb2_J0802), "0")
        J803.Text = IIf(Not IsDBNull(Rd!tb2_J0803), String.Format("{0:###,###,###,##0}", Rd!tb2_J0803), "0")
        J811.Text = IIf(Not IsDBNull(Rd!tb2_J0811), String.Format("{0:###,###,##0}", Rd!tb2_J0811), "0")
        J812.Text = IIf(Not IsDBNull(Rd!tb2_J0812), String.Format("{0:###,###,###,##0}", Rd!tb2_J0812), "0")
        J813.Text = IIf(Not IsDBNull(Rd!tb2_J0813), String.Format("{0:###,###,###,##0}", Rd!tb2_J0813), "0")

        J821.Text = IIf(Not IsDBNull(Rd!tb2_J0821), String.Format("{0:###,###,##0}", Rd!tb2_J0821), "0")
        J822.Text = IIf(Not IsDBNull(Rd!tb2_J0822), String.Format("{0:###,###,###,##0}", Rd!tb2_J0822), "0")
        J823.Text = IIf(Not IsDBNull(Rd!tb2_J0823), String.Format("{0:###,###,###,##0}", Rd!tb2_J0823), "0")
        J831.Text = IIf(Not IsDBNull(Rd!tb2_J0831), String.Format("{0:###,###,##0}", Rd!tb2_J0831), "0")
        J832.Text = IIf(Not IsDBNull(Rd!tb2_J0832), String.Format("{0:###,###,###,##0}", Rd!tb2_J0832), "0")
        J833.Text = IIf(Not IsDBNull(Rd!tb2_J0833), String.Format("{0:###,###,###,##0}", Rd!tb2_J0833), "0")

        ' Four-digit codes keep all their digits in the control name, so tb2_J3091 fills J3091,
        ' unlike the J0xxx columns above, which drop the zero.
        J3091.Text = IIf(Not IsDBNull(Rd!tb2_J3091), String.Format("{0:###,###,##0}", Rd!tb2_J3091), "0")
        J3092.Text = IIf(Not IsDBNull(Rd!tb2_J3092), String.Format("{0:###,###,###,##0}", Rd!tb2_J3092), "0")
        J3093.Text = IIf(Not IsDBNull(Rd!tb2_J3093), String.Format("{0:###,###,###,##0}", Rd!tb2_J3093), "0")
        J3101.Text = IIf(Not IsDBNull(Rd!tb2_J3101), String.Format("{0:###,###,##0}", Rd!tb2_J3101), "0")
        J3102.Text = IIf(Not IsDBNull(Rd!tb2_J3102), String.Format("{0:###,###,###,##0}", Rd!tb2_J3102), "0")
        J3103.Text = IIf(Not IsDBNull(Rd!tb2_J3103), String.Format("{0:###,###,###,##0}", Rd!tb2_J3103), "0")
        J3111.Text = IIf(Not IsDBNull(Rd!tb2_J3111), String.Format("{0:###,###,##0}", Rd!tb2_J3111), "0")
        J3112.Text = IIf(Not IsDBNull(Rd!tb2_J3112), String.Format("{0:###,###,###,##0}", Rd!tb2_J3112), "0")
        J3113.Text = IIf(Not IsDBNull(Rd!tb2_J3113), String.Format("{0:###,###,###,##0}", Rd!tb2_J3113), "0")

        J3121.Text = IIf(Not IsDBNull(Rd!tb2_J3121), String.Format("{0:###,###,##0}", Rd!tb2_J3121), "0")
        J3122.Text = IIf(Not IsDBNull(Rd!tb2_J3122), String.Format("{0:###,###,###,##0}", Rd!tb2_J3122), "0")
        J3123.Text = IIf(Not IsDBNull(Rd!tb2_J3123), String.Format("{0:###,###,###,##0}", Rd!tb2_J3123), "0")
        J3131.Text = IIf(Not IsDBNull(Rd!tb2_J3131), String.Format("{0:###,###,##0}", Rd!tb2_J3131), "0")
        J3132.Text = IIf(Not IsDBNull(Rd!tb2_J3132), String.Format("{0:###,###,###,##0}", Rd!tb2_J3132), "0")
        J3133.Text = IIf(Not IsDBNull(Rd!tb2_J3133), String.Format("{0:###,###,###,##0}", Rd!tb2_J3133), "0")
        J3141.Text = IIf(Not IsDBNull(Rd!tb2_J3141), String.Format("{0:###,###,##0}", Rd!tb2_J3141), "0")
        J3142.Text = IIf(Not IsDBNull(Rd!tb2_J3142), String.Format("{0:###,###,###,##0}", Rd!tb2_J3142), "0")
        J3143.Text = IIf(Not IsDBNull(Rd!tb2_J3143), String.Format("{0:###,###,###,##0}", Rd!tb2_J3143), "0")
        J3151.Text = IIf(Not IsDBNull(Rd!tb2_J3151), String.Format("{0:###,###,##0}", Rd!tb2_J3151), "0")
        J3152.Text = IIf(Not IsDBNull(Rd!tb2_J3152), String.Format("{0:###,###,###,##0}", Rd!tb2_J3152), "0")
        J3153.Text = IIf(Not IsDBNull(Rd!tb2_J3153), String.Format("{0:###,###,###,##0}", Rd!tb2_J3153), "0")
        J3161.Text = IIf(Not IsDBNull(Rd!tb2_J3161), String.Format("{0:###,###,##0}", Rd!tb2_J3161), "0")
        J3162.Text = IIf(Not IsDBNull(Rd!tb2_J3162), String.Format("{0:###,###,###,##0}", Rd!tb2_J3162), "0")
        J3163.Text = IIf(Not IsDBNull(Rd!tb2_J3163), String.Format("{0:###,###,###,##0}", Rd!tb2_J3163), "0")

        ' The tb3 group also spans two ranges, J084 to J091 here and J109 to J116 further down,
        ' each with the same three parts per field.
        J841.Text = IIf(Not IsDBNull(Rd!tb3_J0841), String.Format("{0:###,###,##0}", Rd!tb3_J0841), "0")
        J842.Text = IIf(Not IsDBNull(Rd!tb3_J0842), String.Format("{0:###,###,###,##0}", Rd!tb3_J0842), "0")
        J843.Text = IIf(Not IsDBNull(Rd!tb3_J0843), String.Format("{0:###,###,###,##0}", Rd!tb3_J0843), "0")
        J851.Text = IIf(Not IsDBNull(Rd!tb3_J0851), String.Format("{0:###,###,##0}", Rd!tb3_J0851), "0")
        J852.Text = IIf(Not IsDBNull(Rd!tb3_J0852), String.Format("{0:###,###,###,##0}", Rd!tb3_J0852), "0")
        J853.Text = IIf(Not IsDBNull(Rd!tb3_J0853), String.Format("{0:###,###,###,##0}", Rd!tb3_J0853), "0")

        J861.Text = IIf(Not IsDBNull(Rd!tb3_J0861), String.Format("{0:###,###,##0}", Rd!tb3_J0861), "0")
        J862.Text = IIf(Not IsDBNull(Rd!tb3_J0862), String.Format("{0:###,###,###,##0}", Rd!tb3_J0862), "0")
        J863.Text = IIf(Not IsDBNull(Rd!tb3_J0863), String.Format("{0:###,###,###,##0}", Rd!tb3_J0863), "0")
        J871.Text = IIf(Not IsDBNull(Rd!tb3_J0871), String.Format("{0:###,###,##0}", Rd!tb3_J0871), "0")
        J872.Text = IIf(Not IsDBNull(Rd!tb3_J0872), String.Format("{0:###,###,###,##0}", Rd!tb3_J0872), "0")
        J873.Text = IIf(Not IsDBNull(Rd!tb3_J0873), String.Format("{0:###,###,###,##0}", Rd!tb3_J0873), "0")
        J881.Text = IIf(Not IsDBNull(Rd!tb3_J0881), String.Format("{0:###,###,##0}", Rd!tb3_J0881), "0")
        J882.Text = IIf(Not IsDBNull(Rd!tb3_J0882), String.Format("{0:###,###,###,##0}", Rd!tb3_J0882), "0")
        J883.Text = IIf(Not IsDBNull(Rd!tb3_J0883), String.Format("{0:###,###,###,##0}", Rd!tb3_J0883), "0")

        J891.Text = IIf(Not IsDBNull(Rd!tb3_J0891), String.Format("{0:###,###,##0}", Rd!tb3_J0891), "0")
        J892.Text = IIf(Not IsDBNull(Rd!tb3_J0892), String.Format("{0:###,###,###,##0}", Rd!tb3_J0892), "0")
        J893.Text = IIf(Not IsDBNull(Rd!tb3_J0893), String.Format("{0:###,###,###,##0}", Rd!tb3_J0893), "0")
        J901.Text = IIf(Not IsDBNull(Rd!tb3_J0901), String.Format("{0:###,###,##0}", Rd!tb3_J0901), "0")
        J902.Text = IIf(Not IsDBNull(Rd!tb3_J0902), String.Format("{0:###,###,###,##0}", Rd!tb3_J0902), "0")
        J903.Text = IIf(Not IsDBNull(Rd!tb3_J0903), String.Format("{0:###,###,###,##0}", Rd!tb3_J0903), "0")
        J911.Text = IIf(Not IsDBNull(Rd!tb3_J0911), String.Format("{0:###,###,##0}", Rd!tb3_J0911), "0")
        J912.Text = IIf(Not IsDBNull(Rd!tb3_J0912), String.Format("{0:###,###,###,##0}", Rd!tb3_J0912), "0")
        J913.Text = IIf(Not IsDBNull(Rd!tb3_J0913), String.Format("{0:###,###,###,##0}", Rd!tb3_J0913), "0")

        J1091.Text = IIf(Not IsDBNull(Rd!tb3_J1091), String.Format("{0:###,###,##0}", Rd!tb3_J1091), "0")
        J1092.Text = IIf(Not IsDBNull(Rd!tb3_J1092), String.Format("{0:###,###,###,##0}", Rd!tb3_J1092), "0")
        J1093.Text = IIf(Not IsDBNull(Rd!tb3_J1093), String.Format("{0:###,###,###,##0}", Rd!tb3_J1093), "0")
        J1101.Text = IIf(Not IsDBNull(Rd!tb3_J1101), String.Format("{0:###,###,##0}", Rd!tb3_J1101), "0")
        J1102.Text = IIf(Not IsDBNull(Rd!tb3_J1102), String.Format("{0:###,###,###,##0}", Rd!tb3_J1102), "0")
        J1103.Text = IIf(Not IsDBNull(Rd!tb3_J1103), String.Format("{0:###,###,###,##0}", Rd!tb3_J1103), "0")
        J1111.Text = IIf(Not IsDBNull(Rd!tb3_J1111), String.Format("{0:###,###,##0}", Rd!tb3_J1111), "0")
        J1112.Text = IIf(Not IsDBNull(Rd!tb3_J1112), String.Format("{0:###,###,###,##0}", Rd!tb3_J1112), "0")
        J1113.Text = IIf(Not IsDBNull(Rd!tb3_J1113), String.Format("{0:###,###,###,##0}", Rd!tb3_J1113), "0")

        J1121.Text = IIf(Not IsDBNull(Rd!tb3_J1121), String.Format("{0:###,###,##0}", Rd!tb3_J1121), "0")
        J1122.Text = IIf(Not IsDBNull(Rd!tb3_J1122), String.Format("{0:###,###,###,##0}", Rd!tb3_J1122), "0")
        J1123.Text = IIf(Not IsDBNull(Rd!tb3_J1123), String.Format("{0:###,###,###,##0}", Rd!tb3_J1123), "0")
        J1131.Text = IIf(Not IsDBNull(Rd!tb3_J1131), String.Format("{0:###,###,##0}", Rd!tb3_J1131), "0")
        J1132.Text = IIf(Not IsDBNull(Rd!tb3_J1132), String.Format("{0:###,###,###,##0}", Rd!tb3_J1132), "0")
        J1133.Text = IIf(Not IsDBNull(Rd!tb3_J1133), String.Format("{0:###,###,###,##0}", Rd!tb3_J1133), "0")
        J1141.Text = IIf(Not IsDBNull(Rd!tb3_J1141), String.Format("{0:###,###,##0}", Rd!tb3_J1141), "0")
        J1142.Text = IIf(Not IsDBNull(Rd!tb3_J1142), String.Format("{0:###,###,###,##0}", Rd!tb3_J1142), "0")
        J1143.Text = IIf(Not IsDBNull(Rd!tb3_J1143), String.Format("{0:###,###,###,##0}", Rd!tb3_J1143), "0")
        J1151.Text = IIf(Not IsDBNull(Rd!tb3_J1151), String.Format("{0:###,###,##0}", Rd!tb3_J1151), "0")
        J1152.Text = IIf(Not IsDBNull(Rd!tb3_J1152), String.Format("{0:###,###,###,##0}", Rd!tb3_J1152), "0")
        J1153.Text = IIf(Not IsDBNull(Rd!tb3_J1153), String.Format("{0:###,###,###,##0}", Rd!tb3_J1153), "0")
        J1161.Text = IIf(Not IsDBNull(Rd!tb3_J1161), String.Format("{0:###,###,##0}", Rd!tb3_J1161), "0")
        J1162.Text = IIf(Not IsDBNull(Rd!tb3_J1162), String.Format("{0:###,###,###,##0}", Rd!tb3_J1162), "0")
        J1163.Text = IIf(Not IsDBNull(Rd!tb3_J1163), String.Format("{0:###,###,###,##0}", Rd!tb3_J1163), "0")

        ' The tb4 group has a single range, J092 to J099, formatted like the others.
        J921.Text = IIf(Not IsDBNull(Rd!tb4_J0921), String.Format("{0:###,###,##0}", Rd!tb4_J0921), "0")
        J922.Text = IIf(Not IsDBNull(Rd!tb4_J0922), String.Format("{0:###,###,###,##0}", Rd!tb4_J0922), "0")
        J923.Text = IIf(Not IsDBNull(Rd!tb4_J0923), String.Format("{0:###,###,###,##0}", Rd!tb4_J0923), "0")
        J931.Text = IIf(Not IsDBNull(Rd!tb4_J0931), String.Format("{0:###,###,##0}", Rd!tb4_J0931), "0")
        J932.Text = IIf(Not IsDBNull(Rd!tb4_J0932), String.Format("{0:###,###,###,##0}", Rd!tb4_J0932), "0")
        J933.Text = IIf(Not IsDBNull(Rd!tb4_J0933), String.Format("{0:###,###,###,##0}", Rd!tb4_J0933), "0")
        J941.Text = IIf(Not IsDBNull(Rd!tb4_J0941), String.Format("{0:###,###,##0}", Rd!tb4_J0941), "0")
        J942.Text = IIf(Not IsDBNull(Rd!tb4_J0942), String.Format("{0:###,###,###,##0}", Rd!tb4_J0942), "0")
        J943.Text = IIf(Not IsDBNull(Rd!tb4_J0943), String.Format("{0:###,###,###,##0}", Rd!tb4_J0943), "0")
        J951.Text = IIf(Not IsDBNull(Rd!tb4_J0951), String.Format("{0:###,###,##0}", Rd!tb4_J0951), "0")
        J952.Text = IIf(Not IsDBNull(Rd!tb4_J0952), String.Format("{0:###,###,###,##0}", Rd!tb4_J0952), "0")
        J953.Text = IIf(Not IsDBNull(Rd!tb4_J0953), String.Format("{0:###,###,###,##0}", Rd!tb4_J0953), "0")

        J961.Text = IIf(Not IsDBNull(Rd!tb4_J0961), String.Format("{0:###,###,##0}", Rd!tb4_J0961), "0")
        J962.Text = IIf(Not IsDBNull(Rd!tb4_J0962), String.Format("{0:###,###,###,##0}", Rd!tb4_J0962), "0")
        J963.Text = IIf(Not IsDBNull(Rd!tb4_J0963), String.Format("{0:###,###,###,##0}", Rd!tb4_J0963), "0")
        J971.Text = IIf(Not IsDBNull(Rd!tb4_J0971), String.Format("{0:###,###,##0}", Rd!tb4_J0971), "0")
        J972.Text = IIf(Not IsDBNull(Rd!tb4_J0972), String.Format("{0:###,###,###,##0}", Rd!tb4_J0972), "0")
        J973.Text = IIf(Not IsDBNull(Rd!tb4_J0973), String.Format("{0:###,###,###,##0}", Rd!tb4_J0973), "0")
        J981.Text = IIf(Not IsDBNull(Rd!tb4_J0981), String.Format("{0:###,###,##0}", Rd!tb4_J0981), "0")
        J982.Text = IIf(Not IsDBNull(Rd!tb4_J0982), String.Format("{0:###,###,###,##0}", Rd!tb4_J0982), "0")
        J983.Text = IIf(Not IsDBNull(Rd!tb4_J0983), String.Format("{0:###,###,###,##0}", Rd!tb4_J0983), "0")
        J991.Text = IIf(Not IsDBNull(Rd!tb4_J0991), String.Format("{0:###,###,##0}", Rd!tb4_J0991), "0")
        J992.Text = IIf(Not IsDBNull(Rd!tb4_J0992), String.Format("{0:###,###,###,##0}", Rd!tb4_J0992), "0")
        J993.Text = IIf(Not IsDBNull(Rd!tb4_J0993), String.Format("{0:###,###,###,##0}", Rd!tb4_J0993), "0")

        ' In this custom date format "/" stands for the current culture's date separator, not a
        ' fixed slash. A DBNull date gives empty text, and that empty text is what the range
        ' caption below tests for.
        STUKI.Text = IIf(Not IsDBNull(Rd!tb1_STUKI), String.Format("{0:yyyy/MM/dd}", Rd!tb1_STUKI), "")
        ETUKI.Text = IIf(Not IsDBNull(Rd!tb1_ETUKI), String.Format("{0:yyyy/MM/dd}", Rd!tb1_ETUKI), "")

        ' The caption joins the text cm.GetWareki returns for gﾈﾝﾄﾞ, formatted as yyyyMMdd, with
        ' the literal 年度. The control is hidden right after, so it keeps the value but is not
        ' rendered to the browser.
        NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"
        ' The range caption below is built only when both date texts are non-empty. DateTime.Parse
        ' reads them back with the current culture, the same one that wrote the separator. Each
        ' end is the cm.GetWareki text for that date plus ToString("年MM月分"), in which 年, 月 and 分
        ' are literal characters, so a start in month 4 adds 年04月分. The two ends are joined by a
        ' full-width ～ inside full-width brackets. If either date is missing, the caption is
        ' cleared.
        NENDO.Visible = False

        '会計年月
        If STUKI.Text <> "" AndAlso ETUKI.Text <> "" Then
            年月範囲1.Text = "（" & cm.GetWareki(DateTime.Parse(STUKI.Text).ToString("yyyyMMdd")) & Date.Parse(STUKI.Text).ToString("年MM月分") & "　～　" & cm.GetWareki(DateTime.Parse(ETUKI.Text).ToString("yyyyMMdd")) & Date.Parse(ETUKI.Text).ToString("年MM月分") & "）"
        Else
            年月範囲1.Text = ""
        End If
        NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) & "年度"

        '都道府県,保険者
        Dim tcdValue As String = Long.Parse(TCD.Text, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
        ' This line and the one above require TCD and HCD to hold integer text. Long.Parse with
        ' NumberStyles.Integer accepts surrounding white space and a leading sign, so " 05 "
        ' becomes "5". Empty or non-numeric text throws FormatException, and a number outside the
        ' Long range throws OverflowException. Because the string is rebuilt from the parsed
        ' number, only digits and an optional minus sign are concatenated into the condition text
        ' below.
        Dim hcdValue As String = Long.Parse(HCD.Text, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
        ' Each cm.Refer call receives a table name, the column to return, a condition string and
        ' an empty fourth argument. TNM is keyed on TCD alone, while HNM needs TCD and HCD joined
        ' with And.
        TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD=" & tcdValue, "")
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "TCD=" & tcdValue & " And HCD=" & hcdValue, "")

        ' Slot 0 is set to empty text, and slots 1 to 5 take the UPDCHK column of tb1 to tb5 in
        ' that order, so each index equals its prefix number. gupdchk must allow index 5.
        gupdchk(0) = ""
        gupdchk(1) = Rd!tb1_UPDCHK
        gupdchk(2) = Rd!tb2_UPDCHK
        gupdchk(3) = Rd!tb3_UPDCHK
        gupdchk(4) = Rd!tb4_UPDCHK
        gupdchk(5) = Rd!tb5_UPDCHK

        ' Storing the array under the UpdChk key makes these values available to later requests in
        ' the same session. Each call replaces the previous entry.
        Session("UpdChk") = gupdchk

        ' True is the only value returned; every failure above leaves through an exception
        ' instead.
        Return True
    End Function


End Class
