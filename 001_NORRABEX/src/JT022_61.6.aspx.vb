' Fills one results page from a single database row. Gamen_Set receives an OdbcDataReader that the
' caller has already moved onto a row. It copies each numeric column of the tb1_ to tb5_ sets into
' its label as comma-grouped text, writes the period start and end dates, and builds a period
' caption from them and from gﾈﾝﾄﾞ through cm.GetWareki. It then parses the code text already in
' the TCD and HCD labels and passes it to cm.Refer to fill the two name labels, so those labels
' must hold codes before the call. Finally the five tbn_UPDCHK values go into gupdchk and session
' state, and since nothing catches errors, the first failing line ends the whole method.
Imports System.Data.Odbc
Imports NORRABEX.Common

Partial Public Class JT022画61
    Inherits System.Web.UI.Page

#Region "Gamen_Set"
    ''' <summary>
    ''' 画面に値を設定する
    ''' </summary>
    ''' <param name="Rd">オブジェクト</param>
    ''' <returns>True=正常⇒画面表示/False=異常データあり</returns>
    ''' <remarks></remarks>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' Each label gets one column of the single current row, formatted with thousands
        ' separators, e.g. 1234567 becomes "1,234,567". A DBNull column shows "0" rather than
        ' blank. IIf evaluates both arguments, so String.Format runs even for DBNull, but the
        ' False branch is what gets used. A column name that is not in the reader's result throws
        ' IndexOutOfRangeException, so every name here must exist in the query.
        J011.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,##0}", Rd("tb1_J0011")), "0")
        ' The longer pattern gives the same text as the shorter one for any value. Extra #
        ' positions add no padding, and digits beyond the pattern are still printed and grouped,
        ' e.g. 1234567890 gives "1,234,567,890" with either pattern. The pattern has no decimal
        ' point, so fractions are rounded off for display, e.g. 1234.6 shows as "1,235".
        J012.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0")
        ' A stored zero formats as "0" because the last placeholder in the pattern is 0, not #. A
        ' zero column and a null column therefore show the same text, and the label alone cannot
        ' tell them apart.
        J013.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0")
        ' The pattern has a single section, so negative values get a leading minus sign and the
        ' usual grouping, e.g. -1234567 shows as "-1,234,567". No separate negative or zero format
        ' applies.
        J014.Text = IIf(IsDBNull(Rd("tb1_J0014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0014")), "0")
        ' String.Format here uses the current thread culture, so the group separator is the
        ' culture's own, e.g. a comma under a Japanese or English culture. A culture with another
        ' separator changes every label on the page.
        J017.Text = IIf(IsDBNull(Rd("tb1_J0017")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0017")), "0")

        ' Each group fills the cells ending in 1, 2, 3, 4 and 7. A three-digit label such as J301
        ' reads the four-digit column ending the same way (tb1_J0301), so the label drops the
        ' leading zero of the column number.
        J301.Text = IIf(IsDBNull(Rd("tb1_J0301")) = False, String.Format("{0:###,###,##0}", Rd("tb1_J0301")), "0")
        ' IIf returns Object, and the result is assigned to a String property. That assignment
        ' relies on Visual Basic's implicit conversion, which is applied to every label line in
        ' this method.
        J302.Text = IIf(IsDBNull(Rd("tb1_J0302")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0302")), "0")
        ' Each line fetches its column twice by name, once for IsDBNull and once for
        ' String.Format. A rename in the query must be made in both places on the line, or the two
        ' lookups disagree and one of them throws.
        J303.Text = IIf(IsDBNull(Rd("tb1_J0303")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0303")), "0")
        ' The numeric pattern only takes effect when the column comes back as a number type. A
        ' column returned as text is not formattable with this pattern and would appear as its raw
        ' string, with no grouping.
        J304.Text = IIf(IsDBNull(Rd("tb1_J0304")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0304")), "0")
        ' If any line in this method throws, labels above it keep their new text, and labels below
        ' it keep whatever they held before. Session("UpdChk") is written near the end, so it is
        ' not updated either.
        J307.Text = IIf(IsDBNull(Rd("tb1_J0307")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0307")), "0")

        ' This group has no cell ending in 2. Both the label and the tb1_J0022 column are left
        ' out, and the same gap recurs in J333, J2021, J3021, J421, J1021 and J511. A cell added
        ' here needs both a label on the page and a column in the query.
        J021.Text = IIf(IsDBNull(Rd("tb1_J0021")) = False, String.Format("{0:###,###,##0}", Rd("tb1_J0021")), "0")
        J023.Text = IIf(IsDBNull(Rd("tb1_J0023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0")
        J024.Text = IIf(IsDBNull(Rd("tb1_J0024")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0024")), "0")
        J027.Text = IIf(IsDBNull(Rd("tb1_J0027")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0027")), "0")

        ' J031 reads tb1_J0031, while J301 above reads tb1_J0301. The labels differ only in digit
        ' order, so a swapped digit silently shows the other column's value.
        J031.Text = IIf(IsDBNull(Rd("tb1_J0031")) = False, String.Format("{0:###,###,##0}", Rd("tb1_J0031")), "0")
        J032.Text = IIf(IsDBNull(Rd("tb1_J0032")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0")
        J033.Text = IIf(IsDBNull(Rd("tb1_J0033")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0033")), "0")
        J034.Text = IIf(IsDBNull(Rd("tb1_J0034")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0034")), "0")
        J037.Text = IIf(IsDBNull(Rd("tb1_J0037")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0037")), "0")

        ' Four-digit labels keep the column number unchanged, e.g. J1261 reads tb1_J1261.
        J1261.Text = IIf(IsDBNull(Rd("tb1_J1261")) = False, String.Format("{0:###,###,##0}", Rd("tb1_J1261")), "0")
        ' The thousands digit of a four-digit label does not pick the table. J1261 reads tb1_,
        ' J1001 reads tb3_, J2001 reads tb5_ and J3001 reads tb2_, so check the prefix on each
        ' line rather than inferring it.
        J1262.Text = IIf(IsDBNull(Rd("tb1_J1262")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1262")), "0")
        J1263.Text = IIf(IsDBNull(Rd("tb1_J1263")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1263")), "0")
        J1264.Text = IIf(IsDBNull(Rd("tb1_J1264")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1264")), "0")
        J1267.Text = IIf(IsDBNull(Rd("tb1_J1267")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1267")), "0")

        ' J126x through J129x cover four consecutive tens of tb1_ columns. The three-digit tb1_
        ' groups, by contrast, skip from J05x to J07x.
        J1271.Text = IIf(IsDBNull(Rd("tb1_J1271")) = False, String.Format("{0:###,###,##0}", Rd("tb1_J1271")), "0")
        J1272.Text = IIf(IsDBNull(Rd("tb1_J1272")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1272")), "0")
        J1273.Text = IIf(IsDBNull(Rd("tb1_J1273")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1273")), "0")
        J1274.Text = IIf(IsDBNull(Rd("tb1_J1274")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1274")), "0")
        J1277.Text = IIf(IsDBNull(Rd("tb1_J1277")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1277")), "0")

        J1281.Text = IIf(IsDBNull(Rd("tb1_J1281")) = False, String.Format("{0:###,###,##0}", Rd("tb1_J1281")), "0")
        J1282.Text = IIf(IsDBNull(Rd("tb1_J1282")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1282")), "0")
        J1283.Text = IIf(IsDBNull(Rd("tb1_J1283")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1283")), "0")
        J1284.Text = IIf(IsDBNull(Rd("tb1_J1284")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1284")), "0")
        J1287.Text = IIf(IsDBNull(Rd("tb1_J1287")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1287")), "0")

        J1291.Text = IIf(IsDBNull(Rd("tb1_J1291")) = False, String.Format("{0:###,###,##0}", Rd("tb1_J1291")), "0")
        J1292.Text = IIf(IsDBNull(Rd("tb1_J1292")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1292")), "0")
        J1293.Text = IIf(IsDBNull(Rd("tb1_J1293")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1293")), "0")
        J1294.Text = IIf(IsDBNull(Rd("tb1_J1294")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1294")), "0")
        J1297.Text = IIf(IsDBNull(Rd("tb1_J1297")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J1297")), "0")

        ' J04x resumes the three-digit tb1_ series after the four-digit J12xx groups. The tb1_
        ' columns are therefore not filled in numeric order of their column names.
        J041.Text = IIf(IsDBNull(Rd("tb1_J0041")) = False, String.Format("{0:###,###,##0}", Rd("tb1_J0041")), "0")
        J042.Text = IIf(IsDBNull(Rd("tb1_J0042")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0")
        J043.Text = IIf(IsDBNull(Rd("tb1_J0043")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0043")), "0")
        J044.Text = IIf(IsDBNull(Rd("tb1_J0044")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0044")), "0")
        J047.Text = IIf(IsDBNull(Rd("tb1_J0047")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0047")), "0")

        J051.Text = IIf(IsDBNull(Rd("tb1_J0051")) = False, String.Format("{0:###,###,##0}", Rd("tb1_J0051")), "0")
        J052.Text = IIf(IsDBNull(Rd("tb1_J0052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0")
        J053.Text = IIf(IsDBNull(Rd("tb1_J0053")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0")
        J054.Text = IIf(IsDBNull(Rd("tb1_J0054")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0054")), "0")
        J057.Text = IIf(IsDBNull(Rd("tb1_J0057")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0057")), "0")

        ' There is no J06x group; the series goes from J05x straight to J07x. The J20xx, J30xx and
        ' J10xx groups skip their 6 tens in the same way, e.g. J2051 is followed by J2071.
        J071.Text = IIf(IsDBNull(Rd("tb1_J0071")) = False, String.Format("{0:###,###,##0}", Rd("tb1_J0071")), "0")
        J072.Text = IIf(IsDBNull(Rd("tb1_J0072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0")
        J073.Text = IIf(IsDBNull(Rd("tb1_J0073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0")
        J074.Text = IIf(IsDBNull(Rd("tb1_J0074")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0074")), "0")
        J077.Text = IIf(IsDBNull(Rd("tb1_J0077")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0077")), "0")

        J081.Text = IIf(IsDBNull(Rd("tb1_J0081")) = False, String.Format("{0:###,###,##0}", Rd("tb1_J0081")), "0")
        J082.Text = IIf(IsDBNull(Rd("tb1_J0082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0")
        J083.Text = IIf(IsDBNull(Rd("tb1_J0083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0")
        J084.Text = IIf(IsDBNull(Rd("tb1_J0084")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0084")), "0")
        J087.Text = IIf(IsDBNull(Rd("tb1_J0087")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0087")), "0")

        ' These groups read the tb5_ columns, although they sit between the tb1_ and tb2_ groups.
        ' Each line reads its own column by name, so moving a group does not change what the
        ' others show.
        J2001.Text = IIf(IsDBNull(Rd("tb5_J2001")) = False, String.Format("{0:###,###,##0}", Rd("tb5_J2001")), "0")
        ' The tb5_ groups run through the tens 00, 01, 02, 05, 07 and 08. The tb2_ J30xx and tb3_
        ' J10xx groups follow the same sequence, so a new group in one set usually has a
        ' counterpart in the other two.
        J2002.Text = IIf(IsDBNull(Rd("tb5_J2002")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2002")), "0")
        J2003.Text = IIf(IsDBNull(Rd("tb5_J2003")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2003")), "0")
        J2004.Text = IIf(IsDBNull(Rd("tb5_J2004")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2004")), "0")
        J2007.Text = IIf(IsDBNull(Rd("tb5_J2007")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2007")), "0")

        J2011.Text = IIf(IsDBNull(Rd("tb5_J2011")) = False, String.Format("{0:###,###,##0}", Rd("tb5_J2011")), "0")
        J2012.Text = IIf(IsDBNull(Rd("tb5_J2012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2012")), "0")
        J2013.Text = IIf(IsDBNull(Rd("tb5_J2013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2013")), "0")
        J2014.Text = IIf(IsDBNull(Rd("tb5_J2014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2014")), "0")
        J2017.Text = IIf(IsDBNull(Rd("tb5_J2017")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2017")), "0")

        J2021.Text = IIf(IsDBNull(Rd("tb5_J2021")) = False, String.Format("{0:###,###,##0}", Rd("tb5_J2021")), "0")
        J2023.Text = IIf(IsDBNull(Rd("tb5_J2023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2023")), "0")
        J2024.Text = IIf(IsDBNull(Rd("tb5_J2024")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2024")), "0")
        J2027.Text = IIf(IsDBNull(Rd("tb5_J2027")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2027")), "0")

        J2051.Text = IIf(IsDBNull(Rd("tb5_J2051")) = False, String.Format("{0:###,###,##0}", Rd("tb5_J2051")), "0")
        J2052.Text = IIf(IsDBNull(Rd("tb5_J2052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2052")), "0")
        J2053.Text = IIf(IsDBNull(Rd("tb5_J2053")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2053")), "0")
        J2054.Text = IIf(IsDBNull(Rd("tb5_J2054")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2054")), "0")
        J2057.Text = IIf(IsDBNull(Rd("tb5_J2057")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2057")), "0")

        J2071.Text = IIf(IsDBNull(Rd("tb5_J2071")) = False, String.Format("{0:###,###,##0}", Rd("tb5_J2071")), "0")
        J2072.Text = IIf(IsDBNull(Rd("tb5_J2072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2072")), "0")
        J2073.Text = IIf(IsDBNull(Rd("tb5_J2073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2073")), "0")
        J2074.Text = IIf(IsDBNull(Rd("tb5_J2074")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2074")), "0")
        J2077.Text = IIf(IsDBNull(Rd("tb5_J2077")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2077")), "0")

        J2081.Text = IIf(IsDBNull(Rd("tb5_J2081")) = False, String.Format("{0:###,###,##0}", Rd("tb5_J2081")), "0")
        J2082.Text = IIf(IsDBNull(Rd("tb5_J2082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2082")), "0")
        J2083.Text = IIf(IsDBNull(Rd("tb5_J2083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2083")), "0")
        J2084.Text = IIf(IsDBNull(Rd("tb5_J2084")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2084")), "0")
        J2087.Text = IIf(IsDBNull(Rd("tb5_J2087")) = False, String.Format("{0:###,###,###,##0}", Rd("tb5_J2087")), "0")

        ' From here the groups read tb2_ columns, and the labels follow the same rule of dropping
        ' a leading zero from three-digit numbers.
        J311.Text = IIf(IsDBNull(Rd("tb2_J0311")) = False, String.Format("{0:###,###,##0}", Rd("tb2_J0311")), "0")
        ' J311 reads tb2_J0311, and J3011 further down reads tb2_J3011. Both sit in the same table
        ' but name different columns, so an added or dropped zero in the label name picks another
        ' cell.
        J312.Text = IIf(IsDBNull(Rd("tb2_J0312")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0312")), "0")
        J313.Text = IIf(IsDBNull(Rd("tb2_J0313")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0313")), "0")
        J314.Text = IIf(IsDBNull(Rd("tb2_J0314")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0314")), "0")
        J317.Text = IIf(IsDBNull(Rd("tb2_J0317")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0317")), "0")

        J321.Text = IIf(IsDBNull(Rd("tb2_J0321")) = False, String.Format("{0:###,###,##0}", Rd("tb2_J0321")), "0")
        J322.Text = IIf(IsDBNull(Rd("tb2_J0322")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0322")), "0")
        J323.Text = IIf(IsDBNull(Rd("tb2_J0323")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0323")), "0")
        J324.Text = IIf(IsDBNull(Rd("tb2_J0324")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0324")), "0")
        J327.Text = IIf(IsDBNull(Rd("tb2_J0327")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0327")), "0")

        J331.Text = IIf(IsDBNull(Rd("tb2_J0331")) = False, String.Format("{0:###,###,##0}", Rd("tb2_J0331")), "0")
        ' The J33 group has no J332 cell; J331 is followed directly by J333.
        J333.Text = IIf(IsDBNull(Rd("tb2_J0333")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0333")), "0")
        J334.Text = IIf(IsDBNull(Rd("tb2_J0334")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0334")), "0")
        J337.Text = IIf(IsDBNull(Rd("tb2_J0337")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0337")), "0")

        ' J36x follows J33x directly; the tb2_ three-digit groups are J31, J32, J33, J36, J38 and
        ' J39, with no J34, J35 or J37 groups.
        J361.Text = IIf(IsDBNull(Rd("tb2_J0361")) = False, String.Format("{0:###,###,##0}", Rd("tb2_J0361")), "0")
        J362.Text = IIf(IsDBNull(Rd("tb2_J0362")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0362")), "0")
        J363.Text = IIf(IsDBNull(Rd("tb2_J0363")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0363")), "0")
        J364.Text = IIf(IsDBNull(Rd("tb2_J0364")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0364")), "0")
        J367.Text = IIf(IsDBNull(Rd("tb2_J0367")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0367")), "0")

        J381.Text = IIf(IsDBNull(Rd("tb2_J0381")) = False, String.Format("{0:###,###,##0}", Rd("tb2_J0381")), "0")
        J382.Text = IIf(IsDBNull(Rd("tb2_J0382")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0382")), "0")
        J383.Text = IIf(IsDBNull(Rd("tb2_J0383")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0383")), "0")
        J384.Text = IIf(IsDBNull(Rd("tb2_J0384")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0384")), "0")
        J387.Text = IIf(IsDBNull(Rd("tb2_J0387")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0387")), "0")

        J391.Text = IIf(IsDBNull(Rd("tb2_J0391")) = False, String.Format("{0:###,###,##0}", Rd("tb2_J0391")), "0")
        J392.Text = IIf(IsDBNull(Rd("tb2_J0392")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0392")), "0")
        J393.Text = IIf(IsDBNull(Rd("tb2_J0393")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0393")), "0")
        J394.Text = IIf(IsDBNull(Rd("tb2_J0394")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0394")), "0")
        J397.Text = IIf(IsDBNull(Rd("tb2_J0397")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J0397")), "0")

        ' J3001 reads tb2_J3001, not to be confused with J301, which reads tb1_J0301. The two
        ' names differ by one zero but point at different tables.
        J3001.Text = IIf(IsDBNull(Rd("tb2_J3001")) = False, String.Format("{0:###,###,##0}", Rd("tb2_J3001")), "0")
        J3002.Text = IIf(IsDBNull(Rd("tb2_J3002")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3002")), "0")
        J3003.Text = IIf(IsDBNull(Rd("tb2_J3003")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3003")), "0")
        J3004.Text = IIf(IsDBNull(Rd("tb2_J3004")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3004")), "0")
        J3007.Text = IIf(IsDBNull(Rd("tb2_J3007")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3007")), "0")

        J3011.Text = IIf(IsDBNull(Rd("tb2_J3011")) = False, String.Format("{0:###,###,##0}", Rd("tb2_J3011")), "0")
        J3012.Text = IIf(IsDBNull(Rd("tb2_J3012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3012")), "0")
        J3013.Text = IIf(IsDBNull(Rd("tb2_J3013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3013")), "0")
        J3014.Text = IIf(IsDBNull(Rd("tb2_J3014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3014")), "0")
        J3017.Text = IIf(IsDBNull(Rd("tb2_J3017")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3017")), "0")

        J3021.Text = IIf(IsDBNull(Rd("tb2_J3021")) = False, String.Format("{0:###,###,##0}", Rd("tb2_J3021")), "0")
        J3023.Text = IIf(IsDBNull(Rd("tb2_J3023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3023")), "0")
        J3024.Text = IIf(IsDBNull(Rd("tb2_J3024")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3024")), "0")
        J3027.Text = IIf(IsDBNull(Rd("tb2_J3027")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3027")), "0")

        J3051.Text = IIf(IsDBNull(Rd("tb2_J3051")) = False, String.Format("{0:###,###,##0}", Rd("tb2_J3051")), "0")
        J3052.Text = IIf(IsDBNull(Rd("tb2_J3052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3052")), "0")
        J3053.Text = IIf(IsDBNull(Rd("tb2_J3053")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3053")), "0")
        J3054.Text = IIf(IsDBNull(Rd("tb2_J3054")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3054")), "0")
        J3057.Text = IIf(IsDBNull(Rd("tb2_J3057")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3057")), "0")

        J3071.Text = IIf(IsDBNull(Rd("tb2_J3071")) = False, String.Format("{0:###,###,##0}", Rd("tb2_J3071")), "0")
        J3072.Text = IIf(IsDBNull(Rd("tb2_J3072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3072")), "0")
        J3073.Text = IIf(IsDBNull(Rd("tb2_J3073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3073")), "0")
        J3074.Text = IIf(IsDBNull(Rd("tb2_J3074")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3074")), "0")
        J3077.Text = IIf(IsDBNull(Rd("tb2_J3077")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3077")), "0")

        J3081.Text = IIf(IsDBNull(Rd("tb2_J3081")) = False, String.Format("{0:###,###,##0}", Rd("tb2_J3081")), "0")
        J3082.Text = IIf(IsDBNull(Rd("tb2_J3082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3082")), "0")
        J3083.Text = IIf(IsDBNull(Rd("tb2_J3083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3083")), "0")
        J3084.Text = IIf(IsDBNull(Rd("tb2_J3084")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3084")), "0")
        J3087.Text = IIf(IsDBNull(Rd("tb2_J3087")) = False, String.Format("{0:###,###,###,##0}", Rd("tb2_J3087")), "0")

        ' The tb3_ groups start here.
        J401.Text = IIf(IsDBNull(Rd("tb3_J0401")) = False, String.Format("{0:###,###,##0}", Rd("tb3_J0401")), "0")
        ' J401 reads tb3_J0401, while J041 reads tb1_J0041. Again only the digit order separates a
        ' tb3_ cell from a tb1_ cell.
        J402.Text = IIf(IsDBNull(Rd("tb3_J0402")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0402")), "0")
        J403.Text = IIf(IsDBNull(Rd("tb3_J0403")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0403")), "0")
        J404.Text = IIf(IsDBNull(Rd("tb3_J0404")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0404")), "0")
        J407.Text = IIf(IsDBNull(Rd("tb3_J0407")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0407")), "0")

        J411.Text = IIf(IsDBNull(Rd("tb3_J0411")) = False, String.Format("{0:###,###,##0}", Rd("tb3_J0411")), "0")
        J412.Text = IIf(IsDBNull(Rd("tb3_J0412")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0412")), "0")
        J413.Text = IIf(IsDBNull(Rd("tb3_J0413")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0413")), "0")
        J414.Text = IIf(IsDBNull(Rd("tb3_J0414")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0414")), "0")
        J417.Text = IIf(IsDBNull(Rd("tb3_J0417")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0417")), "0")

        J421.Text = IIf(IsDBNull(Rd("tb3_J0421")) = False, String.Format("{0:###,###,##0}", Rd("tb3_J0421")), "0")
        ' The J42 group has no J422 cell.
        J423.Text = IIf(IsDBNull(Rd("tb3_J0423")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0423")), "0")
        J424.Text = IIf(IsDBNull(Rd("tb3_J0424")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0424")), "0")
        J427.Text = IIf(IsDBNull(Rd("tb3_J0427")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0427")), "0")

        ' J45x follows J42x directly; the tb3_ three-digit groups are J40, J41, J42, J45, J47 and
        ' J48.
        J451.Text = IIf(IsDBNull(Rd("tb3_J0451")) = False, String.Format("{0:###,###,##0}", Rd("tb3_J0451")), "0")
        J452.Text = IIf(IsDBNull(Rd("tb3_J0452")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0452")), "0")
        J453.Text = IIf(IsDBNull(Rd("tb3_J0453")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0453")), "0")
        J454.Text = IIf(IsDBNull(Rd("tb3_J0454")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0454")), "0")
        J457.Text = IIf(IsDBNull(Rd("tb3_J0457")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0457")), "0")

        J471.Text = IIf(IsDBNull(Rd("tb3_J0471")) = False, String.Format("{0:###,###,##0}", Rd("tb3_J0471")), "0")
        J472.Text = IIf(IsDBNull(Rd("tb3_J0472")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0472")), "0")
        J473.Text = IIf(IsDBNull(Rd("tb3_J0473")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0473")), "0")
        J474.Text = IIf(IsDBNull(Rd("tb3_J0474")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0474")), "0")
        J477.Text = IIf(IsDBNull(Rd("tb3_J0477")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0477")), "0")

        J481.Text = IIf(IsDBNull(Rd("tb3_J0481")) = False, String.Format("{0:###,###,##0}", Rd("tb3_J0481")), "0")
        J482.Text = IIf(IsDBNull(Rd("tb3_J0482")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0482")), "0")
        J483.Text = IIf(IsDBNull(Rd("tb3_J0483")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0483")), "0")
        J484.Text = IIf(IsDBNull(Rd("tb3_J0484")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0484")), "0")
        J487.Text = IIf(IsDBNull(Rd("tb3_J0487")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J0487")), "0")

        ' The tb3_ four-digit groups use the same tens, 00, 01, 02, 05, 07 and 08, as the tb5_
        ' J20xx and tb2_ J30xx groups. The 02 group again has no cell ending in 2.
        J1001.Text = IIf(IsDBNull(Rd("tb3_J1001")) = False, String.Format("{0:###,###,##0}", Rd("tb3_J1001")), "0")
        J1002.Text = IIf(IsDBNull(Rd("tb3_J1002")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1002")), "0")
        J1003.Text = IIf(IsDBNull(Rd("tb3_J1003")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1003")), "0")
        J1004.Text = IIf(IsDBNull(Rd("tb3_J1004")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1004")), "0")
        J1007.Text = IIf(IsDBNull(Rd("tb3_J1007")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1007")), "0")

        ' J1011 reads tb3_J1011, while J011 at the top reads tb1_J0011. Despite the similar names
        ' these cells come from different tables.
        J1011.Text = IIf(IsDBNull(Rd("tb3_J1011")) = False, String.Format("{0:###,###,##0}", Rd("tb3_J1011")), "0")
        J1012.Text = IIf(IsDBNull(Rd("tb3_J1012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1012")), "0")
        J1013.Text = IIf(IsDBNull(Rd("tb3_J1013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1013")), "0")
        J1014.Text = IIf(IsDBNull(Rd("tb3_J1014")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1014")), "0")
        J1017.Text = IIf(IsDBNull(Rd("tb3_J1017")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1017")), "0")

        J1021.Text = IIf(IsDBNull(Rd("tb3_J1021")) = False, String.Format("{0:###,###,##0}", Rd("tb3_J1021")), "0")
        J1023.Text = IIf(IsDBNull(Rd("tb3_J1023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1023")), "0")
        J1024.Text = IIf(IsDBNull(Rd("tb3_J1024")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1024")), "0")
        J1027.Text = IIf(IsDBNull(Rd("tb3_J1027")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1027")), "0")

        J1051.Text = IIf(IsDBNull(Rd("tb3_J1051")) = False, String.Format("{0:###,###,##0}", Rd("tb3_J1051")), "0")
        J1052.Text = IIf(IsDBNull(Rd("tb3_J1052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1052")), "0")
        J1053.Text = IIf(IsDBNull(Rd("tb3_J1053")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1053")), "0")
        J1054.Text = IIf(IsDBNull(Rd("tb3_J1054")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1054")), "0")
        J1057.Text = IIf(IsDBNull(Rd("tb3_J1057")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1057")), "0")

        J1071.Text = IIf(IsDBNull(Rd("tb3_J1071")) = False, String.Format("{0:###,###,##0}", Rd("tb3_J1071")), "0")
        J1072.Text = IIf(IsDBNull(Rd("tb3_J1072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1072")), "0")
        J1073.Text = IIf(IsDBNull(Rd("tb3_J1073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1073")), "0")
        J1074.Text = IIf(IsDBNull(Rd("tb3_J1074")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1074")), "0")
        J1077.Text = IIf(IsDBNull(Rd("tb3_J1077")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1077")), "0")

        J1081.Text = IIf(IsDBNull(Rd("tb3_J1081")) = False, String.Format("{0:###,###,##0}", Rd("tb3_J1081")), "0")
        J1082.Text = IIf(IsDBNull(Rd("tb3_J1082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1082")), "0")
        J1083.Text = IIf(IsDBNull(Rd("tb3_J1083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1083")), "0")
        J1084.Text = IIf(IsDBNull(Rd("tb3_J1084")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1084")), "0")
        J1087.Text = IIf(IsDBNull(Rd("tb3_J1087")) = False, String.Format("{0:###,###,###,##0}", Rd("tb3_J1087")), "0")

        ' The tb4_ groups start here, in the same five-cell layout.
        J491.Text = IIf(IsDBNull(Rd("tb4_J0491")) = False, String.Format("{0:###,###,##0}", Rd("tb4_J0491")), "0")
        ' The tb4_ three-digit groups are J49, J50, J51, J54, J56 and J57. Their numbers continue
        ' after the tb3_ J48x group rather than restarting.
        J492.Text = IIf(IsDBNull(Rd("tb4_J0492")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0492")), "0")
        J493.Text = IIf(IsDBNull(Rd("tb4_J0493")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0493")), "0")
        J494.Text = IIf(IsDBNull(Rd("tb4_J0494")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0494")), "0")
        J497.Text = IIf(IsDBNull(Rd("tb4_J0497")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0497")), "0")

        ' J501 reads tb4_J0501, and J051 reads tb1_J0051. The digit order decides both the table
        ' and the column here.
        J501.Text = IIf(IsDBNull(Rd("tb4_J0501")) = False, String.Format("{0:###,###,##0}", Rd("tb4_J0501")), "0")
        J502.Text = IIf(IsDBNull(Rd("tb4_J0502")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0502")), "0")
        J503.Text = IIf(IsDBNull(Rd("tb4_J0503")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0503")), "0")
        J504.Text = IIf(IsDBNull(Rd("tb4_J0504")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0504")), "0")
        J507.Text = IIf(IsDBNull(Rd("tb4_J0507")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0507")), "0")

        J511.Text = IIf(IsDBNull(Rd("tb4_J0511")) = False, String.Format("{0:###,###,##0}", Rd("tb4_J0511")), "0")
        ' The J51 group has no J512 cell.
        J513.Text = IIf(IsDBNull(Rd("tb4_J0513")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0513")), "0")
        J514.Text = IIf(IsDBNull(Rd("tb4_J0514")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0514")), "0")
        J517.Text = IIf(IsDBNull(Rd("tb4_J0517")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0517")), "0")

        ' J54x follows J51x directly, with no J52 or J53 groups in tb4_.
        J541.Text = IIf(IsDBNull(Rd("tb4_J0541")) = False, String.Format("{0:###,###,##0}", Rd("tb4_J0541")), "0")
        J542.Text = IIf(IsDBNull(Rd("tb4_J0542")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0542")), "0")
        J543.Text = IIf(IsDBNull(Rd("tb4_J0543")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0543")), "0")
        J544.Text = IIf(IsDBNull(Rd("tb4_J0544")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0544")), "0")
        J547.Text = IIf(IsDBNull(Rd("tb4_J0547")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0547")), "0")

        J561.Text = IIf(IsDBNull(Rd("tb4_J0561")) = False, String.Format("{0:###,###,##0}", Rd("tb4_J0561")), "0")
        J562.Text = IIf(IsDBNull(Rd("tb4_J0562")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0562")), "0")
        J563.Text = IIf(IsDBNull(Rd("tb4_J0563")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0563")), "0")
        J564.Text = IIf(IsDBNull(Rd("tb4_J0564")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0564")), "0")
        J567.Text = IIf(IsDBNull(Rd("tb4_J0567")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0567")), "0")

        ' J57x is the last group of numeric cells. What follows are the date and name labels,
        ' which do not fall back to "0".
        J571.Text = IIf(IsDBNull(Rd("tb4_J0571")) = False, String.Format("{0:###,###,##0}", Rd("tb4_J0571")), "0")
        J572.Text = IIf(IsDBNull(Rd("tb4_J0572")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0572")), "0")
        J573.Text = IIf(IsDBNull(Rd("tb4_J0573")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0573")), "0")
        J574.Text = IIf(IsDBNull(Rd("tb4_J0574")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0574")), "0")
        J577.Text = IIf(IsDBNull(Rd("tb4_J0577")) = False, String.Format("{0:###,###,###,##0}", Rd("tb4_J0577")), "0")

        'V追加
        STUKI.Text = IIf(IsDBNull(Rd("tb1_STUKI")) = False, String.Format("{0:yyyy/MM/dd}", Rd("tb1_STUKI")), "")
        ' Both period labels are parsed back with DateTime.Parse a few lines below. If tb1_STUKI
        ' or tb1_ETUKI is null, the label is left empty and the parse throws FormatException, so
        ' both columns must be non-null. The text written with yyyy/MM/dd must also stay parseable
        ' under the current culture for that round trip to work.
        ETUKI.Text = IIf(IsDBNull(Rd("tb1_ETUKI")) = False, String.Format("{0:yyyy/MM/dd}", Rd("tb1_ETUKI")), "")

        ' The fiscal-year label comes from gﾈﾝﾄﾞ, not from the record. GetWareki is given the date
        ' as an 8-digit yyyyMMdd string, e.g. "20190401".
        NENDO.Text = cm.GetWareki(gﾈﾝﾄﾞ.ToString("yyyyMMdd")) + "年度"
        ' NENDO still gets its text, but a Label with Visible False is not rendered to the page.
        ' The next statement parses each period label twice. Because 年 and 月分 are not date format
        ' specifiers, ToString("年MM月分") turns an April date into "年04月分", and the year number in
        ' the caption comes only from the GetWareki result.
        NENDO.Visible = False
        年月範囲1.Text = "（" + cm.GetWareki(DateTime.Parse(STUKI.Text).ToString("yyyyMMdd")) + DateTime.Parse(STUKI.Text).ToString("年MM月分") + _
                     "　～　" + cm.GetWareki(DateTime.Parse(ETUKI.Text).ToString("yyyyMMdd")) + DateTime.Parse(ETUKI.Text).ToString("年MM月分") + "）"
        ' Long.Parse turns the code text into a plain number, so leading zeros are dropped, e.g.
        ' "013" becomes "13". Only the digits and an optional minus sign reach the condition
        ' strings below. Empty or non-numeric TCD or HCD text throws FormatException here, before
        ' any lookup runs.
        Dim tcdValue As String = Long.Parse(TCD.Text).ToString()
        ' Long.Parse with its default style accepts surrounding spaces and a leading sign, so "
        ' 013 " becomes "13". A code longer than Long can hold, beyond 9223372036854775807, throws
        ' OverflowException instead.
        Dim hcdValue As String = Long.Parse(HCD.Text).ToString()
        ' The condition is passed as one concatenated string. It compares TCD against the number
        ' without quotes.
        TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD=" & tcdValue, "")
        ' The insurer name is looked up by prefecture and insurer code together, so the same HCD
        ' under another TCD gives a different name.
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "TCD=" & tcdValue & " And HCD=" & hcdValue, "")

        'Sessionに更新チェックをセット
        gupdchk(0) = ""
        ' Slot n holds the UPDCHK marker of the tbn_ columns, 1 through 5, and slot 0 is left
        ' blank. Whatever reads Session("UpdChk") later must use the same slot-to-table order. The
        ' values are assigned as read, with no DBNull check.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' The slots follow table numbers, not the order in which the cells were filled above. The
        ' tb5_ cells were written second, yet their marker goes to slot 5.
        gupdchk(2) = Rd("tb2_UPDCHK")
        gupdchk(3) = Rd("tb3_UPDCHK")
        gupdchk(4) = Rd("tb4_UPDCHK")
        ' tb5_UPDCHK is read the same way as the other four markers. A query that drops any of the
        ' five UPDCHK columns makes this block throw before the session write.
        gupdchk(5) = Rd("tb5_UPDCHK")
        ' The array goes into session state under "UpdChk", and that key and slot layout must
        ' match the update check that reads it. A later page load runs this method again and
        ' overwrites the stored markers with the ones from its own read.
        Session("UpdChk") = gupdchk

        ' This is the only return, so the function never returns False. Bad data shows up as an
        ' exception from the lines above, e.g. a missing column, an empty period date or a
        ' non-numeric code.
        Return True

    End Function
#End Region
End Class
