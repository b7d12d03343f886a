' Copies one row from an ODBC data reader onto the page's text controls as comma-grouped whole
' numbers, then fills a fiscal-year caption and two looked-up names, and stores five update-check
' values in session state. Each numeric column from the prefixed sources tb1 to tb5 goes to the
' control named after it, without the prefix and, for tb1 to tb4, without the leading zero of its
' digits. The reader must already be on a row when Gamen_Set is called, and TCD and HCD must
' already hold their codes because the name lookups read them. In the session array, index n
' belongs to source tbn.
Imports System.Data.Odbc

Partial Public Class HT012画51
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Takes a reader that is already on the wanted row; the method neither advances nor closes it,
    ''' so the caller keeps ownership of the reader and its connection. A column name the query does
    ''' not return makes the reader's name indexer throw. The method returns True on every path that
    ''' finishes, and failures reach the caller only as exceptions.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' Every numeric line here follows one rule. A DBNull column shows "0"; any other value is
        ' formatted with ',' as the culture's group separator and '0' forcing at least one digit.
        ' IIf is an ordinary function, so both branches are evaluated before the test, and
        ' String.Format runs even for a null column; only the chosen text is kept. The pattern has
        ' no decimal point, so 1234567.6 shows as "1,234,568" and -4500 shows as "-4,500".
        H011.Text = IIf(Not IsDBNull(Rd("tb1_H0011")), String.Format("{0:###,###,##0}", Rd("tb1_H0011")), "0")
        ' The longer pattern gives the same text as the shorter one above. .NET prints every
        ' integer digit even past the number of '#' placeholders and keeps grouping, so with the
        ' usual three-digit groups 12345678901 shows as "12,345,678,901" under either pattern.
        H012.Text = IIf(Not IsDBNull(Rd("tb1_H0012")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0012")), "0")
        H013.Text = IIf(Not IsDBNull(Rd("tb1_H0013")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0013")), "0")
        H014.Text = IIf(Not IsDBNull(Rd("tb1_H0014")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0014")), "0")
        H017.Text = IIf(Not IsDBNull(Rd("tb1_H0017")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0017")), "0")

        ' Same five-field layout for the H030 columns: suffixes 1, 2, 3, 4 and 7, with the shorter
        ' pattern on suffix 1. A new field needs both a control on the page and a column in the
        ' query under the exact tb-prefixed name, because the reader is indexed by string.
        H301.Text = IIf(Not IsDBNull(Rd("tb1_H0301")), String.Format("{0:###,###,##0}", Rd("tb1_H0301")), "0")
        H302.Text = IIf(Not IsDBNull(Rd("tb1_H0302")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0302")), "0")
        H303.Text = IIf(Not IsDBNull(Rd("tb1_H0303")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0303")), "0")
        H304.Text = IIf(Not IsDBNull(Rd("tb1_H0304")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0304")), "0")
        H307.Text = IIf(Not IsDBNull(Rd("tb1_H0307")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0307")), "0")

        ' This group has only four fields: no tb1_H0022 is read and no H022 is set. Suffix 2 is
        ' also skipped in the H1021, H331, H421 and H511 groups below.
        H021.Text = IIf(Not IsDBNull(Rd("tb1_H0021")), String.Format("{0:###,###,##0}", Rd("tb1_H0021")), "0")
        H023.Text = IIf(Not IsDBNull(Rd("tb1_H0023")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0023")), "0")
        H024.Text = IIf(Not IsDBNull(Rd("tb1_H0024")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0024")), "0")
        H027.Text = IIf(Not IsDBNull(Rd("tb1_H0027")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0027")), "0")

        H031.Text = IIf(Not IsDBNull(Rd("tb1_H0031")), String.Format("{0:###,###,##0}", Rd("tb1_H0031")), "0")
        H032.Text = IIf(Not IsDBNull(Rd("tb1_H0032")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0032")), "0")
        H033.Text = IIf(Not IsDBNull(Rd("tb1_H0033")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0033")), "0")
        H034.Text = IIf(Not IsDBNull(Rd("tb1_H0034")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0034")), "0")
        H037.Text = IIf(Not IsDBNull(Rd("tb1_H0037")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0037")), "0")

        ' From here the source is tb5, and control names keep all four digits of the column number
        ' (tb5_H1261 goes to H1261) instead of dropping a leading zero as with tb1 to tb4.
        H1261.Text = IIf(Not IsDBNull(Rd("tb5_H1261")), String.Format("{0:###,###,##0}", Rd("tb5_H1261")), "0")
        H1262.Text = IIf(Not IsDBNull(Rd("tb5_H1262")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1262")), "0")
        H1263.Text = IIf(Not IsDBNull(Rd("tb5_H1263")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1263")), "0")
        H1264.Text = IIf(Not IsDBNull(Rd("tb5_H1264")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1264")), "0")
        H1267.Text = IIf(Not IsDBNull(Rd("tb5_H1267")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1267")), "0")

        ' No field is computed from another here; each text comes from exactly one column. A
        ' figure that must agree with others on the page has to be produced that way by the query.
        H1271.Text = IIf(Not IsDBNull(Rd("tb5_H1271")), String.Format("{0:###,###,##0}", Rd("tb5_H1271")), "0")
        H1272.Text = IIf(Not IsDBNull(Rd("tb5_H1272")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1272")), "0")
        H1273.Text = IIf(Not IsDBNull(Rd("tb5_H1273")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1273")), "0")
        H1274.Text = IIf(Not IsDBNull(Rd("tb5_H1274")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1274")), "0")
        H1277.Text = IIf(Not IsDBNull(Rd("tb5_H1277")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1277")), "0")

        H1281.Text = IIf(Not IsDBNull(Rd("tb5_H1281")), String.Format("{0:###,###,##0}", Rd("tb5_H1281")), "0")
        H1282.Text = IIf(Not IsDBNull(Rd("tb5_H1282")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1282")), "0")
        H1283.Text = IIf(Not IsDBNull(Rd("tb5_H1283")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1283")), "0")
        H1284.Text = IIf(Not IsDBNull(Rd("tb5_H1284")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1284")), "0")
        H1287.Text = IIf(Not IsDBNull(Rd("tb5_H1287")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1287")), "0")

        H1291.Text = IIf(Not IsDBNull(Rd("tb5_H1291")), String.Format("{0:###,###,##0}", Rd("tb5_H1291")), "0")
        H1292.Text = IIf(Not IsDBNull(Rd("tb5_H1292")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1292")), "0")
        H1293.Text = IIf(Not IsDBNull(Rd("tb5_H1293")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1293")), "0")
        H1294.Text = IIf(Not IsDBNull(Rd("tb5_H1294")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1294")), "0")
        H1297.Text = IIf(Not IsDBNull(Rd("tb5_H1297")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1297")), "0")

        ' Back to tb1 after the tb5 block. The assignments follow the page's grouping rather than
        ' the source tables, so the prefix, not the position, shows where a value comes from.
        H041.Text = IIf(Not IsDBNull(Rd("tb1_H0041")), String.Format("{0:###,###,##0}", Rd("tb1_H0041")), "0")
        H042.Text = IIf(Not IsDBNull(Rd("tb1_H0042")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0042")), "0")
        H043.Text = IIf(Not IsDBNull(Rd("tb1_H0043")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0043")), "0")
        H044.Text = IIf(Not IsDBNull(Rd("tb1_H0044")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0044")), "0")
        H047.Text = IIf(Not IsDBNull(Rd("tb1_H0047")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0047")), "0")

        H051.Text = IIf(Not IsDBNull(Rd("tb1_H0051")), String.Format("{0:###,###,##0}", Rd("tb1_H0051")), "0")
        H052.Text = IIf(Not IsDBNull(Rd("tb1_H0052")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0052")), "0")
        H053.Text = IIf(Not IsDBNull(Rd("tb1_H0053")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0053")), "0")
        H054.Text = IIf(Not IsDBNull(Rd("tb1_H0054")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0054")), "0")
        H057.Text = IIf(Not IsDBNull(Rd("tb1_H0057")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0057")), "0")

        H071.Text = IIf(Not IsDBNull(Rd("tb1_H0071")), String.Format("{0:###,###,##0}", Rd("tb1_H0071")), "0")
        H072.Text = IIf(Not IsDBNull(Rd("tb1_H0072")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0072")), "0")
        H073.Text = IIf(Not IsDBNull(Rd("tb1_H0073")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0073")), "0")
        H074.Text = IIf(Not IsDBNull(Rd("tb1_H0074")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0074")), "0")
        H077.Text = IIf(Not IsDBNull(Rd("tb1_H0077")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0077")), "0")

        H081.Text = IIf(Not IsDBNull(Rd("tb1_H0081")), String.Format("{0:###,###,##0}", Rd("tb1_H0081")), "0")
        H082.Text = IIf(Not IsDBNull(Rd("tb1_H0082")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0082")), "0")
        H083.Text = IIf(Not IsDBNull(Rd("tb1_H0083")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0083")), "0")
        H084.Text = IIf(Not IsDBNull(Rd("tb1_H0084")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0084")), "0")
        H087.Text = IIf(Not IsDBNull(Rd("tb1_H0087")), String.Format("{0:###,###,###,##0}", Rd("tb1_H0087")), "0")

        ' Second tb5 block, H1001 through H1057, again keeping the four-digit column number. A
        ' null still yields "0", so on screen a missing figure looks the same as a real zero.
        H1001.Text = IIf(Not IsDBNull(Rd("tb5_H1001")), String.Format("{0:###,###,##0}", Rd("tb5_H1001")), "0")
        H1002.Text = IIf(Not IsDBNull(Rd("tb5_H1002")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1002")), "0")
        H1003.Text = IIf(Not IsDBNull(Rd("tb5_H1003")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1003")), "0")
        H1004.Text = IIf(Not IsDBNull(Rd("tb5_H1004")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1004")), "0")
        H1007.Text = IIf(Not IsDBNull(Rd("tb5_H1007")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1007")), "0")

        H1011.Text = IIf(Not IsDBNull(Rd("tb5_H1011")), String.Format("{0:###,###,##0}", Rd("tb5_H1011")), "0")
        H1012.Text = IIf(Not IsDBNull(Rd("tb5_H1012")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1012")), "0")
        H1013.Text = IIf(Not IsDBNull(Rd("tb5_H1013")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1013")), "0")
        H1014.Text = IIf(Not IsDBNull(Rd("tb5_H1014")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1014")), "0")
        H1017.Text = IIf(Not IsDBNull(Rd("tb5_H1017")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1017")), "0")

        H1021.Text = IIf(Not IsDBNull(Rd("tb5_H1021")), String.Format("{0:###,###,##0}", Rd("tb5_H1021")), "0")
        H1023.Text = IIf(Not IsDBNull(Rd("tb5_H1023")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1023")), "0")
        H1024.Text = IIf(Not IsDBNull(Rd("tb5_H1024")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1024")), "0")
        H1027.Text = IIf(Not IsDBNull(Rd("tb5_H1027")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1027")), "0")

        ' Full five-field tb5 group again, unlike the four-field H1021 group just above.
        H1031.Text = IIf(Not IsDBNull(Rd("tb5_H1031")), String.Format("{0:###,###,##0}", Rd("tb5_H1031")), "0")
        H1032.Text = IIf(Not IsDBNull(Rd("tb5_H1032")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1032")), "0")
        H1033.Text = IIf(Not IsDBNull(Rd("tb5_H1033")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1033")), "0")
        H1034.Text = IIf(Not IsDBNull(Rd("tb5_H1034")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1034")), "0")
        H1037.Text = IIf(Not IsDBNull(Rd("tb5_H1037")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1037")), "0")

        H1041.Text = IIf(Not IsDBNull(Rd("tb5_H1041")), String.Format("{0:###,###,##0}", Rd("tb5_H1041")), "0")
        H1042.Text = IIf(Not IsDBNull(Rd("tb5_H1042")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1042")), "0")
        H1043.Text = IIf(Not IsDBNull(Rd("tb5_H1043")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1043")), "0")
        H1044.Text = IIf(Not IsDBNull(Rd("tb5_H1044")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1044")), "0")
        H1047.Text = IIf(Not IsDBNull(Rd("tb5_H1047")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1047")), "0")

        H1051.Text = IIf(Not IsDBNull(Rd("tb5_H1051")), String.Format("{0:###,###,##0}", Rd("tb5_H1051")), "0")
        H1052.Text = IIf(Not IsDBNull(Rd("tb5_H1052")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1052")), "0")
        H1053.Text = IIf(Not IsDBNull(Rd("tb5_H1053")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1053")), "0")
        H1054.Text = IIf(Not IsDBNull(Rd("tb5_H1054")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1054")), "0")
        H1057.Text = IIf(Not IsDBNull(Rd("tb5_H1057")), String.Format("{0:###,###,###,##0}", Rd("tb5_H1057")), "0")

        ' tb2 columns H0311 onward feed H311 onward. If a column is absent, the read throws here.
        ' Controls filled on earlier lines keep their new text, later ones keep their old text,
        ' and the session update at the end does not happen.
        H311.Text = IIf(Not IsDBNull(Rd("tb2_H0311")), String.Format("{0:###,###,##0}", Rd("tb2_H0311")), "0")
        H312.Text = IIf(Not IsDBNull(Rd("tb2_H0312")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0312")), "0")
        H313.Text = IIf(Not IsDBNull(Rd("tb2_H0313")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0313")), "0")
        H314.Text = IIf(Not IsDBNull(Rd("tb2_H0314")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0314")), "0")
        H317.Text = IIf(Not IsDBNull(Rd("tb2_H0317")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0317")), "0")

        H321.Text = IIf(Not IsDBNull(Rd("tb2_H0321")), String.Format("{0:###,###,##0}", Rd("tb2_H0321")), "0")
        H322.Text = IIf(Not IsDBNull(Rd("tb2_H0322")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0322")), "0")
        H323.Text = IIf(Not IsDBNull(Rd("tb2_H0323")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0323")), "0")
        H324.Text = IIf(Not IsDBNull(Rd("tb2_H0324")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0324")), "0")
        H327.Text = IIf(Not IsDBNull(Rd("tb2_H0327")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0327")), "0")

        ' Four-field tb2 group: suffixes 1, 3, 4 and 7, with no tb2_H0332 read.
        H331.Text = IIf(Not IsDBNull(Rd("tb2_H0331")), String.Format("{0:###,###,##0}", Rd("tb2_H0331")), "0")
        H333.Text = IIf(Not IsDBNull(Rd("tb2_H0333")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0333")), "0")
        H334.Text = IIf(Not IsDBNull(Rd("tb2_H0334")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0334")), "0")
        H337.Text = IIf(Not IsDBNull(Rd("tb2_H0337")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0337")), "0")

        H361.Text = IIf(Not IsDBNull(Rd("tb2_H0361")), String.Format("{0:###,###,##0}", Rd("tb2_H0361")), "0")
        H362.Text = IIf(Not IsDBNull(Rd("tb2_H0362")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0362")), "0")
        H363.Text = IIf(Not IsDBNull(Rd("tb2_H0363")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0363")), "0")
        H364.Text = IIf(Not IsDBNull(Rd("tb2_H0364")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0364")), "0")
        H367.Text = IIf(Not IsDBNull(Rd("tb2_H0367")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0367")), "0")

        H381.Text = IIf(Not IsDBNull(Rd("tb2_H0381")), String.Format("{0:###,###,##0}", Rd("tb2_H0381")), "0")
        H382.Text = IIf(Not IsDBNull(Rd("tb2_H0382")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0382")), "0")
        H383.Text = IIf(Not IsDBNull(Rd("tb2_H0383")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0383")), "0")
        H384.Text = IIf(Not IsDBNull(Rd("tb2_H0384")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0384")), "0")
        H387.Text = IIf(Not IsDBNull(Rd("tb2_H0387")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0387")), "0")

        H391.Text = IIf(Not IsDBNull(Rd("tb2_H0391")), String.Format("{0:###,###,##0}", Rd("tb2_H0391")), "0")
        H392.Text = IIf(Not IsDBNull(Rd("tb2_H0392")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0392")), "0")
        H393.Text = IIf(Not IsDBNull(Rd("tb2_H0393")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0393")), "0")
        H394.Text = IIf(Not IsDBNull(Rd("tb2_H0394")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0394")), "0")
        H397.Text = IIf(Not IsDBNull(Rd("tb2_H0397")), String.Format("{0:###,###,###,##0}", Rd("tb2_H0397")), "0")

        ' tb3 block. Each line carries its own copy of the format string, so a change of display
        ' format must be repeated on every line to keep the page consistent.
        H401.Text = IIf(Not IsDBNull(Rd("tb3_H0401")), String.Format("{0:###,###,##0}", Rd("tb3_H0401")), "0")
        H402.Text = IIf(Not IsDBNull(Rd("tb3_H0402")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0402")), "0")
        H403.Text = IIf(Not IsDBNull(Rd("tb3_H0403")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0403")), "0")
        H404.Text = IIf(Not IsDBNull(Rd("tb3_H0404")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0404")), "0")
        H407.Text = IIf(Not IsDBNull(Rd("tb3_H0407")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0407")), "0")

        H411.Text = IIf(Not IsDBNull(Rd("tb3_H0411")), String.Format("{0:###,###,##0}", Rd("tb3_H0411")), "0")
        H412.Text = IIf(Not IsDBNull(Rd("tb3_H0412")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0412")), "0")
        H413.Text = IIf(Not IsDBNull(Rd("tb3_H0413")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0413")), "0")
        H414.Text = IIf(Not IsDBNull(Rd("tb3_H0414")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0414")), "0")
        H417.Text = IIf(Not IsDBNull(Rd("tb3_H0417")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0417")), "0")

        ' Four-field tb3 group with no tb3_H0422 read. The pattern choice still follows the
        ' suffix: shorter for 1, longer for the rest.
        H421.Text = IIf(Not IsDBNull(Rd("tb3_H0421")), String.Format("{0:###,###,##0}", Rd("tb3_H0421")), "0")
        H423.Text = IIf(Not IsDBNull(Rd("tb3_H0423")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0423")), "0")
        H424.Text = IIf(Not IsDBNull(Rd("tb3_H0424")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0424")), "0")
        H427.Text = IIf(Not IsDBNull(Rd("tb3_H0427")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0427")), "0")

        H451.Text = IIf(Not IsDBNull(Rd("tb3_H0451")), String.Format("{0:###,###,##0}", Rd("tb3_H0451")), "0")
        H452.Text = IIf(Not IsDBNull(Rd("tb3_H0452")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0452")), "0")
        H453.Text = IIf(Not IsDBNull(Rd("tb3_H0453")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0453")), "0")
        H454.Text = IIf(Not IsDBNull(Rd("tb3_H0454")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0454")), "0")
        H457.Text = IIf(Not IsDBNull(Rd("tb3_H0457")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0457")), "0")

        H471.Text = IIf(Not IsDBNull(Rd("tb3_H0471")), String.Format("{0:###,###,##0}", Rd("tb3_H0471")), "0")
        H472.Text = IIf(Not IsDBNull(Rd("tb3_H0472")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0472")), "0")
        H473.Text = IIf(Not IsDBNull(Rd("tb3_H0473")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0473")), "0")
        H474.Text = IIf(Not IsDBNull(Rd("tb3_H0474")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0474")), "0")
        H477.Text = IIf(Not IsDBNull(Rd("tb3_H0477")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0477")), "0")

        H481.Text = IIf(Not IsDBNull(Rd("tb3_H0481")), String.Format("{0:###,###,##0}", Rd("tb3_H0481")), "0")
        H482.Text = IIf(Not IsDBNull(Rd("tb3_H0482")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0482")), "0")
        H483.Text = IIf(Not IsDBNull(Rd("tb3_H0483")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0483")), "0")
        H484.Text = IIf(Not IsDBNull(Rd("tb3_H0484")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0484")), "0")
        H487.Text = IIf(Not IsDBNull(Rd("tb3_H0487")), String.Format("{0:###,###,###,##0}", Rd("tb3_H0487")), "0")

        ' tb4 block, the last of the numeric sources. Each of tb1 to tb5 also supplies an UPDCHK
        ' column, read at the end.
        H491.Text = IIf(Not IsDBNull(Rd("tb4_H0491")), String.Format("{0:###,###,##0}", Rd("tb4_H0491")), "0")
        H492.Text = IIf(Not IsDBNull(Rd("tb4_H0492")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0492")), "0")
        H493.Text = IIf(Not IsDBNull(Rd("tb4_H0493")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0493")), "0")
        H494.Text = IIf(Not IsDBNull(Rd("tb4_H0494")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0494")), "0")
        H497.Text = IIf(Not IsDBNull(Rd("tb4_H0497")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0497")), "0")

        H501.Text = IIf(Not IsDBNull(Rd("tb4_H0501")), String.Format("{0:###,###,##0}", Rd("tb4_H0501")), "0")
        H502.Text = IIf(Not IsDBNull(Rd("tb4_H0502")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0502")), "0")
        H503.Text = IIf(Not IsDBNull(Rd("tb4_H0503")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0503")), "0")
        H504.Text = IIf(Not IsDBNull(Rd("tb4_H0504")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0504")), "0")
        H507.Text = IIf(Not IsDBNull(Rd("tb4_H0507")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0507")), "0")

        ' Four-field tb4 group with no tb4_H0512 read; the remaining suffixes keep the same
        ' patterns as the full groups.
        H511.Text = IIf(Not IsDBNull(Rd("tb4_H0511")), String.Format("{0:###,###,##0}", Rd("tb4_H0511")), "0")
        H513.Text = IIf(Not IsDBNull(Rd("tb4_H0513")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0513")), "0")
        H514.Text = IIf(Not IsDBNull(Rd("tb4_H0514")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0514")), "0")
        H517.Text = IIf(Not IsDBNull(Rd("tb4_H0517")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0517")), "0")

        H541.Text = IIf(Not IsDBNull(Rd("tb4_H0541")), String.Format("{0:###,###,##0}", Rd("tb4_H0541")), "0")
        H542.Text = IIf(Not IsDBNull(Rd("tb4_H0542")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0542")), "0")
        H543.Text = IIf(Not IsDBNull(Rd("tb4_H0543")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0543")), "0")
        H544.Text = IIf(Not IsDBNull(Rd("tb4_H0544")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0544")), "0")
        H547.Text = IIf(Not IsDBNull(Rd("tb4_H0547")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0547")), "0")

        H561.Text = IIf(Not IsDBNull(Rd("tb4_H0561")), String.Format("{0:###,###,##0}", Rd("tb4_H0561")), "0")
        H562.Text = IIf(Not IsDBNull(Rd("tb4_H0562")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0562")), "0")
        H563.Text = IIf(Not IsDBNull(Rd("tb4_H0563")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0563")), "0")
        H564.Text = IIf(Not IsDBNull(Rd("tb4_H0564")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0564")), "0")
        H567.Text = IIf(Not IsDBNull(Rd("tb4_H0567")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0567")), "0")

        ' Last numeric group. The caption, names and update checks that follow do not depend on
        ' any of the values shown above.
        H571.Text = IIf(Not IsDBNull(Rd("tb4_H0571")), String.Format("{0:###,###,##0}", Rd("tb4_H0571")), "0")
        H572.Text = IIf(Not IsDBNull(Rd("tb4_H0572")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0572")), "0")
        H573.Text = IIf(Not IsDBNull(Rd("tb4_H0573")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0573")), "0")
        H574.Text = IIf(Not IsDBNull(Rd("tb4_H0574")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0574")), "0")
        H577.Text = IIf(Not IsDBNull(Rd("tb4_H0577")), String.Format("{0:###,###,###,##0}", Rd("tb4_H0577")), "0")

        ' DateAdd subtracts one year from gﾈﾝｹﾞﾂ, so a value in year Y becomes an eight-digit
        ' yyyyMMdd string starting with Y-1. That string is passed to cm.GetWareki, and 年度 is
        ' appended to the returned text.
        NENDO.Text = cm.GetWareki(DateAdd("yyyy", -1, gﾈﾝｹﾞﾂ).ToString("yyyyMMdd")) + "年度"
        ' The condition is built from TCD's current text, so TCD must hold its code before this
        ' runs. The name comes from this lookup, not from Rd.
        TNM.Text = cm.Refer("都道府県ﾏｽﾀ", "TNM", "TCD=" + TCD.Text, "")
        ' Same kind of lookup, with TCD and HCD joined by And in the condition. Both controls must
        ' therefore be filled before Gamen_Set is called.
        HNM.Text = cm.Refer("保険者マスタ", "HNM", "TCD=" + TCD.Text + " And HCD=" + HCD.Text, "")

        ' Slot 0 gets an empty string because no tb0 source exists. This keeps index n aligned
        ' with tbn for slots 1 to 5, so gupdchk needs at least six elements.
        gupdchk(0) = ""
        ' Each source contributes its own UPDCHK value by index. These values are assigned as
        ' read, not formatted, unlike the numeric columns.
        gupdchk(1) = Rd("tb1_UPDCHK")
        gupdchk(2) = Rd("tb2_UPDCHK")
        gupdchk(3) = Rd("tb3_UPDCHK")
        gupdchk(4) = Rd("tb4_UPDCHK")
        gupdchk(5) = Rd("tb5_UPDCHK")

        ' The array goes into session under "UpdChk" only after all five slots are set, and only
        ' if every earlier read succeeded. A failure above leaves any previously stored value in
        ' place.
        Session("UpdChk") = gupdchk

        ' This is the only exit, so True here means only that no exception was thrown.
        Return True
    End Function
End Class
