' Backs a data-entry page whose buttons check input, register it, open a PDF, or leave. Five
' builder functions each turn one block of text boxes into an UPDATE for one table: JISKT22, or
' JISKT222 through JISKT225. Every builder keys its statement on the same values (gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) and guards it with a slot of the gupdchk array. The register and
' back handlers share state through 戻るボタン.OnClientClick: after a successful registration it is
' cleared, and the back handler then keeps the rows instead of deleting them from all five tables.
' Alerts and popups reach the browser as registered script blocks.
Imports System.Data.Odbc
Imports System.Web.UI

Partial Public Class JT022画61
    Inherits System.Web.UI.Page

#Region "UPDATEステートメント"
    ''' <summary>
    ''' Builds the UPDATE for JISKT22 from the first block of text boxes. Each value goes through
    ''' Decimal.Parse and back to text, so "007" is written as 7, and "1,234" as 1234 under a
    ''' culture whose group separator is a comma. Empty or non-numeric text throws a
    ''' FormatException, so no SQL is returned.
    ''' </summary>
    Private Function Sql_Update_Set_01() As String

        Dim Sql_Text As String
        Sql_Text = "UPDATE JISKT22 SET "
        ' Column names have four digits, but some control IDs drop the leading zero (column J0011
        ' takes control J011, while J1261 takes J1261). A new column therefore has to be paired
        ' with its control by hand.
        Sql_Text = Sql_Text & " J0011 =  " & Decimal.Parse(J011.Text).ToString
        Sql_Text = Sql_Text & ",J0012 =  " & Decimal.Parse(J012.Text).ToString
        Sql_Text = Sql_Text & ",J0013 =  " & Decimal.Parse(J013.Text).ToString
        Sql_Text = Sql_Text & ",J0014 =  " & Decimal.Parse(J014.Text).ToString
        Sql_Text = Sql_Text & ",J0017 =  " & Decimal.Parse(J017.Text).ToString
        Sql_Text = Sql_Text & ",J0301 =  " & Decimal.Parse(J301.Text).ToString
        Sql_Text = Sql_Text & ",J0302 =  " & Decimal.Parse(J302.Text).ToString
        Sql_Text = Sql_Text & ",J0303 =  " & Decimal.Parse(J303.Text).ToString
        Sql_Text = Sql_Text & ",J0304 =  " & Decimal.Parse(J304.Text).ToString
        Sql_Text = Sql_Text & ",J0307 =  " & Decimal.Parse(J307.Text).ToString
        ' Columns come in groups ending 1, 2, 3, 4 and 7, but this group has no J0022, so not
        ' every group is complete.
        Sql_Text = Sql_Text & ",J0021 =  " & Decimal.Parse(J021.Text).ToString
        Sql_Text = Sql_Text & ",J0023 =  " & Decimal.Parse(J023.Text).ToString
        Sql_Text = Sql_Text & ",J0024 =  " & Decimal.Parse(J024.Text).ToString
        Sql_Text = Sql_Text & ",J0027 =  " & Decimal.Parse(J027.Text).ToString
        Sql_Text = Sql_Text & ",J0031 =  " & Decimal.Parse(J031.Text).ToString
        Sql_Text = Sql_Text & ",J0032 =  " & Decimal.Parse(J032.Text).ToString
        Sql_Text = Sql_Text & ",J0033 =  " & Decimal.Parse(J033.Text).ToString
        Sql_Text = Sql_Text & ",J0034 =  " & Decimal.Parse(J034.Text).ToString
        Sql_Text = Sql_Text & ",J0037 =  " & Decimal.Parse(J037.Text).ToString
        Sql_Text = Sql_Text & ",J1261 =  " & Decimal.Parse(J1261.Text).ToString
        Sql_Text = Sql_Text & ",J1262 =  " & Decimal.Parse(J1262.Text).ToString
        Sql_Text = Sql_Text & ",J1263 =  " & Decimal.Parse(J1263.Text).ToString
        Sql_Text = Sql_Text & ",J1264 =  " & Decimal.Parse(J1264.Text).ToString
        Sql_Text = Sql_Text & ",J1267 =  " & Decimal.Parse(J1267.Text).ToString
        Sql_Text = Sql_Text & ",J1271 =  " & Decimal.Parse(J1271.Text).ToString
        Sql_Text = Sql_Text & ",J1272 =  " & Decimal.Parse(J1272.Text).ToString
        Sql_Text = Sql_Text & ",J1273 =  " & Decimal.Parse(J1273.Text).ToString
        Sql_Text = Sql_Text & ",J1274 =  " & Decimal.Parse(J1274.Text).ToString
        Sql_Text = Sql_Text & ",J1277 =  " & Decimal.Parse(J1277.Text).ToString
        Sql_Text = Sql_Text & ",J1281 =  " & Decimal.Parse(J1281.Text).ToString
        Sql_Text = Sql_Text & ",J1282 =  " & Decimal.Parse(J1282.Text).ToString
        Sql_Text = Sql_Text & ",J1283 =  " & Decimal.Parse(J1283.Text).ToString
        Sql_Text = Sql_Text & ",J1284 =  " & Decimal.Parse(J1284.Text).ToString
        Sql_Text = Sql_Text & ",J1287 =  " & Decimal.Parse(J1287.Text).ToString
        Sql_Text = Sql_Text & ",J1291 =  " & Decimal.Parse(J1291.Text).ToString
        Sql_Text = Sql_Text & ",J1292 =  " & Decimal.Parse(J1292.Text).ToString
        Sql_Text = Sql_Text & ",J1293 =  " & Decimal.Parse(J1293.Text).ToString
        Sql_Text = Sql_Text & ",J1294 =  " & Decimal.Parse(J1294.Text).ToString
        Sql_Text = Sql_Text & ",J1297 =  " & Decimal.Parse(J1297.Text).ToString
        Sql_Text = Sql_Text & ",J0041 =  " & Decimal.Parse(J041.Text).ToString
        Sql_Text = Sql_Text & ",J0042 =  " & Decimal.Parse(J042.Text).ToString
        Sql_Text = Sql_Text & ",J0043 =  " & Decimal.Parse(J043.Text).ToString
        Sql_Text = Sql_Text & ",J0044 =  " & Decimal.Parse(J044.Text).ToString
        Sql_Text = Sql_Text & ",J0047 =  " & Decimal.Parse(J047.Text).ToString
        Sql_Text = Sql_Text & ",J0051 =  " & Decimal.Parse(J051.Text).ToString
        Sql_Text = Sql_Text & ",J0052 =  " & Decimal.Parse(J052.Text).ToString
        Sql_Text = Sql_Text & ",J0053 =  " & Decimal.Parse(J053.Text).ToString
        Sql_Text = Sql_Text & ",J0054 =  " & Decimal.Parse(J054.Text).ToString
        Sql_Text = Sql_Text & ",J0057 =  " & Decimal.Parse(J057.Text).ToString
        Sql_Text = Sql_Text & ",J0071 =  " & Decimal.Parse(J071.Text).ToString
        Sql_Text = Sql_Text & ",J0072 =  " & Decimal.Parse(J072.Text).ToString
        Sql_Text = Sql_Text & ",J0073 =  " & Decimal.Parse(J073.Text).ToString
        Sql_Text = Sql_Text & ",J0074 =  " & Decimal.Parse(J074.Text).ToString
        Sql_Text = Sql_Text & ",J0077 =  " & Decimal.Parse(J077.Text).ToString
        Sql_Text = Sql_Text & ",J0081 =  " & Decimal.Parse(J081.Text).ToString
        Sql_Text = Sql_Text & ",J0082 =  " & Decimal.Parse(J082.Text).ToString
        Sql_Text = Sql_Text & ",J0083 =  " & Decimal.Parse(J083.Text).ToString
        Sql_Text = Sql_Text & ",J0084 =  " & Decimal.Parse(J084.Text).ToString
        Sql_Text = Sql_Text & ",J0087 =  " & Decimal.Parse(J087.Text).ToString
        ' Every builder writes gupdchk(0) into UPDCHK. Only the slot compared in the WHERE clause
        ' changes from table to table.
        Sql_Text = Sql_Text & ",UPDCHK = '" & gupdchk(0) & "'"

        ' NENDO is compared as a quoted string while TCD and HCD are appended unquoted, so those
        ' two values must render as plain numeric text for the statement to parse.
        Sql_Text = Sql_Text & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        Sql_Text = Sql_Text & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        Sql_Text = Sql_Text & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Matching on the stored UPDCHK makes the update conditional. If the row's UPDCHK no
        ' longer equals gupdchk(1), no row matches and the statement changes nothing. The trailing
        ' semicolon matches the style of the DELETE batch in 戻るボタン_Click.
        Sql_Text = Sql_Text & " AND UPDCHK = '" & gupdchk(1) & "';"

        Return Sql_Text

    End Function
    ''' <summary>
    ''' Same pattern as Sql_Update_Set_01, applied to JISKT222 and the second block of text boxes.
    ''' Only the table, the column list and the gupdchk slot in the WHERE clause differ.
    ''' </summary>
    Private Function Sql_Update_Set_02() As String

        Dim Sql_Text As String
        Sql_Text = "UPDATE JISKT222 SET "
        Sql_Text = Sql_Text & " J0311 =  " & Decimal.Parse(J311.Text).ToString
        Sql_Text = Sql_Text & ",J0312 =  " & Decimal.Parse(J312.Text).ToString
        Sql_Text = Sql_Text & ",J0313 =  " & Decimal.Parse(J313.Text).ToString
        Sql_Text = Sql_Text & ",J0314 =  " & Decimal.Parse(J314.Text).ToString
        Sql_Text = Sql_Text & ",J0317 =  " & Decimal.Parse(J317.Text).ToString
        Sql_Text = Sql_Text & ",J0321 =  " & Decimal.Parse(J321.Text).ToString
        Sql_Text = Sql_Text & ",J0322 =  " & Decimal.Parse(J322.Text).ToString
        Sql_Text = Sql_Text & ",J0323 =  " & Decimal.Parse(J323.Text).ToString
        Sql_Text = Sql_Text & ",J0324 =  " & Decimal.Parse(J324.Text).ToString
        Sql_Text = Sql_Text & ",J0327 =  " & Decimal.Parse(J327.Text).ToString
        Sql_Text = Sql_Text & ",J0331 =  " & Decimal.Parse(J331.Text).ToString
        ' As in the first builder, the second column of this group (J0332) is not set, and the
        ' sequence continues at J0333.
        Sql_Text = Sql_Text & ",J0333 =  " & Decimal.Parse(J333.Text).ToString
        Sql_Text = Sql_Text & ",J0334 =  " & Decimal.Parse(J334.Text).ToString
        Sql_Text = Sql_Text & ",J0337 =  " & Decimal.Parse(J337.Text).ToString
        Sql_Text = Sql_Text & ",J0361 =  " & Decimal.Parse(J361.Text).ToString
        Sql_Text = Sql_Text & ",J0362 =  " & Decimal.Parse(J362.Text).ToString
        Sql_Text = Sql_Text & ",J0363 =  " & Decimal.Parse(J363.Text).ToString
        Sql_Text = Sql_Text & ",J0364 =  " & Decimal.Parse(J364.Text).ToString
        Sql_Text = Sql_Text & ",J0367 =  " & Decimal.Parse(J367.Text).ToString
        Sql_Text = Sql_Text & ",J0381 =  " & Decimal.Parse(J381.Text).ToString
        Sql_Text = Sql_Text & ",J0382 =  " & Decimal.Parse(J382.Text).ToString
        Sql_Text = Sql_Text & ",J0383 =  " & Decimal.Parse(J383.Text).ToString
        Sql_Text = Sql_Text & ",J0384 =  " & Decimal.Parse(J384.Text).ToString
        Sql_Text = Sql_Text & ",J0387 =  " & Decimal.Parse(J387.Text).ToString
        Sql_Text = Sql_Text & ",J0391 =  " & Decimal.Parse(J391.Text).ToString
        Sql_Text = Sql_Text & ",J0392 =  " & Decimal.Parse(J392.Text).ToString
        Sql_Text = Sql_Text & ",J0393 =  " & Decimal.Parse(J393.Text).ToString
        Sql_Text = Sql_Text & ",J0394 =  " & Decimal.Parse(J394.Text).ToString
        Sql_Text = Sql_Text & ",J0397 =  " & Decimal.Parse(J397.Text).ToString
        Sql_Text = Sql_Text & ",J3001 =  " & Decimal.Parse(J3001.Text).ToString
        Sql_Text = Sql_Text & ",J3002 =  " & Decimal.Parse(J3002.Text).ToString
        Sql_Text = Sql_Text & ",J3003 =  " & Decimal.Parse(J3003.Text).ToString
        Sql_Text = Sql_Text & ",J3004 =  " & Decimal.Parse(J3004.Text).ToString
        Sql_Text = Sql_Text & ",J3007 =  " & Decimal.Parse(J3007.Text).ToString
        Sql_Text = Sql_Text & ",J3011 =  " & Decimal.Parse(J3011.Text).ToString
        Sql_Text = Sql_Text & ",J3012 =  " & Decimal.Parse(J3012.Text).ToString
        Sql_Text = Sql_Text & ",J3013 =  " & Decimal.Parse(J3013.Text).ToString
        Sql_Text = Sql_Text & ",J3014 =  " & Decimal.Parse(J3014.Text).ToString
        Sql_Text = Sql_Text & ",J3017 =  " & Decimal.Parse(J3017.Text).ToString
        Sql_Text = Sql_Text & ",J3021 =  " & Decimal.Parse(J3021.Text).ToString
        Sql_Text = Sql_Text & ",J3023 =  " & Decimal.Parse(J3023.Text).ToString
        Sql_Text = Sql_Text & ",J3024 =  " & Decimal.Parse(J3024.Text).ToString
        Sql_Text = Sql_Text & ",J3027 =  " & Decimal.Parse(J3027.Text).ToString
        Sql_Text = Sql_Text & ",J3051 =  " & Decimal.Parse(J3051.Text).ToString
        Sql_Text = Sql_Text & ",J3052 =  " & Decimal.Parse(J3052.Text).ToString
        Sql_Text = Sql_Text & ",J3053 =  " & Decimal.Parse(J3053.Text).ToString
        Sql_Text = Sql_Text & ",J3054 =  " & Decimal.Parse(J3054.Text).ToString
        Sql_Text = Sql_Text & ",J3057 =  " & Decimal.Parse(J3057.Text).ToString
        Sql_Text = Sql_Text & ",J3071 =  " & Decimal.Parse(J3071.Text).ToString
        Sql_Text = Sql_Text & ",J3072 =  " & Decimal.Parse(J3072.Text).ToString
        Sql_Text = Sql_Text & ",J3073 =  " & Decimal.Parse(J3073.Text).ToString
        Sql_Text = Sql_Text & ",J3074 =  " & Decimal.Parse(J3074.Text).ToString
        Sql_Text = Sql_Text & ",J3077 =  " & Decimal.Parse(J3077.Text).ToString
        Sql_Text = Sql_Text & ",J3081 =  " & Decimal.Parse(J3081.Text).ToString
        Sql_Text = Sql_Text & ",J3082 =  " & Decimal.Parse(J3082.Text).ToString
        Sql_Text = Sql_Text & ",J3083 =  " & Decimal.Parse(J3083.Text).ToString
        Sql_Text = Sql_Text & ",J3084 =  " & Decimal.Parse(J3084.Text).ToString
        Sql_Text = Sql_Text & ",J3087 =  " & Decimal.Parse(J3087.Text).ToString
        ' New check value, shared with the other four builders through gupdchk(0).
        Sql_Text = Sql_Text & ",UPDCHK = '" & gupdchk(0) & "'"

        Sql_Text = Sql_Text & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        Sql_Text = Sql_Text & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        Sql_Text = Sql_Text & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Slot 2 guards JISKT222. Across the five builders the WHERE slots run 1 to 5, in the same
        ' order as the tables.
        Sql_Text = Sql_Text & " AND UPDCHK = '" & gupdchk(2) & "';"

        Return Sql_Text

    End Function
    ''' <summary>
    ''' Builds the JISKT223 update from the third block, including the J10xx controls whose column
    ''' names already have four digits. A text box that fails Decimal.Parse stops the build with an
    ''' exception, the same as in the other builders.
    ''' </summary>
    Private Function Sql_Update_Set_03() As String

        Dim Sql_Text As String
        Sql_Text = "UPDATE JISKT223 SET "
        Sql_Text = Sql_Text & " J0401 =  " & Decimal.Parse(J401.Text).ToString
        Sql_Text = Sql_Text & ",J0402 =  " & Decimal.Parse(J402.Text).ToString
        Sql_Text = Sql_Text & ",J0403 =  " & Decimal.Parse(J403.Text).ToString
        Sql_Text = Sql_Text & ",J0404 =  " & Decimal.Parse(J404.Text).ToString
        Sql_Text = Sql_Text & ",J0407 =  " & Decimal.Parse(J407.Text).ToString
        Sql_Text = Sql_Text & ",J0411 =  " & Decimal.Parse(J411.Text).ToString
        Sql_Text = Sql_Text & ",J0412 =  " & Decimal.Parse(J412.Text).ToString
        Sql_Text = Sql_Text & ",J0413 =  " & Decimal.Parse(J413.Text).ToString
        Sql_Text = Sql_Text & ",J0414 =  " & Decimal.Parse(J414.Text).ToString
        Sql_Text = Sql_Text & ",J0417 =  " & Decimal.Parse(J417.Text).ToString
        Sql_Text = Sql_Text & ",J0421 =  " & Decimal.Parse(J421.Text).ToString
        Sql_Text = Sql_Text & ",J0423 =  " & Decimal.Parse(J423.Text).ToString
        Sql_Text = Sql_Text & ",J0424 =  " & Decimal.Parse(J424.Text).ToString
        Sql_Text = Sql_Text & ",J0427 =  " & Decimal.Parse(J427.Text).ToString
        Sql_Text = Sql_Text & ",J0451 =  " & Decimal.Parse(J451.Text).ToString
        Sql_Text = Sql_Text & ",J0452 =  " & Decimal.Parse(J452.Text).ToString
        Sql_Text = Sql_Text & ",J0453 =  " & Decimal.Parse(J453.Text).ToString
        Sql_Text = Sql_Text & ",J0454 =  " & Decimal.Parse(J454.Text).ToString
        Sql_Text = Sql_Text & ",J0457 =  " & Decimal.Parse(J457.Text).ToString
        Sql_Text = Sql_Text & ",J0471 =  " & Decimal.Parse(J471.Text).ToString
        Sql_Text = Sql_Text & ",J0472 =  " & Decimal.Parse(J472.Text).ToString
        Sql_Text = Sql_Text & ",J0473 =  " & Decimal.Parse(J473.Text).ToString
        Sql_Text = Sql_Text & ",J0474 =  " & Decimal.Parse(J474.Text).ToString
        Sql_Text = Sql_Text & ",J0477 =  " & Decimal.Parse(J477.Text).ToString
        Sql_Text = Sql_Text & ",J0481 =  " & Decimal.Parse(J481.Text).ToString
        Sql_Text = Sql_Text & ",J0482 =  " & Decimal.Parse(J482.Text).ToString
        Sql_Text = Sql_Text & ",J0483 =  " & Decimal.Parse(J483.Text).ToString
        Sql_Text = Sql_Text & ",J0484 =  " & Decimal.Parse(J484.Text).ToString
        Sql_Text = Sql_Text & ",J0487 =  " & Decimal.Parse(J487.Text).ToString
        Sql_Text = Sql_Text & ",J1001 =  " & Decimal.Parse(J1001.Text).ToString
        Sql_Text = Sql_Text & ",J1002 =  " & Decimal.Parse(J1002.Text).ToString
        Sql_Text = Sql_Text & ",J1003 =  " & Decimal.Parse(J1003.Text).ToString
        Sql_Text = Sql_Text & ",J1004 =  " & Decimal.Parse(J1004.Text).ToString
        Sql_Text = Sql_Text & ",J1007 =  " & Decimal.Parse(J1007.Text).ToString
        Sql_Text = Sql_Text & ",J1011 =  " & Decimal.Parse(J1011.Text).ToString
        Sql_Text = Sql_Text & ",J1012 =  " & Decimal.Parse(J1012.Text).ToString
        Sql_Text = Sql_Text & ",J1013 =  " & Decimal.Parse(J1013.Text).ToString
        Sql_Text = Sql_Text & ",J1014 =  " & Decimal.Parse(J1014.Text).ToString
        Sql_Text = Sql_Text & ",J1017 =  " & Decimal.Parse(J1017.Text).ToString
        Sql_Text = Sql_Text & ",J1021 =  " & Decimal.Parse(J1021.Text).ToString
        Sql_Text = Sql_Text & ",J1023 =  " & Decimal.Parse(J1023.Text).ToString
        Sql_Text = Sql_Text & ",J1024 =  " & Decimal.Parse(J1024.Text).ToString
        Sql_Text = Sql_Text & ",J1027 =  " & Decimal.Parse(J1027.Text).ToString
        Sql_Text = Sql_Text & ",J1051 =  " & Decimal.Parse(J1051.Text).ToString
        Sql_Text = Sql_Text & ",J1052 =  " & Decimal.Parse(J1052.Text).ToString
        Sql_Text = Sql_Text & ",J1053 =  " & Decimal.Parse(J1053.Text).ToString
        Sql_Text = Sql_Text & ",J1054 =  " & Decimal.Parse(J1054.Text).ToString
        Sql_Text = Sql_Text & ",J1057 =  " & Decimal.Parse(J1057.Text).ToString
        Sql_Text = Sql_Text & ",J1071 =  " & Decimal.Parse(J1071.Text).ToString
        Sql_Text = Sql_Text & ",J1072 =  " & Decimal.Parse(J1072.Text).ToString
        Sql_Text = Sql_Text & ",J1073 =  " & Decimal.Parse(J1073.Text).ToString
        Sql_Text = Sql_Text & ",J1074 =  " & Decimal.Parse(J1074.Text).ToString
        Sql_Text = Sql_Text & ",J1077 =  " & Decimal.Parse(J1077.Text).ToString
        Sql_Text = Sql_Text & ",J1081 =  " & Decimal.Parse(J1081.Text).ToString
        Sql_Text = Sql_Text & ",J1082 =  " & Decimal.Parse(J1082.Text).ToString
        Sql_Text = Sql_Text & ",J1083 =  " & Decimal.Parse(J1083.Text).ToString
        Sql_Text = Sql_Text & ",J1084 =  " & Decimal.Parse(J1084.Text).ToString
        Sql_Text = Sql_Text & ",J1087 =  " & Decimal.Parse(J1087.Text).ToString
        ' Same new check value as every other table, so one registration gives all rows that match
        ' the same UPDCHK.
        Sql_Text = Sql_Text & ",UPDCHK = '" & gupdchk(0) & "'"

        Sql_Text = Sql_Text & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        Sql_Text = Sql_Text & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        Sql_Text = Sql_Text & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Slot 3 guards JISKT223. A stale value here leaves that table unchanged, even if another
        ' table's UPDATE matches.
        Sql_Text = Sql_Text & " AND UPDCHK = '" & gupdchk(3) & "';"

        Return Sql_Text

    End Function
    ''' <summary>
    ''' Builds the JISKT224 update. Its block is shorter than the others, with 29 columns, and skips
    ''' J0512 in the same way the other builders skip the second column of one group.
    ''' </summary>
    Private Function Sql_Update_Set_04() As String

        Dim Sql_Text As String
        Sql_Text = "UPDATE JISKT224 SET "
        Sql_Text = Sql_Text & " J0491 =  " & Decimal.Parse(J491.Text).ToString
        Sql_Text = Sql_Text & ",J0492 =  " & Decimal.Parse(J492.Text).ToString
        Sql_Text = Sql_Text & ",J0493 =  " & Decimal.Parse(J493.Text).ToString
        Sql_Text = Sql_Text & ",J0494 =  " & Decimal.Parse(J494.Text).ToString
        Sql_Text = Sql_Text & ",J0497 =  " & Decimal.Parse(J497.Text).ToString
        Sql_Text = Sql_Text & ",J0501 =  " & Decimal.Parse(J501.Text).ToString
        Sql_Text = Sql_Text & ",J0502 =  " & Decimal.Parse(J502.Text).ToString
        Sql_Text = Sql_Text & ",J0503 =  " & Decimal.Parse(J503.Text).ToString
        Sql_Text = Sql_Text & ",J0504 =  " & Decimal.Parse(J504.Text).ToString
        Sql_Text = Sql_Text & ",J0507 =  " & Decimal.Parse(J507.Text).ToString
        Sql_Text = Sql_Text & ",J0511 =  " & Decimal.Parse(J511.Text).ToString
        Sql_Text = Sql_Text & ",J0513 =  " & Decimal.Parse(J513.Text).ToString
        Sql_Text = Sql_Text & ",J0514 =  " & Decimal.Parse(J514.Text).ToString
        Sql_Text = Sql_Text & ",J0517 =  " & Decimal.Parse(J517.Text).ToString
        Sql_Text = Sql_Text & ",J0541 =  " & Decimal.Parse(J541.Text).ToString
        Sql_Text = Sql_Text & ",J0542 =  " & Decimal.Parse(J542.Text).ToString
        Sql_Text = Sql_Text & ",J0543 =  " & Decimal.Parse(J543.Text).ToString
        Sql_Text = Sql_Text & ",J0544 =  " & Decimal.Parse(J544.Text).ToString
        Sql_Text = Sql_Text & ",J0547 =  " & Decimal.Parse(J547.Text).ToString
        Sql_Text = Sql_Text & ",J0561 =  " & Decimal.Parse(J561.Text).ToString
        Sql_Text = Sql_Text & ",J0562 =  " & Decimal.Parse(J562.Text).ToString
        Sql_Text = Sql_Text & ",J0563 =  " & Decimal.Parse(J563.Text).ToString
        Sql_Text = Sql_Text & ",J0564 =  " & Decimal.Parse(J564.Text).ToString
        Sql_Text = Sql_Text & ",J0567 =  " & Decimal.Parse(J567.Text).ToString
        Sql_Text = Sql_Text & ",J0571 =  " & Decimal.Parse(J571.Text).ToString
        Sql_Text = Sql_Text & ",J0572 =  " & Decimal.Parse(J572.Text).ToString
        Sql_Text = Sql_Text & ",J0573 =  " & Decimal.Parse(J573.Text).ToString
        Sql_Text = Sql_Text & ",J0574 =  " & Decimal.Parse(J574.Text).ToString
        Sql_Text = Sql_Text & ",J0577 =  " & Decimal.Parse(J577.Text).ToString
        Sql_Text = Sql_Text & ",UPDCHK = '" & gupdchk(0) & "'"

        Sql_Text = Sql_Text & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        Sql_Text = Sql_Text & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        Sql_Text = Sql_Text & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Slot 4 guards JISKT224.
        Sql_Text = Sql_Text & " AND UPDCHK = '" & gupdchk(4) & "';"

        Return Sql_Text

    End Function
    ''' <summary>
    ''' Builds the JISKT225 update from the J20xx controls. Here the column names and control IDs
    ''' are identical, so no zero is dropped.
    ''' </summary>
    Private Function Sql_Update_Set_05() As String

        Dim Sql_Text As String
        Sql_Text = "UPDATE JISKT225 SET "
        Sql_Text = Sql_Text & " J2001 =  " & Decimal.Parse(J2001.Text).ToString
        Sql_Text = Sql_Text & ",J2002 =  " & Decimal.Parse(J2002.Text).ToString
        Sql_Text = Sql_Text & ",J2003 =  " & Decimal.Parse(J2003.Text).ToString
        Sql_Text = Sql_Text & ",J2004 =  " & Decimal.Parse(J2004.Text).ToString
        Sql_Text = Sql_Text & ",J2007 =  " & Decimal.Parse(J2007.Text).ToString
        Sql_Text = Sql_Text & ",J2011 =  " & Decimal.Parse(J2011.Text).ToString
        Sql_Text = Sql_Text & ",J2012 =  " & Decimal.Parse(J2012.Text).ToString
        Sql_Text = Sql_Text & ",J2013 =  " & Decimal.Parse(J2013.Text).ToString
        Sql_Text = Sql_Text & ",J2014 =  " & Decimal.Parse(J2014.Text).ToString
        Sql_Text = Sql_Text & ",J2017 =  " & Decimal.Parse(J2017.Text).ToString
        Sql_Text = Sql_Text & ",J2021 =  " & Decimal.Parse(J2021.Text).ToString
        Sql_Text = Sql_Text & ",J2023 =  " & Decimal.Parse(J2023.Text).ToString
        Sql_Text = Sql_Text & ",J2024 =  " & Decimal.Parse(J2024.Text).ToString
        Sql_Text = Sql_Text & ",J2027 =  " & Decimal.Parse(J2027.Text).ToString
        Sql_Text = Sql_Text & ",J2051 =  " & Decimal.Parse(J2051.Text).ToString
        Sql_Text = Sql_Text & ",J2052 =  " & Decimal.Parse(J2052.Text).ToString
        Sql_Text = Sql_Text & ",J2053 =  " & Decimal.Parse(J2053.Text).ToString
        Sql_Text = Sql_Text & ",J2054 =  " & Decimal.Parse(J2054.Text).ToString
        Sql_Text = Sql_Text & ",J2057 =  " & Decimal.Parse(J2057.Text).ToString
        Sql_Text = Sql_Text & ",J2071 =  " & Decimal.Parse(J2071.Text).ToString
        Sql_Text = Sql_Text & ",J2072 =  " & Decimal.Parse(J2072.Text).ToString
        Sql_Text = Sql_Text & ",J2073 =  " & Decimal.Parse(J2073.Text).ToString
        Sql_Text = Sql_Text & ",J2074 =  " & Decimal.Parse(J2074.Text).ToString
        Sql_Text = Sql_Text & ",J2077 =  " & Decimal.Parse(J2077.Text).ToString
        Sql_Text = Sql_Text & ",J2081 =  " & Decimal.Parse(J2081.Text).ToString
        Sql_Text = Sql_Text & ",J2082 =  " & Decimal.Parse(J2082.Text).ToString
        Sql_Text = Sql_Text & ",J2083 =  " & Decimal.Parse(J2083.Text).ToString
        Sql_Text = Sql_Text & ",J2084 =  " & Decimal.Parse(J2084.Text).ToString
        Sql_Text = Sql_Text & ",J2087 =  " & Decimal.Parse(J2087.Text).ToString
        Sql_Text = Sql_Text & ",UPDCHK = '" & gupdchk(0) & "'"

        Sql_Text = Sql_Text & "  where NENDO =  '" & gﾈﾝﾄﾞ & "'"
        Sql_Text = Sql_Text & "   and   TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        Sql_Text = Sql_Text & "   and   HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' Slot 5 guards JISKT225, the last slot used by the builders.
        Sql_Text = Sql_Text & " AND UPDCHK = '" & gupdchk(5) & "';"

        Return Sql_Text

    End Function
#End Region

#Region "チェックボタン"
    ''' <summary>
    ''' Only calls Data_Check. Unlike 登録ボタン_Click, it calls neither Gamen_Check nor Data_Update.
    ''' </summary>
    Protected Sub ﾁｪｯｸボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ﾁｪｯｸボタン.Click

        '① データチェック
        Data_Check()

    End Sub

