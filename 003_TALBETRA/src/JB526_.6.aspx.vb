' Copies one row of an ODBC query result onto this page's controls and keeps the row's
' update-check values in session state. Gamen_Set takes a reader already on a row and reads each
' value from a column named after its target control, with a tb1_ or tb2_ prefix. It writes each
' value as display text and turns database nulls into "0", or into an empty string for NENDO.
' Counts are shown with group separators, and TCD is padded to two digits. After the controls are
' filled, one update-check column for each prefix goes into gupdchk, which is then stored in the
' session under the key UpdChk.
Imports System.Data.Odbc

Partial Public Class JB526画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills every display control from the current row of Rd and returns True. No path in the
    ''' method returns False, so callers learn of a problem only through an exception. Rd must
    ''' already be positioned on a row by a successful Read. Every column named below must exist in
    ''' the result set, because the reader's name indexer throws IndexOutOfRangeException for an
    ''' unknown column name. The controls are independent of each other, so the order of the
    ''' assignments does not change the result, except that the session write comes last.
    ''' </summary>
    Private Function Gamen_Set(ByVal Rd As OdbcDataReader) As Boolean

        ' The year value is copied unformatted, without group separators or padding, and a null
        ' becomes an empty string. The count fields below use "0" for null instead.
        NENDO.Text = IIf(Not IsDBNull(Rd("tb1_NENDO")), Rd("tb1_NENDO"), "")
        ' Pattern repeated on every count line: the control named JBnnnn reads the column
        ' tb1_JBnnnn or tb2_JBnnnn, so renaming either side means renaming both. The custom format
        ' inserts the culture's group separator every three digits, and the final 0 forces at
        ' least one digit, for example 1234567 becomes "1,234,567" and 0 becomes "0". IIf is an
        ' ordinary function, so both branches are evaluated before the test. String.Format
        ' therefore also runs on a DBNull value, which gives an empty string that IIf then
        ' discards in favour of "0".
        JB1011.Text = IIf(Not IsDBNull(Rd("tb1_JB1011")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1011")), "0")                      '介護料受給者数 　合計,要支援1 の該当数(tb1)
        JB1012.Text = IIf(Not IsDBNull(Rd("tb1_JB1012")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1012")), "0")                      '                            要支援2 の該当数(tb1)
        JB1013.Text = IIf(Not IsDBNull(Rd("tb1_JB1013")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1013")), "0")                      '                            要介護1 の該当数(tb1)
        JB1015.Text = IIf(Not IsDBNull(Rd("tb1_JB1015")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1015")), "0")                      '                            要介護2 の該当数(tb1)
        JB1016.Text = IIf(Not IsDBNull(Rd("tb1_JB1016")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1016")), "0")                      '                            要介護3 の該当数(tb1)
        JB1017.Text = IIf(Not IsDBNull(Rd("tb1_JB1017")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1017")), "0")                      '                            要介護4 の該当数(tb1)
        JB1019.Text = IIf(Not IsDBNull(Rd("tb1_JB1019")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1019")), "0")                      '                            要介護5 の該当数(tb1)
        ' Second block of seven tb1_ values. Like every block here, it uses control suffixes 1, 2,
        ' 3, 5, 6, 7 and 9 of its ten-number range, and no control ends in 4 or 8.
        JB1021.Text = IIf(Not IsDBNull(Rd("tb1_JB1021")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1021")), "0")                      '介護料受給者数　特債,要支援1 の該当数(tb1)
        JB1022.Text = IIf(Not IsDBNull(Rd("tb1_JB1022")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1022")), "0")                      '                            要支援2 の該当数(tb1)
        JB1023.Text = IIf(Not IsDBNull(Rd("tb1_JB1023")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1023")), "0")                      '                            要介護1 の該当数(tb1)
        JB1025.Text = IIf(Not IsDBNull(Rd("tb1_JB1025")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1025")), "0")                      '                            要介護2 の該当数(tb1)
        JB1026.Text = IIf(Not IsDBNull(Rd("tb1_JB1026")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1026")), "0")                      '                            要介護3 の該当数(tb1)
        JB1027.Text = IIf(Not IsDBNull(Rd("tb1_JB1027")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1027")), "0")                      '                            要介護4 の該当数(tb1)
        JB1029.Text = IIf(Not IsDBNull(Rd("tb1_JB1029")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1029")), "0")                      '                            要介護5 の該当数(tb1)
        ' Block of tb1_ values tagged as totals. They are read straight from the row and are not
        ' computed from the two blocks above, so the page shows whatever sum the query returned.
        JB1031.Text = IIf(Not IsDBNull(Rd("tb1_JB1031")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1031")), "0")                      '計,要支援1 の該当数
        JB1032.Text = IIf(Not IsDBNull(Rd("tb1_JB1032")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1032")), "0")                      '  要支援2 の該当数
        JB1033.Text = IIf(Not IsDBNull(Rd("tb1_JB1033")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1033")), "0")                      '  要介護1 の該当数
        JB1035.Text = IIf(Not IsDBNull(Rd("tb1_JB1035")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1035")), "0")                      '  要介護2 の該当数
        JB1036.Text = IIf(Not IsDBNull(Rd("tb1_JB1036")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1036")), "0")                      '  要介護3 の該当数
        JB1037.Text = IIf(Not IsDBNull(Rd("tb1_JB1037")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1037")), "0")                      '  要介護4 の該当数
        JB1039.Text = IIf(Not IsDBNull(Rd("tb1_JB1039")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1039")), "0")                      '  要介護5 の該当数
        ' Fourth tb1_ block. Its null and format handling is the same as above, so a missing value
        ' shows as "0" and cannot be told apart from a real zero on screen.
        JB1041.Text = IIf(Not IsDBNull(Rd("tb1_JB1041")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1041")), "0")                      '旧措置入所者数 　合計,要支援1 の該当数(tb1)
        JB1042.Text = IIf(Not IsDBNull(Rd("tb1_JB1042")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1042")), "0")                      '                            要支援2 の該当数(tb1)
        JB1043.Text = IIf(Not IsDBNull(Rd("tb1_JB1043")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1043")), "0")                      '                            要介護1 の該当数(tb1)
        JB1045.Text = IIf(Not IsDBNull(Rd("tb1_JB1045")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1045")), "0")                      '                            要介護2 の該当数(tb1)
        JB1046.Text = IIf(Not IsDBNull(Rd("tb1_JB1046")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1046")), "0")                      '                            要介護3 の該当数(tb1)
        JB1047.Text = IIf(Not IsDBNull(Rd("tb1_JB1047")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1047")), "0")                      '                            要介護4 の該当数(tb1)
        JB1049.Text = IIf(Not IsDBNull(Rd("tb1_JB1049")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1049")), "0")                      '                            要介護5 の該当数(tb1)
        ' Fifth tb1_ block, read from columns JB1051 to JB1059. It has its own controls and
        ' columns, separate from the block above, even though the trailing labels match.
        JB1051.Text = IIf(Not IsDBNull(Rd("tb1_JB1051")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1051")), "0")                      '旧措置入所者数 　合計,要支援1 の該当数(tb1)
        JB1052.Text = IIf(Not IsDBNull(Rd("tb1_JB1052")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1052")), "0")                      '                            要支援2 の該当数(tb1)
        JB1053.Text = IIf(Not IsDBNull(Rd("tb1_JB1053")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1053")), "0")                      '                            要介護1 の該当数(tb1)
        JB1055.Text = IIf(Not IsDBNull(Rd("tb1_JB1055")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1055")), "0")                      '                            要介護2 の該当数(tb1)
        JB1056.Text = IIf(Not IsDBNull(Rd("tb1_JB1056")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1056")), "0")                      '                            要介護3 の該当数(tb1)
        JB1057.Text = IIf(Not IsDBNull(Rd("tb1_JB1057")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1057")), "0")                      '                            要介護4 の該当数(tb1)
        JB1059.Text = IIf(Not IsDBNull(Rd("tb1_JB1059")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1059")), "0")                      '                            要介護5 の該当数(tb1)
        ' Sixth tb1_ block, from JB1061 onward. It begins a second run of the same three-group
        ' layout, with two detail blocks followed by a total block.
        JB1061.Text = IIf(Not IsDBNull(Rd("tb1_JB1061")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1061")), "0")                      '介護料受給者数　合計,要支援1 の該当数(tb1)
        JB1062.Text = IIf(Not IsDBNull(Rd("tb1_JB1062")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1062")), "0")                      '                        要支援2 の該当数(tb1)
        JB1063.Text = IIf(Not IsDBNull(Rd("tb1_JB1063")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1063")), "0")                      '                        要介護1 の該当数(tb1)
        JB1065.Text = IIf(Not IsDBNull(Rd("tb1_JB1065")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1065")), "0")                      '                        要介護2 の該当数(tb1)
        JB1066.Text = IIf(Not IsDBNull(Rd("tb1_JB1066")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1066")), "0")                      '                        要介護3 の該当数(tb1)
        JB1067.Text = IIf(Not IsDBNull(Rd("tb1_JB1067")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1067")), "0")                      '                        要介護4 の該当数(tb1)
        JB1069.Text = IIf(Not IsDBNull(Rd("tb1_JB1069")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1069")), "0")                      '                        要介護5 の該当数(tb1)
        ' Seventh tb1_ block, from JB1071 onward. Because the format has no decimal places, any
        ' fractional value in these columns would be rounded for display.
        JB1071.Text = IIf(Not IsDBNull(Rd("tb1_JB1071")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1071")), "0")                      '介護料受給者数　特債,要支援1 の該当数(tb1)
        JB1072.Text = IIf(Not IsDBNull(Rd("tb1_JB1072")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1072")), "0")                      '                        要支援2 の該当数(tb1)
        JB1073.Text = IIf(Not IsDBNull(Rd("tb1_JB1073")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1073")), "0")                      '                        要介護1 の該当数(tb1)
        JB1075.Text = IIf(Not IsDBNull(Rd("tb1_JB1075")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1075")), "0")                      '                        要介護2 の該当数(tb1)
        JB1076.Text = IIf(Not IsDBNull(Rd("tb1_JB1076")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1076")), "0")                      '                        要介護3 の該当数(tb1)
        JB1077.Text = IIf(Not IsDBNull(Rd("tb1_JB1077")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1077")), "0")                      '                        要介護4 の該当数(tb1)
        JB1079.Text = IIf(Not IsDBNull(Rd("tb1_JB1079")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1079")), "0")                      '                        要介護5 の該当数(tb1)
        ' Total block of the second tb1_ run. As with the first total block, it is read from the
        ' row and not added up on the page.
        JB1081.Text = IIf(Not IsDBNull(Rd("tb1_JB1081")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1081")), "0")                      '計,要支援1 の該当数
        JB1082.Text = IIf(Not IsDBNull(Rd("tb1_JB1082")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1082")), "0")                      '  要支援2 の該当数
        JB1083.Text = IIf(Not IsDBNull(Rd("tb1_JB1083")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1083")), "0")                      '  要介護1 の該当数
        JB1085.Text = IIf(Not IsDBNull(Rd("tb1_JB1085")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1085")), "0")                      '  要介護2 の該当数
        JB1086.Text = IIf(Not IsDBNull(Rd("tb1_JB1086")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1086")), "0")                      '  要介護3 の該当数
        JB1087.Text = IIf(Not IsDBNull(Rd("tb1_JB1087")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1087")), "0")                      '  要介護4 の該当数
        JB1089.Text = IIf(Not IsDBNull(Rd("tb1_JB1089")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1089")), "0")                      '  要介護5 の該当数
        ' Ninth tb1_ block, from JB1091 onward, using the same seven-suffix pattern.
        JB1091.Text = IIf(Not IsDBNull(Rd("tb1_JB1091")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1091")), "0")                      '旧措置入所者数　合計,要支援1 の該当数(tb1)
        JB1092.Text = IIf(Not IsDBNull(Rd("tb1_JB1092")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1092")), "0")                      '                            要支援2 の該当数(tb1)
        JB1093.Text = IIf(Not IsDBNull(Rd("tb1_JB1093")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1093")), "0")                      '                            要介護1 の該当数(tb1)
        JB1095.Text = IIf(Not IsDBNull(Rd("tb1_JB1095")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1095")), "0")                      '                            要介護2 の該当数(tb1)
        JB1096.Text = IIf(Not IsDBNull(Rd("tb1_JB1096")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1096")), "0")                      '                            要介護3 の該当数(tb1)
        JB1097.Text = IIf(Not IsDBNull(Rd("tb1_JB1097")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1097")), "0")                      '                            要介護4 の該当数(tb1)
        JB1099.Text = IIf(Not IsDBNull(Rd("tb1_JB1099")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1099")), "0")                      '                            要介護5 の該当数(tb1)
        ' Last tb1_ block, from JB1101 onward. From here on, every count comes from tb2_ columns,
        ' so the query must supply both prefixes in the same row.
        JB1101.Text = IIf(Not IsDBNull(Rd("tb1_JB1101")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1101")), "0")                      '旧措置入所者数　合計,要支援1 の該当数(tb1)
        JB1102.Text = IIf(Not IsDBNull(Rd("tb1_JB1102")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1102")), "0")                      '                            要支援2 の該当数(tb1)
        JB1103.Text = IIf(Not IsDBNull(Rd("tb1_JB1103")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1103")), "0")                      '                            要介護1 の該当数(tb1)
        JB1105.Text = IIf(Not IsDBNull(Rd("tb1_JB1105")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1105")), "0")                      '                            要介護2 の該当数(tb1)
        JB1106.Text = IIf(Not IsDBNull(Rd("tb1_JB1106")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1106")), "0")                      '                            要介護3 の該当数(tb1)
        JB1107.Text = IIf(Not IsDBNull(Rd("tb1_JB1107")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1107")), "0")                      '                            要介護4 の該当数(tb1)
        JB1109.Text = IIf(Not IsDBNull(Rd("tb1_JB1109")), String.Format("{0:###,###,###,###,##0}", Rd("tb1_JB1109")), "0")                      '                            要介護5 の該当数(tb1)
        ' First tb2_ block. It has the same null-to-"0" rule and grouping format as the tb1_
        ' lines, only the column prefix differs.
        JB1111.Text = IIf(Not IsDBNull(Rd("tb2_JB1111")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1111")), "0")                      '介護料受給者数　　　合計,要支援1 の該当数(tb2)
        JB1112.Text = IIf(Not IsDBNull(Rd("tb2_JB1112")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1112")), "0")                      '                              要支援2 の該当数(tb2)
        JB1113.Text = IIf(Not IsDBNull(Rd("tb2_JB1113")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1113")), "0")                      '                              要介護1 の該当数(tb2)
        JB1115.Text = IIf(Not IsDBNull(Rd("tb2_JB1115")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1115")), "0")                      '                              要介護2 の該当数(tb2)
        JB1116.Text = IIf(Not IsDBNull(Rd("tb2_JB1116")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1116")), "0")                      '                              要介護3 の該当数(tb2)
        JB1117.Text = IIf(Not IsDBNull(Rd("tb2_JB1117")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1117")), "0")                      '                              要介護4 の該当数(tb2)
        JB1119.Text = IIf(Not IsDBNull(Rd("tb2_JB1119")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1119")), "0")                      '                              要介護5 の該当数(tb2)
        ' In this block the control ending in 1 is assigned last, after the one ending in 9. Each
        ' control still reads the column with its own number, so the order has no effect on what
        ' is displayed.
        JB1122.Text = IIf(Not IsDBNull(Rd("tb2_JB1122")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1122")), "0")                      '介護料受給者数　特債,要支援1 の該当数(tb2)
        JB1123.Text = IIf(Not IsDBNull(Rd("tb2_JB1123")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1123")), "0")                      '                        要支援2 の該当数(tb2)
        JB1125.Text = IIf(Not IsDBNull(Rd("tb2_JB1125")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1125")), "0")                      '                        要介護1 の該当数(tb2)
        JB1126.Text = IIf(Not IsDBNull(Rd("tb2_JB1126")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1126")), "0")                      '                        要介護2 の該当数(tb2)
        JB1127.Text = IIf(Not IsDBNull(Rd("tb2_JB1127")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1127")), "0")                      '                        要介護3 の該当数(tb2)
        JB1129.Text = IIf(Not IsDBNull(Rd("tb2_JB1129")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1129")), "0")                      '                        要介護4 の該当数(tb2)
        ' JB1121 is taken from tb2_JB1121. Its position at the end of the block matters only to
        ' someone reading the code, not to the output.
        JB1121.Text = IIf(Not IsDBNull(Rd("tb2_JB1121")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1121")), "0")                      '                        要介護5 の該当数(tb2)
        ' Total block of the first tb2_ run, read directly from the row like the other totals.
        JB1131.Text = IIf(Not IsDBNull(Rd("tb2_JB1131")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1131")), "0")                      '計,要支援1 の該当数
        JB1132.Text = IIf(Not IsDBNull(Rd("tb2_JB1132")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1132")), "0")                      '  要支援2 の該当数
        JB1133.Text = IIf(Not IsDBNull(Rd("tb2_JB1133")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1133")), "0")                      '  要介護1 の該当数
        JB1135.Text = IIf(Not IsDBNull(Rd("tb2_JB1135")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1135")), "0")                      '  要介護2 の該当数
        JB1136.Text = IIf(Not IsDBNull(Rd("tb2_JB1136")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1136")), "0")                      '  要介護3 の該当数
        JB1137.Text = IIf(Not IsDBNull(Rd("tb2_JB1137")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1137")), "0")                      '  要介護4 の該当数
        JB1139.Text = IIf(Not IsDBNull(Rd("tb2_JB1139")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1139")), "0")                      '  要介護5 の該当数
        ' Fourth tb2_ block, from JB1141 onward, following the same seven-suffix pattern.
        JB1141.Text = IIf(Not IsDBNull(Rd("tb2_JB1141")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1141")), "0")                      '旧措置入所者数（特養），合計,要支援1 の該当数(tb2)
        JB1142.Text = IIf(Not IsDBNull(Rd("tb2_JB1142")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1142")), "0")                      '                                  要支援2 の該当数(tb2)
        JB1143.Text = IIf(Not IsDBNull(Rd("tb2_JB1143")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1143")), "0")                      '                                  要介護1 の該当数(tb2)
        JB1145.Text = IIf(Not IsDBNull(Rd("tb2_JB1145")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1145")), "0")                      '                                  要介護2 の該当数(tb2)
        JB1146.Text = IIf(Not IsDBNull(Rd("tb2_JB1146")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1146")), "0")                      '                                  要介護3 の該当数(tb2)
        JB1147.Text = IIf(Not IsDBNull(Rd("tb2_JB1147")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1147")), "0")                      '                                  要介護4 の該当数(tb2)
        JB1149.Text = IIf(Not IsDBNull(Rd("tb2_JB1149")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1149")), "0")                      '                                  要介護5 の該当数(tb2)
        ' Fifth tb2_ block, from JB1151 onward. It has separate controls and columns from the
        ' block above, even though the trailing labels match.
        JB1151.Text = IIf(Not IsDBNull(Rd("tb2_JB1151")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1151")), "0")                      '旧措置入所者数（特養），合計,要支援1 の該当数(tb2)
        JB1152.Text = IIf(Not IsDBNull(Rd("tb2_JB1152")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1152")), "0")                      '                                  要支援2 の該当数(tb2)
        JB1153.Text = IIf(Not IsDBNull(Rd("tb2_JB1153")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1153")), "0")                      '                                  要介護1 の該当数(tb2)
        JB1155.Text = IIf(Not IsDBNull(Rd("tb2_JB1155")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1155")), "0")                      '                                  要介護2 の該当数(tb2)
        JB1156.Text = IIf(Not IsDBNull(Rd("tb2_JB1156")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1156")), "0")                      '                                  要介護3 の該当数(tb2)
        JB1157.Text = IIf(Not IsDBNull(Rd("tb2_JB1157")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1157")), "0")                      '                                  要介護4 の該当数(tb2)
        JB1159.Text = IIf(Not IsDBNull(Rd("tb2_JB1159")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1159")), "0")                      '                                  要介護5 の該当数(tb2)
        ' Total block of the second tb2_ run. Its columns JB1161 to JB1169 must be present in the
        ' row even when the values are null.
        JB1161.Text = IIf(Not IsDBNull(Rd("tb2_JB1161")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1161")), "0")                      '計,要支援1 の該当数
        JB1162.Text = IIf(Not IsDBNull(Rd("tb2_JB1162")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1162")), "0")                      '  要支援2 の該当数
        JB1163.Text = IIf(Not IsDBNull(Rd("tb2_JB1163")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1163")), "0")                      '  要介護1 の該当数
        JB1165.Text = IIf(Not IsDBNull(Rd("tb2_JB1165")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1165")), "0")                      '  要介護2 の該当数
        JB1166.Text = IIf(Not IsDBNull(Rd("tb2_JB1166")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1166")), "0")                      '  要介護3 の該当数
        JB1167.Text = IIf(Not IsDBNull(Rd("tb2_JB1167")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1167")), "0")                      '  要介護4 の該当数
        JB1169.Text = IIf(Not IsDBNull(Rd("tb2_JB1169")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1169")), "0")                      '  要介護5 の該当数
        ' Block from JB1171 onward, still from tb2_.
        JB1171.Text = IIf(Not IsDBNull(Rd("tb2_JB1171")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1171")), "0")                      '旧措置入所者数（特養）　合計,要支援1 の該当数(tb2)
        JB1172.Text = IIf(Not IsDBNull(Rd("tb2_JB1172")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1172")), "0")                      '                            要支援2 の該当数(tb2)
        JB1173.Text = IIf(Not IsDBNull(Rd("tb2_JB1173")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1173")), "0")                      '                            要介護1 の該当数(tb2)
        JB1175.Text = IIf(Not IsDBNull(Rd("tb2_JB1175")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1175")), "0")                      '                            要介護2 の該当数(tb2)
        JB1176.Text = IIf(Not IsDBNull(Rd("tb2_JB1176")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1176")), "0")                      '                            要介護3 の該当数(tb2)
        JB1177.Text = IIf(Not IsDBNull(Rd("tb2_JB1177")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1177")), "0")                      '                            要介護4 の該当数(tb2)
        JB1179.Text = IIf(Not IsDBNull(Rd("tb2_JB1179")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1179")), "0")                      '                            要介護5 の該当数(tb2)
        ' After JB1179 the numbering continues at JB1281, not JB1181. Controls and columns still
        ' match by number, so tb2_JB1281 feeds JB1281.
        JB1281.Text = IIf(Not IsDBNull(Rd("tb2_JB1281")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1281")), "0")                      '旧措置入所者数（特養）　合計,要支援1 の該当数(tb2)
        JB1282.Text = IIf(Not IsDBNull(Rd("tb2_JB1282")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1282")), "0")                      '                            要支援2 の該当数(tb2)
        JB1283.Text = IIf(Not IsDBNull(Rd("tb2_JB1283")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1283")), "0")                      '                            要介護1 の該当数(tb2)
        JB1285.Text = IIf(Not IsDBNull(Rd("tb2_JB1285")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1285")), "0")                      '                            要介護2 の該当数(tb2)
        JB1286.Text = IIf(Not IsDBNull(Rd("tb2_JB1286")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1286")), "0")                      '                            要介護3 の該当数(tb2)
        JB1287.Text = IIf(Not IsDBNull(Rd("tb2_JB1287")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1287")), "0")                      '                            要介護4 の該当数(tb2)
        JB1289.Text = IIf(Not IsDBNull(Rd("tb2_JB1289")), String.Format("{0:###,###,###,###,##0}", Rd("tb2_JB1289")), "0")                      '                            要介護5 の該当数(tb2)

        ' "00" pads to at least two digits, for example 5 becomes "05", 12 stays "12" and 123
        ' stays "123". A null gives the single character "0", not the padded form "00".
        TCD.Text = IIf(Not IsDBNull(Rd("tb1_TCD")), String.Format("{0:00}", Rd("tb1_TCD")), "0")

        ' Slot 0 is filled with an empty string, and only slots 1 and 2 carry values from the row.
        gupdchk(0) = ""
        ' Unlike the display fields, the two update-check columns are read without the IsDBNull
        ' guard, so whatever the reader returns is assigned directly.
        gupdchk(1) = Rd("tb1_UPDCHK") '(1)UPDCHK
        gupdchk(2) = Rd("tb2_UPDCHK") '(2)UPDCHK
        ' Stores gupdchk in session state under the key UpdChk, so that it is still available to
        ' code in later requests. This runs after both slots are assigned, so the session entry
        ' reflects this row's values.
        Session("UpdChk") = gupdchk


        ' This is reached only after every assignment above has succeeded, so True means every
        ' control and the session entry were written.
        Return True

    End Function


End Class
