' Builds a query that joins the JISNC11 and JISNC11A tables on NENDO, TCD and HCD, then fills the
' page's numeric labels from one row of its result. Sql_Select_Set gives every selected column an
' alias made of the table alias and the column name, such as tb1_J1011 or tb2_J6011. Gamen_Set
' reads the row by exactly those aliases, so the name lists in the two functions have to stay in
' step. Gamen_Set also keeps the UPDCHK value of each table in gupdchk and stores that array in
' Session("UpdChk"), where a later load replaces it.
Imports System.Web
Imports System.Web.UI
Imports Microsoft.Reporting.WebForms
Imports System.Data.DataSet
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports TALBETRA.Utility
Partial Public Class TALRORA11画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' 画面セット
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean
        ' Fills every field from one reader row that holds both records side by side: tb1_ columns
        ' come from the first record, tb2_ columns from the second. The reader must already be on
        ' a row. The query must also return every column named here under exactly these aliases,
        ' because an unknown name throws and the fields after it are left unset. Each figure is
        ' shown as a whole number with the culture's group separator. For example, 1234567 becomes
        ' "1,234,567", 1234.6 becomes "1,235" and -5000 becomes "-5,000". The pattern's length
        ' does not cap the digits, so 1234567890123 prints in full as "1,234,567,890,123". The
        ' final 0 placeholder makes a stored zero show as "0" instead of blank. A NULL column also
        ' shows "0", so NULL and zero look the same on screen. IIf is a function, so the format
        ' call also runs for a NULL value and its result is thrown away; the shown value is still
        ' chosen by IsDBNull.
        J1011.Text = IIf(Not IsDBNull(Rd("tb1_J1011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1011")), "0")
        ' IIf returns Object, so the formatted string or "0" reaches Text through an implicit
        ' late-bound conversion. This works only while Option Strict is off for this file.
        J1012.Text = IIf(Not IsDBNull(Rd("tb1_J1012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1012")), "0")
        J1013.Text = IIf(Not IsDBNull(Rd("tb1_J1013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1013")), "0")
        ' The last field of each group ends in 6, after 1, 2 and 3. The query selects only these
        ' suffixes, so adding a field such as J1014 here without adding it to Sql_Select_Set would
        ' throw on the missing alias.
        J1016.Text = IIf(Not IsDBNull(Rd("tb1_J1016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1016")), "0")
        J1021.Text = IIf(Not IsDBNull(Rd("tb1_J1021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1021")), "0")
        J1022.Text = IIf(Not IsDBNull(Rd("tb1_J1022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1022")), "0")
        J1023.Text = IIf(Not IsDBNull(Rd("tb1_J1023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1023")), "0")
        J1026.Text = IIf(Not IsDBNull(Rd("tb1_J1026")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1026")), "0")
        ' No J1031 is read and none is selected, so this group starts at its x2 column. The J2 to
        ' J7 blocks and both column lists follow the same shape: 032, 033 and 036 only.
        J1032.Text = IIf(Not IsDBNull(Rd("tb1_J1032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1032")), "0")
        J1033.Text = IIf(Not IsDBNull(Rd("tb1_J1033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1033")), "0")
        J1036.Text = IIf(Not IsDBNull(Rd("tb1_J1036")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1036")), "0")
        ' The J104x group appears only in the J1 block and in the J1 part of the first column
        ' list. The J2 to J7 blocks go straight from the 03x group to the 06x group.
        J1041.Text = IIf(Not IsDBNull(Rd("tb1_J1041")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1041")), "0")
        J1042.Text = IIf(Not IsDBNull(Rd("tb1_J1042")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1042")), "0")
        J1043.Text = IIf(Not IsDBNull(Rd("tb1_J1043")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1043")), "0")
        J1046.Text = IIf(Not IsDBNull(Rd("tb1_J1046")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1046")), "0")

        ' This block and the J6 and J7 blocks read tb2_ columns; every other block reads tb1_. If
        ' a field is moved between blocks it must keep its own prefix. Otherwise it shows the
        ' other record's figure, or throws if that record has no such column.
        J1101.Text = IIf(Not IsDBNull(Rd("tb2_J1101")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1101")), "0")
        ' Each tb2_ value comes from the JISNC11A row that the inner join paired with the tb1 row.
        ' Both halves of the screen therefore always share the same NENDO, TCD and HCD.
        J1102.Text = IIf(Not IsDBNull(Rd("tb2_J1102")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1102")), "0")
        J1103.Text = IIf(Not IsDBNull(Rd("tb2_J1103")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1103")), "0")
        J1106.Text = IIf(Not IsDBNull(Rd("tb2_J1106")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1106")), "0")
        J1111.Text = IIf(Not IsDBNull(Rd("tb2_J1111")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1111")), "0")
        J1112.Text = IIf(Not IsDBNull(Rd("tb2_J1112")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1112")), "0")
        J1113.Text = IIf(Not IsDBNull(Rd("tb2_J1113")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1113")), "0")
        J1116.Text = IIf(Not IsDBNull(Rd("tb2_J1116")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1116")), "0")
        J1121.Text = IIf(Not IsDBNull(Rd("tb2_J1121")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1121")), "0")
        J1122.Text = IIf(Not IsDBNull(Rd("tb2_J1122")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1122")), "0")
        J1123.Text = IIf(Not IsDBNull(Rd("tb2_J1123")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1123")), "0")
        J1126.Text = IIf(Not IsDBNull(Rd("tb2_J1126")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1126")), "0")
        J1131.Text = IIf(Not IsDBNull(Rd("tb2_J1131")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1131")), "0")
        J1132.Text = IIf(Not IsDBNull(Rd("tb2_J1132")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1132")), "0")
        J1133.Text = IIf(Not IsDBNull(Rd("tb2_J1133")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1133")), "0")
        J1136.Text = IIf(Not IsDBNull(Rd("tb2_J1136")), String.Format("{0:###,###,###,##0}", Rd("tb2_J1136")), "0")

        ' J105x to J109x come from tb1 again even though they follow a tb2 block. The prefix
        ' decides the source record, not the position in this list.
        J1051.Text = IIf(Not IsDBNull(Rd("tb1_J1051")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1051")), "0")
        ' Columns are fetched by alias, in an order unrelated to the select list. This is allowed
        ' because the reader is used with its default, non-sequential access, as long as a row is
        ' current.
        J1052.Text = IIf(Not IsDBNull(Rd("tb1_J1052")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1052")), "0")
        J1053.Text = IIf(Not IsDBNull(Rd("tb1_J1053")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1053")), "0")
        J1056.Text = IIf(Not IsDBNull(Rd("tb1_J1056")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1056")), "0")
        J1061.Text = IIf(Not IsDBNull(Rd("tb1_J1061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1061")), "0")
        J1062.Text = IIf(Not IsDBNull(Rd("tb1_J1062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1062")), "0")
        J1063.Text = IIf(Not IsDBNull(Rd("tb1_J1063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1063")), "0")
        J1066.Text = IIf(Not IsDBNull(Rd("tb1_J1066")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1066")), "0")
        ' No J107x group exists in this block or in the query, so the J1 sequence jumps from J1066
        ' to J1081.
        J1081.Text = IIf(Not IsDBNull(Rd("tb1_J1081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1081")), "0")
        J1082.Text = IIf(Not IsDBNull(Rd("tb1_J1082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1082")), "0")
        J1083.Text = IIf(Not IsDBNull(Rd("tb1_J1083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1083")), "0")
        J1086.Text = IIf(Not IsDBNull(Rd("tb1_J1086")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1086")), "0")
        J1091.Text = IIf(Not IsDBNull(Rd("tb1_J1091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1091")), "0")
        J1092.Text = IIf(Not IsDBNull(Rd("tb1_J1092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1092")), "0")
        J1093.Text = IIf(Not IsDBNull(Rd("tb1_J1093")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1093")), "0")
        J1096.Text = IIf(Not IsDBNull(Rd("tb1_J1096")), String.Format("{0:###,###,###,##0}", Rd("tb1_J1096")), "0")


        ' From here to the next blank line, every field reads the second record (tb2_).
        J6011.Text = IIf(Not IsDBNull(Rd("tb2_J6011")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6011")), "0")
        J6012.Text = IIf(Not IsDBNull(Rd("tb2_J6012")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6012")), "0")
        J6013.Text = IIf(Not IsDBNull(Rd("tb2_J6013")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6013")), "0")
        J6016.Text = IIf(Not IsDBNull(Rd("tb2_J6016")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6016")), "0")
        J6021.Text = IIf(Not IsDBNull(Rd("tb2_J6021")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6021")), "0")
        J6022.Text = IIf(Not IsDBNull(Rd("tb2_J6022")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6022")), "0")
        J6023.Text = IIf(Not IsDBNull(Rd("tb2_J6023")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6023")), "0")
        J6026.Text = IIf(Not IsDBNull(Rd("tb2_J6026")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6026")), "0")
        J6032.Text = IIf(Not IsDBNull(Rd("tb2_J6032")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6032")), "0")
        J6033.Text = IIf(Not IsDBNull(Rd("tb2_J6033")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6033")), "0")
        J6036.Text = IIf(Not IsDBNull(Rd("tb2_J6036")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6036")), "0")
        ' Like J2 to J5, the J6 block has no 04x or 05x group, and the tb2 list in Sql_Select_Set
        ' jumps from J6036 to J6061 in the same way.
        J6061.Text = IIf(Not IsDBNull(Rd("tb2_J6061")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6061")), "0")
        J6062.Text = IIf(Not IsDBNull(Rd("tb2_J6062")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6062")), "0")
        J6063.Text = IIf(Not IsDBNull(Rd("tb2_J6063")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6063")), "0")
        J6066.Text = IIf(Not IsDBNull(Rd("tb2_J6066")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6066")), "0")
        J6081.Text = IIf(Not IsDBNull(Rd("tb2_J6081")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6081")), "0")
        J6082.Text = IIf(Not IsDBNull(Rd("tb2_J6082")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6082")), "0")
        J6083.Text = IIf(Not IsDBNull(Rd("tb2_J6083")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6083")), "0")
        J6086.Text = IIf(Not IsDBNull(Rd("tb2_J6086")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6086")), "0")
        J6091.Text = IIf(Not IsDBNull(Rd("tb2_J6091")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6091")), "0")
        J6092.Text = IIf(Not IsDBNull(Rd("tb2_J6092")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6092")), "0")
        J6093.Text = IIf(Not IsDBNull(Rd("tb2_J6093")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6093")), "0")
        J6096.Text = IIf(Not IsDBNull(Rd("tb2_J6096")), String.Format("{0:###,###,###,##0}", Rd("tb2_J6096")), "0")

        ' From here to the next blank line, every field reads the first record (tb1_).
        J2011.Text = IIf(Not IsDBNull(Rd("tb1_J2011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2011")), "0")
        ' These values come from JISNC11 even though this block sits between two JISNC11A blocks
        ' on the page.
        J2012.Text = IIf(Not IsDBNull(Rd("tb1_J2012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2012")), "0")
        J2013.Text = IIf(Not IsDBNull(Rd("tb1_J2013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2013")), "0")
        J2016.Text = IIf(Not IsDBNull(Rd("tb1_J2016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2016")), "0")
        J2021.Text = IIf(Not IsDBNull(Rd("tb1_J2021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2021")), "0")
        J2022.Text = IIf(Not IsDBNull(Rd("tb1_J2022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2022")), "0")
        J2023.Text = IIf(Not IsDBNull(Rd("tb1_J2023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2023")), "0")
        J2026.Text = IIf(Not IsDBNull(Rd("tb1_J2026")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2026")), "0")
        J2032.Text = IIf(Not IsDBNull(Rd("tb1_J2032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2032")), "0")
        J2033.Text = IIf(Not IsDBNull(Rd("tb1_J2033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2033")), "0")
        J2036.Text = IIf(Not IsDBNull(Rd("tb1_J2036")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2036")), "0")
        J2061.Text = IIf(Not IsDBNull(Rd("tb1_J2061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2061")), "0")
        J2062.Text = IIf(Not IsDBNull(Rd("tb1_J2062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2062")), "0")
        J2063.Text = IIf(Not IsDBNull(Rd("tb1_J2063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2063")), "0")
        J2066.Text = IIf(Not IsDBNull(Rd("tb1_J2066")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2066")), "0")
        J2081.Text = IIf(Not IsDBNull(Rd("tb1_J2081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2081")), "0")
        J2082.Text = IIf(Not IsDBNull(Rd("tb1_J2082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2082")), "0")
        J2083.Text = IIf(Not IsDBNull(Rd("tb1_J2083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2083")), "0")
        J2086.Text = IIf(Not IsDBNull(Rd("tb1_J2086")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2086")), "0")
        J2091.Text = IIf(Not IsDBNull(Rd("tb1_J2091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2091")), "0")
        J2092.Text = IIf(Not IsDBNull(Rd("tb1_J2092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2092")), "0")
        J2093.Text = IIf(Not IsDBNull(Rd("tb1_J2093")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2093")), "0")
        J2096.Text = IIf(Not IsDBNull(Rd("tb1_J2096")), String.Format("{0:###,###,###,##0}", Rd("tb1_J2096")), "0")


        ' From here to the next blank line, every field reads the second record (tb2_).
        J7011.Text = IIf(Not IsDBNull(Rd("tb2_J7011")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7011")), "0")
        ' The three tb2 blocks of this method (J11xx, J6xxx and J7xxx) read 62 names in all. These
        ' are exactly the 62 names in the second loop of Sql_Select_Set.
        J7012.Text = IIf(Not IsDBNull(Rd("tb2_J7012")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7012")), "0")
        J7013.Text = IIf(Not IsDBNull(Rd("tb2_J7013")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7013")), "0")
        J7016.Text = IIf(Not IsDBNull(Rd("tb2_J7016")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7016")), "0")
        J7021.Text = IIf(Not IsDBNull(Rd("tb2_J7021")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7021")), "0")
        J7022.Text = IIf(Not IsDBNull(Rd("tb2_J7022")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7022")), "0")
        J7023.Text = IIf(Not IsDBNull(Rd("tb2_J7023")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7023")), "0")
        J7026.Text = IIf(Not IsDBNull(Rd("tb2_J7026")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7026")), "0")
        J7032.Text = IIf(Not IsDBNull(Rd("tb2_J7032")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7032")), "0")
        J7033.Text = IIf(Not IsDBNull(Rd("tb2_J7033")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7033")), "0")
        J7036.Text = IIf(Not IsDBNull(Rd("tb2_J7036")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7036")), "0")
        J7061.Text = IIf(Not IsDBNull(Rd("tb2_J7061")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7061")), "0")
        J7062.Text = IIf(Not IsDBNull(Rd("tb2_J7062")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7062")), "0")
        J7063.Text = IIf(Not IsDBNull(Rd("tb2_J7063")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7063")), "0")
        J7066.Text = IIf(Not IsDBNull(Rd("tb2_J7066")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7066")), "0")
        J7081.Text = IIf(Not IsDBNull(Rd("tb2_J7081")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7081")), "0")
        J7082.Text = IIf(Not IsDBNull(Rd("tb2_J7082")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7082")), "0")
        J7083.Text = IIf(Not IsDBNull(Rd("tb2_J7083")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7083")), "0")
        J7086.Text = IIf(Not IsDBNull(Rd("tb2_J7086")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7086")), "0")
        J7091.Text = IIf(Not IsDBNull(Rd("tb2_J7091")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7091")), "0")
        J7092.Text = IIf(Not IsDBNull(Rd("tb2_J7092")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7092")), "0")
        J7093.Text = IIf(Not IsDBNull(Rd("tb2_J7093")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7093")), "0")
        J7096.Text = IIf(Not IsDBNull(Rd("tb2_J7096")), String.Format("{0:###,###,###,##0}", Rd("tb2_J7096")), "0")


        ' Every field in this block and in the J5 and J4 blocks below reads the first record
        ' (tb1_).
        J3011.Text = IIf(Not IsDBNull(Rd("tb1_J3011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3011")), "0")
        ' The J3, J4 and J5 blocks each read 23 fields, using the same 23 suffixes as J2, J6 and
        ' J7.
        J3012.Text = IIf(Not IsDBNull(Rd("tb1_J3012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3012")), "0")
        J3013.Text = IIf(Not IsDBNull(Rd("tb1_J3013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3013")), "0")
        J3016.Text = IIf(Not IsDBNull(Rd("tb1_J3016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3016")), "0")
        J3021.Text = IIf(Not IsDBNull(Rd("tb1_J3021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3021")), "0")
        J3022.Text = IIf(Not IsDBNull(Rd("tb1_J3022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3022")), "0")
        J3023.Text = IIf(Not IsDBNull(Rd("tb1_J3023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3023")), "0")
        J3026.Text = IIf(Not IsDBNull(Rd("tb1_J3026")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3026")), "0")
        J3032.Text = IIf(Not IsDBNull(Rd("tb1_J3032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3032")), "0")
        J3033.Text = IIf(Not IsDBNull(Rd("tb1_J3033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3033")), "0")
        J3036.Text = IIf(Not IsDBNull(Rd("tb1_J3036")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3036")), "0")
        J3061.Text = IIf(Not IsDBNull(Rd("tb1_J3061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3061")), "0")
        J3062.Text = IIf(Not IsDBNull(Rd("tb1_J3062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3062")), "0")
        J3063.Text = IIf(Not IsDBNull(Rd("tb1_J3063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3063")), "0")
        J3066.Text = IIf(Not IsDBNull(Rd("tb1_J3066")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3066")), "0")
        J3081.Text = IIf(Not IsDBNull(Rd("tb1_J3081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3081")), "0")
        J3082.Text = IIf(Not IsDBNull(Rd("tb1_J3082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3082")), "0")
        J3083.Text = IIf(Not IsDBNull(Rd("tb1_J3083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3083")), "0")
        J3086.Text = IIf(Not IsDBNull(Rd("tb1_J3086")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3086")), "0")
        J3091.Text = IIf(Not IsDBNull(Rd("tb1_J3091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3091")), "0")
        J3092.Text = IIf(Not IsDBNull(Rd("tb1_J3092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3092")), "0")
        J3093.Text = IIf(Not IsDBNull(Rd("tb1_J3093")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3093")), "0")
        J3096.Text = IIf(Not IsDBNull(Rd("tb1_J3096")), String.Format("{0:###,###,###,##0}", Rd("tb1_J3096")), "0")


        ' J5 is filled before J4 here, while the query lists J4 first. Because lookup is by name,
        ' that difference in order is harmless.
        J5011.Text = IIf(Not IsDBNull(Rd("tb1_J5011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5011")), "0")
        J5012.Text = IIf(Not IsDBNull(Rd("tb1_J5012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5012")), "0")
        J5013.Text = IIf(Not IsDBNull(Rd("tb1_J5013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5013")), "0")
        J5016.Text = IIf(Not IsDBNull(Rd("tb1_J5016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5016")), "0")
        J5021.Text = IIf(Not IsDBNull(Rd("tb1_J5021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5021")), "0")
        J5022.Text = IIf(Not IsDBNull(Rd("tb1_J5022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5022")), "0")
        J5023.Text = IIf(Not IsDBNull(Rd("tb1_J5023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5023")), "0")
        J5026.Text = IIf(Not IsDBNull(Rd("tb1_J5026")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5026")), "0")
        J5032.Text = IIf(Not IsDBNull(Rd("tb1_J5032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5032")), "0")
        J5033.Text = IIf(Not IsDBNull(Rd("tb1_J5033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5033")), "0")
        J5036.Text = IIf(Not IsDBNull(Rd("tb1_J5036")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5036")), "0")
        J5061.Text = IIf(Not IsDBNull(Rd("tb1_J5061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5061")), "0")
        J5062.Text = IIf(Not IsDBNull(Rd("tb1_J5062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5062")), "0")
        J5063.Text = IIf(Not IsDBNull(Rd("tb1_J5063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5063")), "0")
        J5066.Text = IIf(Not IsDBNull(Rd("tb1_J5066")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5066")), "0")
        J5081.Text = IIf(Not IsDBNull(Rd("tb1_J5081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5081")), "0")
        J5082.Text = IIf(Not IsDBNull(Rd("tb1_J5082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5082")), "0")
        J5083.Text = IIf(Not IsDBNull(Rd("tb1_J5083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5083")), "0")
        J5086.Text = IIf(Not IsDBNull(Rd("tb1_J5086")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5086")), "0")
        J5091.Text = IIf(Not IsDBNull(Rd("tb1_J5091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5091")), "0")
        J5092.Text = IIf(Not IsDBNull(Rd("tb1_J5092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5092")), "0")
        J5093.Text = IIf(Not IsDBNull(Rd("tb1_J5093")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5093")), "0")
        J5096.Text = IIf(Not IsDBNull(Rd("tb1_J5096")), String.Format("{0:###,###,###,##0}", Rd("tb1_J5096")), "0")


        J4011.Text = IIf(Not IsDBNull(Rd("tb1_J4011")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4011")), "0")
        J4012.Text = IIf(Not IsDBNull(Rd("tb1_J4012")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4012")), "0")
        J4013.Text = IIf(Not IsDBNull(Rd("tb1_J4013")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4013")), "0")
        J4016.Text = IIf(Not IsDBNull(Rd("tb1_J4016")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4016")), "0")
        J4021.Text = IIf(Not IsDBNull(Rd("tb1_J4021")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4021")), "0")
        J4022.Text = IIf(Not IsDBNull(Rd("tb1_J4022")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4022")), "0")
        J4023.Text = IIf(Not IsDBNull(Rd("tb1_J4023")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4023")), "0")
        J4026.Text = IIf(Not IsDBNull(Rd("tb1_J4026")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4026")), "0")
        J4032.Text = IIf(Not IsDBNull(Rd("tb1_J4032")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4032")), "0")
        J4033.Text = IIf(Not IsDBNull(Rd("tb1_J4033")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4033")), "0")
        J4036.Text = IIf(Not IsDBNull(Rd("tb1_J4036")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4036")), "0")
        J4061.Text = IIf(Not IsDBNull(Rd("tb1_J4061")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4061")), "0")
        J4062.Text = IIf(Not IsDBNull(Rd("tb1_J4062")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4062")), "0")
        J4063.Text = IIf(Not IsDBNull(Rd("tb1_J4063")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4063")), "0")
        J4066.Text = IIf(Not IsDBNull(Rd("tb1_J4066")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4066")), "0")
        J4081.Text = IIf(Not IsDBNull(Rd("tb1_J4081")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4081")), "0")
        J4082.Text = IIf(Not IsDBNull(Rd("tb1_J4082")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4082")), "0")
        J4083.Text = IIf(Not IsDBNull(Rd("tb1_J4083")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4083")), "0")
        J4086.Text = IIf(Not IsDBNull(Rd("tb1_J4086")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4086")), "0")
        J4091.Text = IIf(Not IsDBNull(Rd("tb1_J4091")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4091")), "0")
        J4092.Text = IIf(Not IsDBNull(Rd("tb1_J4092")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4092")), "0")
        J4093.Text = IIf(Not IsDBNull(Rd("tb1_J4093")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4093")), "0")
        ' Together with the J1 to J3 blocks, this completes all 123 tb1_ J-column values, matching
        ' the 123 names in the first loop of the query builder. If any lookup above throws, the
        ' marker lines below never run. Session("UpdChk") then keeps the markers of the previously
        ' loaded row, while the fields set so far already show the new one.
        J4096.Text = IIf(Not IsDBNull(Rd("tb1_J4096")), String.Format("{0:###,###,###,##0}", Rd("tb1_J4096")), "0")

        ' Slot 0 is left empty, and slots 1 and 2 hold the change markers of tb1 and tb2. Any code
        ' that reads Session("UpdChk") has to use the same slot order.
        gupdchk(0) = ""
        ' The markers are stored as read, without formatting, so a later comparison sees the exact
        ' database value.
        gupdchk(1) = Rd("tb1_UPDCHK")
        ' Neither marker goes through the IsDBNull test used for the fields. A NULL UPDCHK is
        ' stored as DBNull.Value rather than replaced with "0".
        gupdchk(2) = Rd("tb2_UPDCHK")
        ' The array goes into the session only after all fields are set, so it carries the markers
        ' of the row now on screen. Each load of another row replaces both markers.
        Session("UpdChk") = gupdchk


        ' This function never returns False. A missing column or a reader that is not on a row
        ' raises an exception instead.
        Return True

    End Function

    ''' <summary>
    ''' ＳＥＬＥＣＴ文編集（年報Ｃ（１）：JISNC11・JISNC11A、TALRORA13画と同じ形）
    ''' </summary>
    Private Function Sql_Select_Set() As String
        ' The statement is built by plain string concatenation. Its only variable parts are gﾈﾝﾄﾞ,
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, read at the moment this function runs.
        Dim strSql As String = ""

        strSql = "select "
        ' The three key columns of JISNC11 come first under tb1_ aliases, and Gamen_Set does not
        ' read them. The JISNC11A keys are not selected, because the join condition already forces
        ' them to equal these.
        strSql = strSql & " tb1.TCD as tb1_TCD"
        strSql = strSql & ",tb1.HCD as tb1_HCD"
        strSql = strSql & ",tb1.NENDO as tb1_NENDO"
        'JISNC11
        For Each wKoumoku As String In New String() {"J1011", "J1012", "J1013", "J1016", "J1021", "J1022", "J1023", "J1026", "J1032", "J1033", "J1036", "J1041", "J1042", "J1043", "J1046", "J1051", "J1052", "J1053", "J1056", "J1061", "J1062", "J1063", "J1066", "J1081", "J1082", "J1083", "J1086", "J1091", "J1092", "J1093", "J1096",
                                                    "J2011", "J2012", "J2013", "J2016", "J2021", "J2022", "J2023", "J2026", "J2032", "J2033", "J2036", "J2061", "J2062", "J2063", "J2066", "J2081", "J2082", "J2083", "J2086", "J2091", "J2092", "J2093", "J2096",
                                                    "J3011", "J3012", "J3013", "J3016", "J3021", "J3022", "J3023", "J3026", "J3032", "J3033", "J3036", "J3061", "J3062", "J3063", "J3066", "J3081", "J3082", "J3083", "J3086", "J3091", "J3092", "J3093", "J3096",
                                                    "J4011", "J4012", "J4013", "J4016", "J4021", "J4022", "J4023", "J4026", "J4032", "J4033", "J4036", "J4061", "J4062", "J4063", "J4066", "J4081", "J4082", "J4083", "J4086", "J4091", "J4092", "J4093", "J4096",
                                                    "J5011", "J5012", "J5013", "J5016", "J5021", "J5022", "J5023", "J5026", "J5032", "J5033", "J5036", "J5061", "J5062", "J5063", "J5066", "J5081", "J5082", "J5083", "J5086", "J5091", "J5092", "J5093", "J5096"}
            ' Each name yields a fragment such as ",tb1.J1011 as tb1_J1011". The leading comma is
            ' valid only because the key columns above already open the list. These 123 names are
            ' exactly the tb1_ aliases Gamen_Set reads.
            strSql = strSql & ",tb1." & wKoumoku & " as tb1_" & wKoumoku
        Next
        'JISNC11A
        For Each wKoumoku As String In New String() {"J1101", "J1102", "J1103", "J1106", "J1111", "J1112", "J1113", "J1116", "J1121", "J1122", "J1123", "J1126", "J1131", "J1132", "J1133", "J1136",
                                                    "J6011", "J6012", "J6013", "J6016", "J6021", "J6022", "J6023", "J6026", "J6032", "J6033", "J6036", "J6061", "J6062", "J6063", "J6066", "J6081", "J6082", "J6083", "J6086", "J6091", "J6092", "J6093", "J6096",
                                                    "J7011", "J7012", "J7013", "J7016", "J7021", "J7022", "J7023", "J7026", "J7032", "J7033", "J7036", "J7061", "J7062", "J7063", "J7066", "J7081", "J7082", "J7083", "J7086", "J7091", "J7092", "J7093", "J7096"}
            ' Same pattern for JISNC11A: "J6011" becomes ",tb2.J6011 as tb2_J6011". A name placed
            ' in the wrong loop would be selected from the other table, which may not have that
            ' column, and the statement would then fail when run.
            strSql = strSql & ",tb2." & wKoumoku & " as tb2_" & wKoumoku
        Next
        ' The markers come last in the list, and Gamen_Set picks them up by these two aliases.
        ' Their position among the columns does not matter to it.
        strSql = strSql & ",tb1.UPDCHK as tb1_UPDCHK"
        strSql = strSql & ",tb2.UPDCHK as tb2_UPDCHK"
        ' tb1 and tb2 are aliases only inside this statement. The prefixes Gamen_Set sees come
        ' from the as clauses built above, which happen to use the same text.
        strSql = strSql & " from JISNC11 as tb1"
        ' An inner join returns a row only when JISNC11A has a row with the same NENDO, TCD and
        ' HCD as the JISNC11 row. If either side is missing, the result is empty and there is no
        ' row for Gamen_Set to read. If several JISNC11A rows match, each one yields its own
        ' result row.
        strSql = strSql & " inner join JISNC11A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' NENDO is compared as a quoted text literal. With gﾈﾝﾄﾞ holding X, the clause reads "
        ' where tb1.NENDO =  'X'". The double spaces come from the fixed pieces and do not affect
        ' the statement.
        strSql = strSql & "  where tb1.NENDO = " & " " & "'" & gﾈﾝﾄﾞ & "'"

        ' TCD and HCD are appended as the ToString text of their variables, without quotes, so the
        ' database sees bare literals. For example, a TCD of 13 gives "  and  tb1.TCD =  13".
        strSql = strSql & "  and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        strSql = strSql & "  and  tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Both bounds are inclusive, and 001 is read as the number 1. The row is found only when
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is from 1 to 887. For 888, the equality above could match, but this range
        ' does not, and the query returns no row.
        strSql = strSql & " and  tb1.HCD between 001 and 887"
        ' The text ends with a semicolon and holds a single statement.
        strSql = strSql & ";"

        ' The returned text embeds the current key values. It has to be rebuilt whenever gﾈﾝﾄﾞ,
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ or gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ changes before the next load.
        Return strSql

    End Function

End Class