#End Region

    ''' <summary>
    ''' Registration runs only when Gamen_Check returns True. If Data_Update returns False, the
    ''' handler ends before the back button is changed or any message is queued.
    ''' </summary>
    Protected Sub 登録ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 登録ボタン.Click

        ' Clearing 戻るボタン.OnClientClick after a successful Data_Update is the signal that
        ' 戻るボタン_Click reads later. An empty value makes it call JT2画 and write a log entry,
        ' instead of deleting this key's rows from all five tables.
        If Gamen_Check() = True Then

            '①データ更新処理
            If Data_Update() = False Then Exit Sub
            戻るボタン.OnClientClick = ""
            ' Shown only when Data_Update returns True.
            JMsgBox("データ登録", "入力したデータを登録しました。")
            戻るボタン.Focus()

        End If

    End Sub

#Region "仕様ボタン"
    ''' <summary>
    ''' Opens the PDF through Window_Open, passing its own title so the default 印刷画面 is not used.
    ''' </summary>
    Protected Sub 仕様ボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 仕様ボタン.Click

        Window_Open("PDF/JT022画61.pdf", "計算式表示")

    End Sub

    ''' <summary>
    ''' Queues a startup script that calls window.open with pName as the URL and pTitle as the
    ''' window name. The window name is the target name, not a visible caption, so a second call
    ''' with the same title reuses the same window.
    ''' </summary>
    Private Sub Window_Open(ByVal pName As String, Optional ByVal pTitle As String = "印刷画面")

        'ポップアップページを開く
        Dim oRandom As System.Random = New System.Random()
        ' Random.Next(99999) returns 0 to 99998, and the key is formatted to five digits, so 42
        ' becomes Key00042. Two popups requested in one postback therefore usually get different
        ' keys, because RegisterStartupScript ignores a repeated type-and-key pair.
        Dim oKey As Integer = oRandom.Next(99999)
        ' pName and pTitle are placed inside single-quoted JavaScript literals, so neither may
        ' contain a single quote or a line break.
        ClientScript.RegisterStartupScript(Me.[GetType](), "Key" + oKey.ToString("00000"), "<script type='text/javascript'>window.open('" + pName + "','" + pTitle + "','scrollbars=yes,left=0,top=0,resizable=yes,width=900,height=750')</script>")

    End Sub
#End Region

#Region "キャンセルボタン"
    ''' <summary>
    ''' Leaves the page, but first either keeps or removes the rows of the five tables for the
    ''' current key. The choice depends on 戻るボタン.OnClientClick, which 登録ボタン_Click clears after a
    ''' successful save.
    ''' </summary>
    Protected Sub 戻るボタン_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 戻るボタン.Click

        ' When pm.gLock is 1, the handler redirects at once. Response.Redirect with one argument
        ' ends the request, so neither the JT2画 call nor the DELETE batch below runs.
        If pm.gLock = 1 Then

            ' An empty gmenu falls back to B2MENU61.aspx. The same choice is repeated at the end
            ' of the handler.
            If gmenu = "" Then
                Response.Redirect("B2MENU61.aspx")
            Else
                Response.Redirect(gmenu)
            End If

        End If

        ' * 説  明 : データロールバック処理　
        ' ***************************************/
        If 戻るボタン.OnClientClick = "" Then

            ' Saved path: passes the current key and fixed arguments to JT2画 on a new ClsBan, then
            ' writes a log entry.
            Dim cl_Ban As ClsBan = New ClsBan
            Call cl_Ban.JT2画(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 0, 0, 300, 887)      '物監
            ' This log text has no キャンセル suffix, unlike the other branch's, so the two outcomes
            ' can be told apart in the log.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "入力処理　別添２－２（１）（実績報告）", "")
        Else

            ' Unsaved path: builds one string of five DELETE statements, one for each table the
            ' builders update. Each DELETE matches NENDO, TCD and HCD but not UPDCHK, so the rows
            ' are removed whatever their check value.
            Dim Mydb As New OdbcDbIf
            Dim Sql_Update As String
            ' Semicolons separate the five statements inside the single string handed to
            ' ExecuteSql5.
            Sql_Update = "Delete From JISKT22 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            Sql_Update = Sql_Update & "Delete From JISKT222 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            Sql_Update = Sql_Update & "Delete From JISKT223 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            Sql_Update = Sql_Update & "Delete From JISKT224 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            Sql_Update = Sql_Update & "Delete From JISKT225 Where NENDO ='" & gﾈﾝﾄﾞ & "' And TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ & ";"
            '物監
            If pm.gB22 = 0 Then
                ' The DELETE runs only when pm.gB22 is 0. Otherwise the batch is built but never
                ' executed, and only the cancellation entry is logged.
                Call Mydb.Connect("kokuho", "kokuho", "kokuho", -1)
                ' Finally disconnects and disposes even when ExecuteSql5 throws. The exception
                ' still propagates afterwards, so the log entry and redirect below are skipped in
                ' that case.
                Try
                    Call Mydb.ExecuteSql5(Sql_Update, -1)
                Finally
                    Call Mydb.Disconnect()
                    Call Mydb.Dispose()
                End Try
            End If
            ' Logged whether or not the DELETE ran, because the gB22 test covers only the database
            ' call.
            Call cm.Log_Put(guserid, gﾈﾝﾄﾞ, gﾈﾝﾄﾞ, HNM.Text, "組合特定", "入力処理　別添２－２（１）（実績報告）（キャンセル）", "")

        End If

        ' * 説  明 : 画面遷移　
        ' ***************************************/
        If gmenu = "" Then
            ' Both the saved and unsaved paths end here. Response.Redirect ends the request, so
            ' the Exit Sub after it is not reached.
            Response.Redirect("B2MENU61.aspx")
        Else
            Response.Redirect(gmenu)
        End If
        Exit Sub
    End Sub
#End Region

    ''' <summary>
    ''' Shows pMsg1 and pMsg2 as a two-line browser alert. The \n in the VB string is a literal
    ''' backslash and n, which JavaScript turns into a line break inside the alert text.
    ''' </summary>
    Private Sub JMsgBox(ByVal pMsg1 As String, ByVal pMsg2 As String)

        ' Removing CR, LF and both quote characters keeps pMsg2 from closing the single-quoted
        ' JavaScript literal or splitting it across lines, so It's done becomes Its done. pMsg1 is
        ' inserted unchanged, so it must be free of those characters too.
        pMsg2 = pMsg2.Replace(vbCr, "").Replace(vbLf, "").Replace("'", "").Replace("""", "")
        ' Because the key Mess1 is fixed, only the first JMsgBox call in a request registers a
        ' script block. Later calls with the same type and key are ignored, so their messages
        ' never appear.
        ClientScript.RegisterClientScriptBlock(Me.[GetType](), "Mess1", "<script type='text/javascript'>alert('" & pMsg1 & "\n" & pMsg2 & "'); </script>")

    End Sub

End Class
