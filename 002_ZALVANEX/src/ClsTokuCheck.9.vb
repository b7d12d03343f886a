' Runs month-by-month consistency checks on the monthly B report rows in GETUB02 and records the
' results as new columns of the shared GETUERRW grid. CHKGB12_31 builds one SQL statement that
' joins each selected row to GETUE0 for the same month and to its own previous-month row. It reads
' the rows through dbj.ExecuteSql2 and, for each row, advances OUTCNT and widens GETUERRW by one
' column. Each column receives identifying fields and then, per check, a code, the formatted
' current value, the formatted comparison value and a ○, △ or ▲ mark. OUTCNT is only increased
' here, so each call appends after the columns already there rather than replacing them.
Partial Public Class ClsTokuCheck

#Region "1B Bチェック 12月から31日"

    ''' <summary>
    ''' Appends one result column to GETUERRW for each GETUB02 row of the month chosen by gﾈﾝﾄﾞ,
    ''' gﾈﾝｹﾞﾂ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. It compares the row's fields with the previous month's row, with
    ''' GETUE0 and with each other. g選択 selects one insurer (0) or all selected insurers (1).
    ''' </summary>
    Public Function CHKGB12_31(ByVal g選択 As Integer) As Boolean
        ' The reader is declared outside the Try so the Finally block can reach it. It starts as
        ' Nothing, so if ExecuteSql2 throws before assigning it, the Finally block has nothing to
        ' dispose.
        Dim dsRec As Odbc.OdbcDataReader = Nothing

        ' The statement is built by concatenation, and each fragment starts with a space or a
        ' comma so adjacent pieces do not run together. It is sent to the database once, in the
        ' Try below.
        Dim wSQL As String = ""

        ' The tb1_, tb2_ and tb3_ aliases keep the three sources apart in the reader, since tb1
        ' and tb3 share column names.
        wSQL = "SELECT "
        ' The four key columns come first. NENDO and TUKI are later passed through DateTime.Parse,
        ' so whatever the driver returns for them must convert to a parseable date string.
        wSQL &= " tb1.NENDO As tb1_NENDO"                   '年度
        wSQL &= ", tb1.TUKI As tb1_TUKI"                    '月度
        ' In the WHERE clause TCD is compared unquoted, so the prefecture number is written as a
        ' plain number, while NENDO and TUKI are written in quotes for the database to convert.
        wSQL &= ", tb1.TCD As tb1_TCD"                      '都道府県
        ' When g選択 is 1, HCD is also the key of the 保険者マスタ scalar subquery in the WHERE clause.
        ' That subquery must yield at most one row per TCD and HCD, or the database raises an
        ' error and the Catch below rethrows it.
        wSQL &= ", tb1.HCD As tb1_HCD"                      '保険者
        ' G0B246 and G0B279 are the pair compared within the same row by EGB1027. G0B246 is
        ' checked again against last month's value by EGB1218.
        wSQL &= ", tb1.G0B246 As tb1_G0B246"
        wSQL &= ", tb1.G0B279 As tb1_G0B279"
        ' G0B247 is checked twice: against GETUE0's G0E179 by EGB1030, and against last month's
        ' value by EGB1229.
        wSQL &= ", tb1.G0B247 As tb1_G0B247"
        wSQL &= ", tb1.G0B254 As tb1_G0B254"
        wSQL &= ", tb1.G0B255 As tb1_G0B255"
        wSQL &= ", tb1.G0B280 As tb1_G0B280"
        wSQL &= ", tb1.G0B278 As tb1_G0B278"
        ' G0B282 has no tb3 counterpart because EGB1060 compares it with a fixed zero rather than
        ' with the previous month.
        wSQL &= ", tb1.G0B282 As tb1_G0B282"
        wSQL &= ", tb1.G0B301 As tb1_G0B301"
        wSQL &= ", tb1.G0B302 As tb1_G0B302"
        ' Each remaining tb1 column feeds at least one check against the same column of tb3, read
        ' through the w経過 slot filled from that column. G0B301 and G0B302 feed two checks each: an
        ' equality check in May and a >= check.
        wSQL &= ", tb1.G0B220 As tb1_G0B220"
        wSQL &= ", tb1.G0B231 As tb1_G0B231"
        wSQL &= ", tb1.G0B232 As tb1_G0B232"
        wSQL &= ", tb1.G0B221 As tb1_G0B221"
        wSQL &= ", tb1.G0B233 As tb1_G0B233"
        wSQL &= ", tb1.G0B234 As tb1_G0B234"
        wSQL &= ", tb1.G0B235 As tb1_G0B235"
        wSQL &= ", tb1.G0B293 As tb1_G0B293"
        wSQL &= ", tb1.G0B294 As tb1_G0B294"
        wSQL &= ", tb1.G0B295 As tb1_G0B295"
        wSQL &= ", tb1.G0B296 As tb1_G0B296"
        wSQL &= ", tb1.G0B297 As tb1_G0B297"
        wSQL &= ", tb1.G0B298 As tb1_G0B298"
        wSQL &= ", tb1.G0B299 As tb1_G0B299"
        wSQL &= ", tb1.G0B300 As tb1_G0B300"
        wSQL &= ", tb1.G0B303 As tb1_G0B303"
        wSQL &= ", tb1.G0B304 As tb1_G0B304"
        wSQL &= ", tb1.G0B226 As tb1_G0B226"
        wSQL &= ", tb1.G0B244 As tb1_G0B244"
        wSQL &= ", tb1.G0B229 As tb1_G0B229"
        wSQL &= ", tb1.G0B305 As tb1_G0B305"
        wSQL &= ", tb1.G0B306 As tb1_G0B306"
        wSQL &= ", tb1.G0B307 As tb1_G0B307"
        wSQL &= ", tb1.G0B308 As tb1_G0B308"
        wSQL &= ", tb1.G0B309 As tb1_G0B309"
        wSQL &= ", tb1.G0B310 As tb1_G0B310"
        wSQL &= ", tb1.G0B318 As tb1_G0B318"
        wSQL &= ", tb1.G0B311 As tb1_G0B311"
        wSQL &= ", tb1.G0B319 As tb1_G0B319"
        wSQL &= ", tb1.G0B312 As tb1_G0B312"
        wSQL &= ", tb1.G0B320 As tb1_G0B320"
        wSQL &= ", tb1.G0B313 As tb1_G0B313"
        wSQL &= ", tb1.G0B322 As tb1_G0B322"
        wSQL &= ", tb1.G0B314 As tb1_G0B314"
        wSQL &= ", tb1.G0B321 As tb1_G0B321"
        wSQL &= ", tb1.G0B323 As tb1_G0B323"
        wSQL &= ", tb1.G0B315 As tb1_G0B315"
        wSQL &= ", tb1.G0B316 As tb1_G0B316"
        wSQL &= ", tb1.G0B317 As tb1_G0B317"
        ' These four fields feed EGB1253, EGB1255, EGB1256 and EGB1257 in that order. Only EGB1255
        ' blanks its mark along with its code.
        wSQL &= ", tb1.G0B259 As tb1_G0B259"
        wSQL &= ", tb1.G0B256 As tb1_G0B256"
        wSQL &= ", tb1.G0B260 As tb1_G0B260"
        wSQL &= ", tb1.G0B257 As tb1_G0B257"
        ' G0B473 is the last current-month field and is used only by EGB1259, the final check
        ' written below.
        wSQL &= ", tb1.G0B473 As tb1_G0B473"

        ' G0E179 is the only column taken from GETUE0. It goes to w経過(0) and is the comparison
        ' value for EGB1030.
        wSQL &= ", tb2.G0E179 As tb2_G0E179"

        ' The tb3 columns are read by alias name, so their order here does not matter. Where an
        ' alias appears twice, both select the same tb3 column, so a lookup by name gets the same
        ' value whichever one it finds.
        wSQL &= ", tb3.G0B254 As tb3_G0B254"
        wSQL &= ", tb3.G0B255 As tb3_G0B255"
        wSQL &= ", tb3.G0B280 As tb3_G0B280"
        wSQL &= ", tb3.G0B278 As tb3_G0B278"
        wSQL &= ", tb3.G0B280 As tb3_G0B280"
        wSQL &= ", tb3.G0B301 As tb3_G0B301"
        wSQL &= ", tb3.G0B302 As tb3_G0B302"
        wSQL &= ", tb3.G0B220 As tb3_G0B220"
        wSQL &= ", tb3.G0B231 As tb3_G0B231"
        wSQL &= ", tb3.G0B232 As tb3_G0B232"
        wSQL &= ", tb3.G0B221 As tb3_G0B221"
        wSQL &= ", tb3.G0B233 As tb3_G0B233"
        wSQL &= ", tb3.G0B234 As tb3_G0B234"
        wSQL &= ", tb3.G0B235 As tb3_G0B235"
        wSQL &= ", tb3.G0B293 As tb3_G0B293"
        wSQL &= ", tb3.G0B294 As tb3_G0B294"
        wSQL &= ", tb3.G0B295 As tb3_G0B295"
        wSQL &= ", tb3.G0B296 As tb3_G0B296"
        wSQL &= ", tb3.G0B297 As tb3_G0B297"
        wSQL &= ", tb3.G0B298 As tb3_G0B298"
        wSQL &= ", tb3.G0B299 As tb3_G0B299"
        wSQL &= ", tb3.G0B301 As tb3_G0B301"
        wSQL &= ", tb3.G0B302 As tb3_G0B302"
        wSQL &= ", tb3.G0B300 As tb3_G0B300"
        wSQL &= ", tb3.G0B303 As tb3_G0B303"
        wSQL &= ", tb3.G0B304 As tb3_G0B304"
        wSQL &= ", tb3.G0B226 As tb3_G0B226"
        wSQL &= ", tb3.G0B244 As tb3_G0B244"
        wSQL &= ", tb3.G0B229 As tb3_G0B229"
        wSQL &= ", tb3.G0B246 As tb3_G0B246"
        wSQL &= ", tb3.G0B305 As tb3_G0B305"
        wSQL &= ", tb3.G0B306 As tb3_G0B306"
        wSQL &= ", tb3.G0B247 As tb3_G0B247"
        wSQL &= ", tb3.G0B307 As tb3_G0B307"
        wSQL &= ", tb3.G0B308 As tb3_G0B308"
        wSQL &= ", tb3.G0B309 As tb3_G0B309"
        wSQL &= ", tb3.G0B310 As tb3_G0B310"
        wSQL &= ", tb3.G0B318 As tb3_G0B318"
        wSQL &= ", tb3.G0B311 As tb3_G0B311"
        wSQL &= ", tb3.G0B319 As tb3_G0B319"
        wSQL &= ", tb3.G0B312 As tb3_G0B312"
        wSQL &= ", tb3.G0B320 As tb3_G0B320"
        wSQL &= ", tb3.G0B313 As tb3_G0B313"
        wSQL &= ", tb3.G0B322 As tb3_G0B322"
        wSQL &= ", tb3.G0B314 As tb3_G0B314"
        wSQL &= ", tb3.G0B321 As tb3_G0B321"
        wSQL &= ", tb3.G0B323 As tb3_G0B323"
        wSQL &= ", tb3.G0B315 As tb3_G0B315"
        wSQL &= ", tb3.G0B316 As tb3_G0B316"
        wSQL &= ", tb3.G0B317 As tb3_G0B317"
        wSQL &= ", tb3.G0B259 As tb3_G0B259"
        wSQL &= ", tb3.G0B256 As tb3_G0B256"
        wSQL &= ", tb3.G0B260 As tb3_G0B260"
        wSQL &= ", tb3.G0B257 As tb3_G0B257"
        wSQL &= ", tb3.G0B473 As tb3_G0B473"

        ' tb1 is the month being checked. Each tb1 row that passes the WHERE clause becomes
        ' exactly one output column, multiplied only by any extra matches in the joins.
        wSQL &= " FROM GETUB02 As tb1 "

        ' LEFT JOINs keep the current row even when GETUE0 or the previous month has no matching
        ' row.
        wSQL &= " LEFT JOIN GETUE0 As tb2"
        ' GETUE0 is joined on all four key columns. If GETUE0 held more than one row for a key,
        ' the tb1 row would come back once per match and each copy would get its own output
        ' column.
        wSQL &= " ON(tb2.NENDO=tb1.NENDO AND tb2.TUKI=tb1.TUKI AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"

        ' The self-join gives tb3 the same column set as tb1. Its ON clause below subtracts an
        ' interval from TUKI, so TUKI must be a date or timestamp column for that arithmetic to
        ' apply.
        wSQL &= " LEFT JOIN GETUB02 As tb3"
        ' The previous month's row is matched on the same NENDO and a TUKI one month earlier. A
        ' month whose predecessor falls under another NENDO therefore gets no tb3 row, every tb3
        ' field is NULL, and the checks compare against "0".
        wSQL &= " ON(tb1.NENDO=tb3.NENDO AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD AND tb3.TUKI=(tb1.TUKI + interval '-1 month'))"

        ' g選択 is written into the SQL as a literal, so the database picks the branch. 0 keeps only
        ' the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every insurer whose 保険者マスタ row has SEL=1, and any
        ' other value matches no row. Only HCD 1 to 299 is ever checked.
        wSQL &= " where tb1.NENDO='" & gﾈﾝﾄﾞ & "' AND tb1.TUKI='" & gﾈﾝｹﾞﾂ & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((" & g選択 & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ") OR (" & g選択 & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) AND tb1.HCD between 1 AND 299 "

        ' The Catch always rethrows, so the function either returns True or raises; False never
        ' reaches the caller.
        CHKGB12_31 = False

        ' Everything that touches the database or GETUERRW is inside the Try, so any failure
        ' reaches the caller as the wrapped exception built in the Catch.
        Try
            ' ExecuteSql2 returns an open OdbcDataReader that this function must dispose. That
            ' happens either after the loop or in the Finally block.
            dsRec = dbj.ExecuteSql2(wSQL)
            ' With no matching rows, nothing is appended and OUTCNT is left unchanged.
            If dsRec.HasRows Then
                ' Each Read moves to the next joined row. The SQL has no ORDER BY, so the order of
                ' the appended columns follows whatever order the database returns.
                While dsRec.Read

                    Dim w年度 As Date = dsRec("tb1_NENDO")

                    ' Indices 0 to 110: index 0 holds GETUE0's G0E179, and 1 to 109 hold the
                    ' previous month's GETUB02 fields.
                    Dim w経過(110) As String

                    '初期化
                    For i As Integer = 0 To 110
                        ' Every slot starts as "0" so that a missing GETUE0 or previous-month
                        ' value formats as 0 and compares as zero instead of reaching the checks
                        ' as NULL.
                        w経過(i) = "0"
                    Next

                    If dsRec.HasRows Then
                        If Not IsDBNull(dsRec("tb2_G0E179")) Then w経過(0) = dsRec("tb2_G0E179")
                        ' Each tb3 field is copied into an even index and the odd index after it.
                        ' The checks read the even index, and EGB1037 and EGB1052 both read index
                        ' 4.
                        If Not IsDBNull(dsRec("tb3_G0B254")) Then w経過(1) = dsRec("tb3_G0B254")
                        ' Each pair repeats the same IsDBNull test for both indexes, so the two
                        ' copies either both hold the field value or both stay "0".
                        If Not IsDBNull(dsRec("tb3_G0B255")) Then w経過(2) = dsRec("tb3_G0B255")
                        If Not IsDBNull(dsRec("tb3_G0B255")) Then w経過(3) = dsRec("tb3_G0B255")
                        If Not IsDBNull(dsRec("tb3_G0B280")) Then w経過(4) = dsRec("tb3_G0B280")
                        If Not IsDBNull(dsRec("tb3_G0B280")) Then w経過(5) = dsRec("tb3_G0B280")
                        If Not IsDBNull(dsRec("tb3_G0B278")) Then w経過(6) = dsRec("tb3_G0B278")
                        If Not IsDBNull(dsRec("tb3_G0B278")) Then w経過(7) = dsRec("tb3_G0B278")
                        ' G0B280 is copied again into 8 and 9, so indexes 4, 5, 8 and 9 all hold
                        ' the same value. The checks read index 4.
                        If Not IsDBNull(dsRec("tb3_G0B280")) Then w経過(8) = dsRec("tb3_G0B280")
                        If Not IsDBNull(dsRec("tb3_G0B280")) Then w経過(9) = dsRec("tb3_G0B280")
                        ' G0B301 and G0B302 fill 10 to 13 here and again fill 42 to 45 further
                        ' down. EGB1154, EGB1155, EGB1196 and EGB1199 all read 10 and 12.
                        If Not IsDBNull(dsRec("tb3_G0B301")) Then w経過(10) = dsRec("tb3_G0B301")
                        If Not IsDBNull(dsRec("tb3_G0B301")) Then w経過(11) = dsRec("tb3_G0B301")
                        If Not IsDBNull(dsRec("tb3_G0B302")) Then w経過(12) = dsRec("tb3_G0B302")
                        If Not IsDBNull(dsRec("tb3_G0B302")) Then w経過(13) = dsRec("tb3_G0B302")

                        ' From here on, each field takes the next even index in the order the
                        ' checks consume them: 14 for G0B220, 16 for G0B231, and so on up to 108
                        ' for G0B473.
                        If Not IsDBNull(dsRec("tb3_G0B220")) Then w経過(14) = dsRec("tb3_G0B220")
                        If Not IsDBNull(dsRec("tb3_G0B220")) Then w経過(15) = dsRec("tb3_G0B220")

                        If Not IsDBNull(dsRec("tb3_G0B231")) Then w経過(16) = dsRec("tb3_G0B231")
                        If Not IsDBNull(dsRec("tb3_G0B231")) Then w経過(17) = dsRec("tb3_G0B231")

                        If Not IsDBNull(dsRec("tb3_G0B232")) Then w経過(18) = dsRec("tb3_G0B232")
                        If Not IsDBNull(dsRec("tb3_G0B232")) Then w経過(19) = dsRec("tb3_G0B232")

                        If Not IsDBNull(dsRec("tb3_G0B221")) Then w経過(20) = dsRec("tb3_G0B221")
                        If Not IsDBNull(dsRec("tb3_G0B221")) Then w経過(21) = dsRec("tb3_G0B221")

                        If Not IsDBNull(dsRec("tb3_G0B233")) Then w経過(22) = dsRec("tb3_G0B233")
                        If Not IsDBNull(dsRec("tb3_G0B233")) Then w経過(23) = dsRec("tb3_G0B233")

                        If Not IsDBNull(dsRec("tb3_G0B234")) Then w経過(24) = dsRec("tb3_G0B234")
                        If Not IsDBNull(dsRec("tb3_G0B234")) Then w経過(25) = dsRec("tb3_G0B234")

                        If Not IsDBNull(dsRec("tb3_G0B235")) Then w経過(26) = dsRec("tb3_G0B235")
                        If Not IsDBNull(dsRec("tb3_G0B235")) Then w経過(27) = dsRec("tb3_G0B235")

                        If Not IsDBNull(dsRec("tb3_G0B293")) Then w経過(28) = dsRec("tb3_G0B293")
                        If Not IsDBNull(dsRec("tb3_G0B293")) Then w経過(29) = dsRec("tb3_G0B293")


                        If Not IsDBNull(dsRec("tb3_G0B294")) Then w経過(30) = dsRec("tb3_G0B294")
                        If Not IsDBNull(dsRec("tb3_G0B294")) Then w経過(31) = dsRec("tb3_G0B294")


                        If Not IsDBNull(dsRec("tb3_G0B295")) Then w経過(32) = dsRec("tb3_G0B295")
                        If Not IsDBNull(dsRec("tb3_G0B295")) Then w経過(33) = dsRec("tb3_G0B295")

                        If Not IsDBNull(dsRec("tb3_G0B296")) Then w経過(34) = dsRec("tb3_G0B296")
                        If Not IsDBNull(dsRec("tb3_G0B296")) Then w経過(35) = dsRec("tb3_G0B296")

                        If Not IsDBNull(dsRec("tb3_G0B297")) Then w経過(36) = dsRec("tb3_G0B297")
                        If Not IsDBNull(dsRec("tb3_G0B297")) Then w経過(37) = dsRec("tb3_G0B297")

                        If Not IsDBNull(dsRec("tb3_G0B298")) Then w経過(38) = dsRec("tb3_G0B298")
                        If Not IsDBNull(dsRec("tb3_G0B298")) Then w経過(39) = dsRec("tb3_G0B298")


                        If Not IsDBNull(dsRec("tb3_G0B299")) Then w経過(40) = dsRec("tb3_G0B299")
                        If Not IsDBNull(dsRec("tb3_G0B299")) Then w経過(41) = dsRec("tb3_G0B299")

                        ' This repeat of G0B301 and G0B302 keeps the even-index sequence aligned
                        ' with the slot formula noted below. Index 42 therefore holds the same
                        ' value as 10, and 44 the same as 12.
                        If Not IsDBNull(dsRec("tb3_G0B301")) Then w経過(42) = dsRec("tb3_G0B301")
                        If Not IsDBNull(dsRec("tb3_G0B301")) Then w経過(43) = dsRec("tb3_G0B301")

                        If Not IsDBNull(dsRec("tb3_G0B302")) Then w経過(44) = dsRec("tb3_G0B302")
                        If Not IsDBNull(dsRec("tb3_G0B302")) Then w経過(45) = dsRec("tb3_G0B302")

                        If Not IsDBNull(dsRec("tb3_G0B300")) Then w経過(46) = dsRec("tb3_G0B300")
                        If Not IsDBNull(dsRec("tb3_G0B300")) Then w経過(47) = dsRec("tb3_G0B300")

                        If Not IsDBNull(dsRec("tb3_G0B303")) Then w経過(48) = dsRec("tb3_G0B303")
                        If Not IsDBNull(dsRec("tb3_G0B303")) Then w経過(49) = dsRec("tb3_G0B303")

                        If Not IsDBNull(dsRec("tb3_G0B304")) Then w経過(50) = dsRec("tb3_G0B304")
                        If Not IsDBNull(dsRec("tb3_G0B304")) Then w経過(51) = dsRec("tb3_G0B304")

                        If Not IsDBNull(dsRec("tb3_G0B226")) Then w経過(52) = dsRec("tb3_G0B226")
                        If Not IsDBNull(dsRec("tb3_G0B226")) Then w経過(53) = dsRec("tb3_G0B226")

                        If Not IsDBNull(dsRec("tb3_G0B244")) Then w経過(54) = dsRec("tb3_G0B244")
                        If Not IsDBNull(dsRec("tb3_G0B244")) Then w経過(55) = dsRec("tb3_G0B244")


                        If Not IsDBNull(dsRec("tb3_G0B229")) Then w経過(56) = dsRec("tb3_G0B229")
                        If Not IsDBNull(dsRec("tb3_G0B229")) Then w経過(57) = dsRec("tb3_G0B229")

                        ' G0B246 and G0B247 land at 58 and 64, between the other fields, because
                        ' EGB1218 and EGB1229 read them in that position of the check sequence.
                        If Not IsDBNull(dsRec("tb3_G0B246")) Then w経過(58) = dsRec("tb3_G0B246")
                        If Not IsDBNull(dsRec("tb3_G0B246")) Then w経過(59) = dsRec("tb3_G0B246")


                        If Not IsDBNull(dsRec("tb3_G0B305")) Then w経過(60) = dsRec("tb3_G0B305")
                        If Not IsDBNull(dsRec("tb3_G0B305")) Then w経過(61) = dsRec("tb3_G0B305")

                        If Not IsDBNull(dsRec("tb3_G0B306")) Then w経過(62) = dsRec("tb3_G0B306")
                        If Not IsDBNull(dsRec("tb3_G0B306")) Then w経過(63) = dsRec("tb3_G0B306")


                        If Not IsDBNull(dsRec("tb3_G0B247")) Then w経過(64) = dsRec("tb3_G0B247")
                        If Not IsDBNull(dsRec("tb3_G0B247")) Then w経過(65) = dsRec("tb3_G0B247")

                        If Not IsDBNull(dsRec("tb3_G0B307")) Then w経過(66) = dsRec("tb3_G0B307")
                        If Not IsDBNull(dsRec("tb3_G0B307")) Then w経過(67) = dsRec("tb3_G0B307")


                        If Not IsDBNull(dsRec("tb3_G0B308")) Then w経過(68) = dsRec("tb3_G0B308")
                        If Not IsDBNull(dsRec("tb3_G0B308")) Then w経過(69) = dsRec("tb3_G0B308")


                        If Not IsDBNull(dsRec("tb3_G0B309")) Then w経過(70) = dsRec("tb3_G0B309")
                        If Not IsDBNull(dsRec("tb3_G0B309")) Then w経過(71) = dsRec("tb3_G0B309")

                        If Not IsDBNull(dsRec("tb3_G0B310")) Then w経過(72) = dsRec("tb3_G0B310")
                        If Not IsDBNull(dsRec("tb3_G0B310")) Then w経過(73) = dsRec("tb3_G0B310")


                        If Not IsDBNull(dsRec("tb3_G0B318")) Then w経過(74) = dsRec("tb3_G0B318")
                        If Not IsDBNull(dsRec("tb3_G0B318")) Then w経過(75) = dsRec("tb3_G0B318")


                        If Not IsDBNull(dsRec("tb3_G0B311")) Then w経過(76) = dsRec("tb3_G0B311")
                        If Not IsDBNull(dsRec("tb3_G0B311")) Then w経過(77) = dsRec("tb3_G0B311")

                        If Not IsDBNull(dsRec("tb3_G0B319")) Then w経過(78) = dsRec("tb3_G0B319")
                        If Not IsDBNull(dsRec("tb3_G0B319")) Then w経過(79) = dsRec("tb3_G0B319")

                        If Not IsDBNull(dsRec("tb3_G0B312")) Then w経過(80) = dsRec("tb3_G0B312")
                        If Not IsDBNull(dsRec("tb3_G0B312")) Then w経過(81) = dsRec("tb3_G0B312")

                        If Not IsDBNull(dsRec("tb3_G0B320")) Then w経過(82) = dsRec("tb3_G0B320")
                        If Not IsDBNull(dsRec("tb3_G0B320")) Then w経過(83) = dsRec("tb3_G0B320")


                        If Not IsDBNull(dsRec("tb3_G0B313")) Then w経過(84) = dsRec("tb3_G0B313")
                        If Not IsDBNull(dsRec("tb3_G0B313")) Then w経過(85) = dsRec("tb3_G0B313")

                        If Not IsDBNull(dsRec("tb3_G0B322")) Then w経過(86) = dsRec("tb3_G0B322")
                        If Not IsDBNull(dsRec("tb3_G0B322")) Then w経過(87) = dsRec("tb3_G0B322")

                        If Not IsDBNull(dsRec("tb3_G0B314")) Then w経過(88) = dsRec("tb3_G0B314")
                        If Not IsDBNull(dsRec("tb3_G0B314")) Then w経過(89) = dsRec("tb3_G0B314")


                        If Not IsDBNull(dsRec("tb3_G0B321")) Then w経過(90) = dsRec("tb3_G0B321")
                        If Not IsDBNull(dsRec("tb3_G0B321")) Then w経過(91) = dsRec("tb3_G0B321")


                        If Not IsDBNull(dsRec("tb3_G0B323")) Then w経過(92) = dsRec("tb3_G0B323")
                        If Not IsDBNull(dsRec("tb3_G0B323")) Then w経過(93) = dsRec("tb3_G0B323")

                        If Not IsDBNull(dsRec("tb3_G0B315")) Then w経過(94) = dsRec("tb3_G0B315")
                        If Not IsDBNull(dsRec("tb3_G0B315")) Then w経過(95) = dsRec("tb3_G0B315")

                        If Not IsDBNull(dsRec("tb3_G0B316")) Then w経過(96) = dsRec("tb3_G0B316")
                        If Not IsDBNull(dsRec("tb3_G0B316")) Then w経過(97) = dsRec("tb3_G0B316")

                        If Not IsDBNull(dsRec("tb3_G0B317")) Then w経過(98) = dsRec("tb3_G0B317")
                        If Not IsDBNull(dsRec("tb3_G0B317")) Then w経過(99) = dsRec("tb3_G0B317")

                        If Not IsDBNull(dsRec("tb3_G0B259")) Then w経過(100) = dsRec("tb3_G0B259")
                        If Not IsDBNull(dsRec("tb3_G0B259")) Then w経過(101) = dsRec("tb3_G0B259")

                        If Not IsDBNull(dsRec("tb3_G0B256")) Then w経過(102) = dsRec("tb3_G0B256")
                        If Not IsDBNull(dsRec("tb3_G0B256")) Then w経過(103) = dsRec("tb3_G0B256")

                        If Not IsDBNull(dsRec("tb3_G0B260")) Then w経過(104) = dsRec("tb3_G0B260")
                        If Not IsDBNull(dsRec("tb3_G0B260")) Then w経過(105) = dsRec("tb3_G0B260")

                        If Not IsDBNull(dsRec("tb3_G0B257")) Then w経過(106) = dsRec("tb3_G0B257")
                        If Not IsDBNull(dsRec("tb3_G0B257")) Then w経過(107) = dsRec("tb3_G0B257")

                        ' G0B473 fills the last pair, 108 and 109. Index 110 is never copied into,
                        ' so it always stays "0".
                        If Not IsDBNull(dsRec("tb3_G0B473")) Then w経過(108) = dsRec("tb3_G0B473")
                        If Not IsDBNull(dsRec("tb3_G0B473")) Then w経過(109) = dsRec("tb3_G0B473")

                    End If

                    ' True when the report month is April or May. TUKI is formatted as yyyyMMdd,
                    ' so characters 4 and 5 are the month.
                    Dim w今月 As Boolean = System.DateTime.Parse(dsRec("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "04" Or System.DateTime.Parse(dsRec("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "05"
                    ' m is 20 only when the report month is April or May and its calendar year
                    ' differs from the NENDO year; otherwise it is 21. For example, NENDO year N
                    ' with TUKI in May of N+1 gives 20, and TUKI in May of N gives 21.
                    Dim m As Decimal = If(w今月 And (System.DateTime.Parse(dsRec("tb1_NENDO")).ToString("yyyy") <> System.DateTime.Parse(dsRec("tb1_TUKI")).ToString("yyyy")), 20, 21)

                    ' youbi is the NENDO year, and youbi2 and youbi3 are the report's year and
                    ' two-digit month. The check conditions below compare them as strings.
                    Dim youbi As String = System.DateTime.Parse(dsRec("tb1_NENDO")).ToString("yyyy")

                    Dim youbi2 As String = System.DateTime.Parse(dsRec("tb1_TUKI")).ToString("yyyy")
                    Dim youbi3 As String = System.DateTime.Parse(dsRec("tb1_TUKI")).ToString("MM")


                    ' Because OUTCNT is advanced before it is used, a run that starts with OUTCNT
                    ' at 0 writes its first record to column 1. Column 0 is then never written by
                    ' this function.
                    OUTCNT = OUTCNT + 1
                    ' Preserve can only grow the last dimension, so the first bound must stay 400
                    ' wherever GETUERRW is resized. Each record adds one column at index OUTCNT,
                    ' which is advanced just before this line.
                    ReDim Preserve GETUERRW(400, OUTCNT)
                    ' Slots 0 to 5 identify the row: NENDO and TUKI as yyyy/MM/dd, prefecture,
                    ' insurer, the 20/21 code and the sheet title.
                    GETUERRW(0, OUTCNT) = System.DateTime.Parse(dsRec("tb1_NENDO")).ToString("yyyy/MM/dd")
                    If Not IsDBNull(dsRec("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = System.DateTime.Parse(dsRec("tb1_TUKI")).ToString("yyyy/MM/dd")

                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    ' The prefecture and insurer codes are stored exactly as the reader returns
                    ' them. The value slots, by contrast, go through Val and "#,0".
                    GETUERRW(2, OUTCNT) = dsRec("tb1_TCD")
                    GETUERRW(3, OUTCNT) = dsRec("tb1_HCD")
                    ' Same condition as m, so this slot always equals m.
                    GETUERRW(4, OUTCNT) = If((System.DateTime.Parse(dsRec("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "04" Or System.DateTime.Parse(dsRec("tb1_TUKI")).ToString("yyyyMMdd").Substring(4, 2) = "05") And System.DateTime.Parse(dsRec("tb1_NENDO")).ToString("yyyy") <> System.DateTime.Parse(dsRec("tb1_TUKI")).ToString("yyyy"), 20, 21)
                    ' For example, a report month of May in year N+1 under NENDO N gives m = 20
                    ' and the 前年 sheet title. Any other month gets the plain title.
                    GETUERRW(5, OUTCNT) = If(m = 20, "事業月報Ｂ表（前年）", "事業月報Ｂ表")
                    ' Each check has a code slot from 7 onward. For a code in slot k, the current
                    ' value is at k+84, the comparison value at k+168 and the mark at k+252; for
                    ' example, EGB1027 in slot 7 uses 91, 175 and 259.
                    GETUERRW(7, OUTCNT) = "EGB1027"
                    ' Val turns the field into a Double, and "#,0" groups thousands with no
                    ' decimals; for example, 1234567 shows as "1,234,567".
                    GETUERRW(91, OUTCNT) = Val(dsRec("tb1_G0B246")).ToString("#,0")
                    ' For EGB1027 the comparison column shows another field of the same row, not a
                    ' previous-month or GETUE0 value.
                    GETUERRW(175, OUTCNT) = Val(dsRec("tb1_G0B279")).ToString("#,0")

                    ' EGB1027 compares two fields of the current row, not last month's. A mismatch
                    ' gives △ when gopt1 is "0" or empty and ▲ otherwise.
                    GETUERRW(259, OUTCNT) = If(dsRec("tb1_G0B246") = dsRec("tb1_G0B279"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))

                    ' Like EGB1027, EGB1030 writes its code in every month, with no condition on
                    ' youbi, youbi2 or youbi3.
                    GETUERRW(8, OUTCNT) = "EGB1030"
                    GETUERRW(92, OUTCNT) = Val(dsRec("tb1_G0B247")).ToString("#,0")
                    GETUERRW(176, OUTCNT) = Val(w経過(0)).ToString("#,0")

                    ' EGB1030 compares against GETUE0 for the same month and insurer. With no
                    ' GETUE0 row, w経過(0) stays "0", so only a current value of zero passes.
                    GETUERRW(260, OUTCNT) = If(dsRec("tb1_G0B247") = w経過(0), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲"))

                    ' The code slot is left empty for April of the NENDO year itself, which has no
                    ' earlier month under the same NENDO. The mark is still written and compares
                    ' against "0".
                    GETUERRW(9, OUTCNT) = If(youbi3 = "04" And youbi2 = youbi, "", "EGB1031")
                    ' The display values go through Val, but the mark compares the raw reader
                    ' value directly with the w経過 string. Display and comparison therefore take
                    ' separate conversion paths.
                    GETUERRW(93, OUTCNT) = Val(dsRec("tb1_G0B254")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = Val(w経過(1)).ToString("#,0")
                    ' A >= check passes when this month's figure is not below last month's; a
                    ' lower figure gives △. With no previous-month row, the figure is compared
                    ' with zero.
                    GETUERRW(261, OUTCNT) = If(dsRec("tb1_G0B254") >= w経過(1), "○", "△")

                    ' From here on the marks ignore gopt1, and a failing check always gives △. So
                    ' ▲ can appear only in slots 259 and 260.
                    GETUERRW(10, OUTCNT) = If(youbi3 = "04" And youbi2 = youbi, "", "EGB1033")
                    GETUERRW(94, OUTCNT) = Val(dsRec("tb1_G0B255")).ToString("#,0")
                    GETUERRW(178, OUTCNT) = Val(w経過(2)).ToString("#,0")
                    GETUERRW(262, OUTCNT) = If(dsRec("tb1_G0B255") >= w経過(2), "○", "△")

                    GETUERRW(11, OUTCNT) = If(youbi3 = "04" And youbi2 = youbi, "", "EGB1037")
                    GETUERRW(95, OUTCNT) = Val(dsRec("tb1_G0B280")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(w経過(4)).ToString("#,0")
                    GETUERRW(263, OUTCNT) = If(dsRec("tb1_G0B280") >= w経過(4), "○", "△")

                    ' Runs only for April and May of the calendar year after the NENDO year. The
                    ' string range works because "MM" always gives two digits, so "04" and "05"
                    ' fall inside and "10" does not.
                    GETUERRW(12, OUTCNT) = If(youbi2 <> youbi And youbi3 >= "04" And youbi3 <= "05", "EGB1043", "")
                    ' For this and the other conditional checks, the value and mark slots are
                    ' filled every month, even when the code slot is empty. Anything reading
                    ' GETUERRW has to treat an empty code slot as "check not applied", whatever
                    ' the mark shows.
                    GETUERRW(96, OUTCNT) = Val(dsRec("tb1_G0B278")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(w経過(6)).ToString("#,0")
                    ' Equality check, unlike the >= checks: any difference from last month's
                    ' figure gives △.
                    GETUERRW(264, OUTCNT) = If(dsRec("tb1_G0B278") = w経過(6), "○", "△")


                    ' Same pair as EGB1037, G0B280 against last month, but in these two months any
                    ' difference gives △ rather than only a drop.
                    GETUERRW(13, OUTCNT) = If(youbi2 <> youbi And youbi3 >= "04" And youbi3 <= "05", "EGB1052", "")
                    GETUERRW(97, OUTCNT) = Val(dsRec("tb1_G0B280")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = Val(w経過(4)).ToString("#,0")
                    GETUERRW(265, OUTCNT) = If(dsRec("tb1_G0B280") = w経過(4), "○", "△")


                    ' Runs only in May of the year after the NENDO year and expects G0B282 to be
                    ' exactly zero. The comparison column therefore shows a fixed 0.
                    GETUERRW(14, OUTCNT) = If(youbi2 <> youbi And youbi3 = "05", "EGB1060", "")
                    GETUERRW(98, OUTCNT) = Val(dsRec("tb1_G0B282")).ToString("#,0")
                    GETUERRW(182, OUTCNT) = 0.ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(dsRec("tb1_G0B282") = 0, "○", "△")

                    ' EGB1154 and EGB1155 require an exact match with last month in that May.
                    ' EGB1196 and EGB1199 below test the same pairs with >= in every month except
                    ' April of the NENDO year.
                    GETUERRW(15, OUTCNT) = If(youbi2 <> youbi And youbi3 = "05", "EGB1154", "")
                    GETUERRW(99, OUTCNT) = Val(dsRec("tb1_G0B301")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = Val(w経過(10)).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(dsRec("tb1_G0B301") = w経過(10), "○", "△")

                    GETUERRW(16, OUTCNT) = If(youbi2 <> youbi And youbi3 = "05", "EGB1155", "")
                    GETUERRW(100, OUTCNT) = Val(dsRec("tb1_G0B302")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = Val(w経過(12)).ToString("#,0")
                    GETUERRW(268, OUTCNT) = If(dsRec("tb1_G0B302") = w経過(12), "○", "△")

                    ' This condition lists its terms in the opposite order to slots 9 to 11, but
                    ' gives the same result: empty only in April of the NENDO year. Up to slot 44,
                    ' slot k reads previous-month index 2*(k-10). For example, slot 17 reads 14
                    ' and slot 30 reads 40.
                    GETUERRW(17, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1166")
                    GETUERRW(101, OUTCNT) = Val(dsRec("tb1_G0B220")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(w経過(14)).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(dsRec("tb1_G0B220") >= w経過(14), "○", "△")

                    GETUERRW(18, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1167")
                    GETUERRW(102, OUTCNT) = Val(dsRec("tb1_G0B231")).ToString("#,0")
                    GETUERRW(186, OUTCNT) = Val(w経過(16)).ToString("#,0")
                    GETUERRW(270, OUTCNT) = If(dsRec("tb1_G0B231") >= w経過(16), "○", "△")

                    GETUERRW(19, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1171")
                    GETUERRW(103, OUTCNT) = Val(dsRec("tb1_G0B232")).ToString("#,0")
                    GETUERRW(187, OUTCNT) = Val(w経過(18)).ToString("#,0")
                    GETUERRW(271, OUTCNT) = If(dsRec("tb1_G0B232") >= w経過(18), "○", "△")

                    GETUERRW(20, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1174")
                    GETUERRW(104, OUTCNT) = Val(dsRec("tb1_G0B221")).ToString("#,0")
                    GETUERRW(188, OUTCNT) = Val(w経過(20)).ToString("#,0")
                    GETUERRW(272, OUTCNT) = If(dsRec("tb1_G0B221") >= w経過(20), "○", "△")

                    GETUERRW(21, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1175")
                    GETUERRW(105, OUTCNT) = Val(dsRec("tb1_G0B233")).ToString("#,0")
                    GETUERRW(189, OUTCNT) = Val(w経過(22)).ToString("#,0")
                    GETUERRW(273, OUTCNT) = If(dsRec("tb1_G0B233") >= w経過(22), "○", "△")


                    GETUERRW(22, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1179")
                    GETUERRW(106, OUTCNT) = Val(dsRec("tb1_G0B234")).ToString("#,0")
                    GETUERRW(190, OUTCNT) = Val(w経過(24)).ToString("#,0")
                    GETUERRW(274, OUTCNT) = If(dsRec("tb1_G0B234") >= w経過(24), "○", "△")

                    GETUERRW(23, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1182")
                    GETUERRW(107, OUTCNT) = Val(dsRec("tb1_G0B235")).ToString("#,0")
                    GETUERRW(191, OUTCNT) = Val(w経過(26)).ToString("#,0")
                    GETUERRW(275, OUTCNT) = If(dsRec("tb1_G0B235") >= w経過(26), "○", "△")

                    GETUERRW(24, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1185")
                    GETUERRW(108, OUTCNT) = Val(dsRec("tb1_G0B293")).ToString("#,0")
                    GETUERRW(192, OUTCNT) = Val(w経過(28)).ToString("#,0")
                    GETUERRW(276, OUTCNT) = If(dsRec("tb1_G0B293") >= w経過(28), "○", "△")

                    GETUERRW(25, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1186")
                    GETUERRW(109, OUTCNT) = Val(dsRec("tb1_G0B294")).ToString("#,0")
                    GETUERRW(193, OUTCNT) = Val(w経過(30)).ToString("#,0")
                    GETUERRW(277, OUTCNT) = If(dsRec("tb1_G0B294") >= w経過(30), "○", "△")


                    GETUERRW(26, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1187")
                    GETUERRW(110, OUTCNT) = Val(dsRec("tb1_G0B295")).ToString("#,0")
                    GETUERRW(194, OUTCNT) = Val(w経過(32)).ToString("#,0")
                    GETUERRW(278, OUTCNT) = If(dsRec("tb1_G0B295") >= w経過(32), "○", "△")

                    GETUERRW(27, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1188")
                    GETUERRW(111, OUTCNT) = Val(dsRec("tb1_G0B296")).ToString("#,0")
                    GETUERRW(195, OUTCNT) = Val(w経過(34)).ToString("#,0")
                    GETUERRW(279, OUTCNT) = If(dsRec("tb1_G0B296") >= w経過(34), "○", "△")

                    GETUERRW(28, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1190")
                    GETUERRW(112, OUTCNT) = Val(dsRec("tb1_G0B297")).ToString("#,0")
                    GETUERRW(196, OUTCNT) = Val(w経過(36)).ToString("#,0")
                    GETUERRW(280, OUTCNT) = If(dsRec("tb1_G0B297") >= w経過(36), "○", "△")

                    GETUERRW(29, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1191")
                    GETUERRW(113, OUTCNT) = Val(dsRec("tb1_G0B298")).ToString("#,0")
                    GETUERRW(197, OUTCNT) = Val(w経過(38)).ToString("#,0")
                    GETUERRW(281, OUTCNT) = If(dsRec("tb1_G0B298") >= w経過(38), "○", "△")

                    GETUERRW(30, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1193")
                    GETUERRW(114, OUTCNT) = Val(dsRec("tb1_G0B299")).ToString("#,0")
                    GETUERRW(198, OUTCNT) = Val(w経過(40)).ToString("#,0")
                    GETUERRW(282, OUTCNT) = If(dsRec("tb1_G0B299") >= w経過(40), "○", "△")

                    GETUERRW(31, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1196")
                    ' Slots 31 and 32 read indexes 10 and 12 instead of 42 and 44 from the
                    ' formula. The values are the same, since both pairs were copied from G0B301
                    ' and G0B302.
                    GETUERRW(115, OUTCNT) = Val(dsRec("tb1_G0B301")).ToString("#,0")
                    GETUERRW(199, OUTCNT) = Val(w経過(10)).ToString("#,0")
                    GETUERRW(283, OUTCNT) = If(dsRec("tb1_G0B301") >= w経過(10), "○", "△")

                    GETUERRW(32, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1199")
                    GETUERRW(116, OUTCNT) = Val(dsRec("tb1_G0B302")).ToString("#,0")
                    GETUERRW(200, OUTCNT) = Val(w経過(12)).ToString("#,0")
                    GETUERRW(284, OUTCNT) = If(dsRec("tb1_G0B302") >= w経過(12), "○", "△")

                    GETUERRW(33, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1205")
                    GETUERRW(117, OUTCNT) = Val(dsRec("tb1_G0B300")).ToString("#,0")
                    GETUERRW(201, OUTCNT) = Val(w経過(46)).ToString("#,0")
                    GETUERRW(285, OUTCNT) = If(dsRec("tb1_G0B300") >= w経過(46), "○", "△")

                    GETUERRW(34, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1206")
                    GETUERRW(118, OUTCNT) = Val(dsRec("tb1_G0B303")).ToString("#,0")
                    GETUERRW(202, OUTCNT) = Val(w経過(48)).ToString("#,0")
                    GETUERRW(286, OUTCNT) = If(dsRec("tb1_G0B303") >= w経過(48), "○", "△")

                    GETUERRW(35, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1207")
                    GETUERRW(119, OUTCNT) = Val(dsRec("tb1_G0B304")).ToString("#,0")
                    GETUERRW(203, OUTCNT) = Val(w経過(50)).ToString("#,0")
                    GETUERRW(287, OUTCNT) = If(dsRec("tb1_G0B304") >= w経過(50), "○", "△")

                    GETUERRW(36, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1210")
                    GETUERRW(120, OUTCNT) = Val(dsRec("tb1_G0B226")).ToString("#,0")
                    GETUERRW(204, OUTCNT) = Val(w経過(52)).ToString("#,0")
                    GETUERRW(288, OUTCNT) = If(dsRec("tb1_G0B226") >= w経過(52), "○", "△")

                    GETUERRW(37, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1211")
                    GETUERRW(121, OUTCNT) = Val(dsRec("tb1_G0B244")).ToString("#,0")
                    GETUERRW(205, OUTCNT) = Val(w経過(54)).ToString("#,0")
                    GETUERRW(289, OUTCNT) = If(dsRec("tb1_G0B244") >= w経過(54), "○", "△")

                    GETUERRW(38, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1212")
                    GETUERRW(122, OUTCNT) = Val(dsRec("tb1_G0B229")).ToString("#,0")
                    GETUERRW(206, OUTCNT) = Val(w経過(56)).ToString("#,0")
                    GETUERRW(290, OUTCNT) = If(dsRec("tb1_G0B229") >= w経過(56), "○", "△")

                    GETUERRW(39, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1218")
                    ' EGB1218 reuses G0B246, which EGB1027 already compared with G0B279. Here it
                    ' is compared with last month's G0B246 at index 58.
                    GETUERRW(123, OUTCNT) = Val(dsRec("tb1_G0B246")).ToString("#,0")
                    GETUERRW(207, OUTCNT) = Val(w経過(58)).ToString("#,0")
                    GETUERRW(291, OUTCNT) = If(dsRec("tb1_G0B246") >= w経過(58), "○", "△")

                    GETUERRW(40, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1225")
                    GETUERRW(124, OUTCNT) = Val(dsRec("tb1_G0B305")).ToString("#,0")
                    GETUERRW(208, OUTCNT) = Val(w経過(60)).ToString("#,0")
                    GETUERRW(292, OUTCNT) = If(dsRec("tb1_G0B305") >= w経過(60), "○", "△")

                    GETUERRW(41, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1226")
                    GETUERRW(125, OUTCNT) = Val(dsRec("tb1_G0B306")).ToString("#,0")
                    GETUERRW(209, OUTCNT) = Val(w経過(62)).ToString("#,0")
                    GETUERRW(293, OUTCNT) = If(dsRec("tb1_G0B306") >= w経過(62), "○", "△")

                    GETUERRW(42, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1229")
                    ' EGB1229 compares G0B247 with last month's value at index 64, while EGB1030
                    ' compared the same field with GETUE0.
                    GETUERRW(126, OUTCNT) = Val(dsRec("tb1_G0B247")).ToString("#,0")
                    GETUERRW(210, OUTCNT) = Val(w経過(64)).ToString("#,0")
                    GETUERRW(294, OUTCNT) = If(dsRec("tb1_G0B247") >= w経過(64), "○", "△")


                    GETUERRW(43, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1234")
                    GETUERRW(127, OUTCNT) = Val(dsRec("tb1_G0B307")).ToString("#,0")
                    GETUERRW(211, OUTCNT) = Val(w経過(66)).ToString("#,0")
                    GETUERRW(295, OUTCNT) = If(dsRec("tb1_G0B307") >= w経過(66), "○", "△")


                    GETUERRW(44, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1235")
                    GETUERRW(128, OUTCNT) = Val(dsRec("tb1_G0B308")).ToString("#,0")
                    GETUERRW(212, OUTCNT) = Val(w経過(68)).ToString("#,0")
                    GETUERRW(296, OUTCNT) = If(dsRec("tb1_G0B308") >= w経過(68), "○", "△")

                    ' Slot 45 and its partner slots 129, 213 and 297 are not written by this
                    ' function, so they keep the default that ReDim Preserve gives a new column.
                    ' From here on, slot k reads index 2*(k-11). For example, slot 46 reads 70 and
                    ' slot 65 reads 108.
                    GETUERRW(46, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1236")
                    GETUERRW(130, OUTCNT) = Val(dsRec("tb1_G0B309")).ToString("#,0")
                    GETUERRW(214, OUTCNT) = Val(w経過(70)).ToString("#,0")
                    GETUERRW(298, OUTCNT) = If(dsRec("tb1_G0B309") >= w経過(70), "○", "△")

                    GETUERRW(47, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1237")
                    GETUERRW(131, OUTCNT) = Val(dsRec("tb1_G0B310")).ToString("#,0")
                    GETUERRW(215, OUTCNT) = Val(w経過(72)).ToString("#,0")
                    GETUERRW(299, OUTCNT) = If(dsRec("tb1_G0B310") >= w経過(72), "○", "△")


                    ' The fields from G0B318 to G0B317 follow the same order as the SELECT and the
                    ' w経過 copies, so each slot and its index stay in step.
                    GETUERRW(48, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1238")
                    GETUERRW(132, OUTCNT) = Val(dsRec("tb1_G0B318")).ToString("#,0")
                    GETUERRW(216, OUTCNT) = Val(w経過(74)).ToString("#,0")
                    GETUERRW(300, OUTCNT) = If(dsRec("tb1_G0B318") >= w経過(74), "○", "△")

                    GETUERRW(49, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1239")
                    GETUERRW(133, OUTCNT) = Val(dsRec("tb1_G0B311")).ToString("#,0")
                    GETUERRW(217, OUTCNT) = Val(w経過(76)).ToString("#,0")
                    GETUERRW(301, OUTCNT) = If(dsRec("tb1_G0B311") >= w経過(76), "○", "△")

                    GETUERRW(50, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1240")
                    GETUERRW(134, OUTCNT) = Val(dsRec("tb1_G0B319")).ToString("#,0")
                    GETUERRW(218, OUTCNT) = Val(w経過(78)).ToString("#,0")
                    GETUERRW(302, OUTCNT) = If(dsRec("tb1_G0B319") >= w経過(78), "○", "△")

                    GETUERRW(51, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1241")
                    GETUERRW(135, OUTCNT) = Val(dsRec("tb1_G0B312")).ToString("#,0")
                    GETUERRW(219, OUTCNT) = Val(w経過(80)).ToString("#,0")
                    GETUERRW(303, OUTCNT) = If(dsRec("tb1_G0B312") >= w経過(80), "○", "△")

                    GETUERRW(52, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1242")
                    GETUERRW(136, OUTCNT) = Val(dsRec("tb1_G0B320")).ToString("#,0")
                    GETUERRW(220, OUTCNT) = Val(w経過(82)).ToString("#,0")
                    GETUERRW(304, OUTCNT) = If(dsRec("tb1_G0B320") >= w経過(82), "○", "△")

                    GETUERRW(53, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1243")
                    GETUERRW(137, OUTCNT) = Val(dsRec("tb1_G0B313")).ToString("#,0")
                    GETUERRW(221, OUTCNT) = Val(w経過(84)).ToString("#,0")
                    GETUERRW(305, OUTCNT) = If(dsRec("tb1_G0B313") >= w経過(84), "○", "△")

                    GETUERRW(54, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1244")
                    GETUERRW(138, OUTCNT) = Val(dsRec("tb1_G0B322")).ToString("#,0")
                    GETUERRW(222, OUTCNT) = Val(w経過(86)).ToString("#,0")
                    GETUERRW(306, OUTCNT) = If(dsRec("tb1_G0B322") >= w経過(86), "○", "△")

                    GETUERRW(55, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1245")
                    GETUERRW(139, OUTCNT) = Val(dsRec("tb1_G0B314")).ToString("#,0")
                    GETUERRW(223, OUTCNT) = Val(w経過(88)).ToString("#,0")
                    GETUERRW(307, OUTCNT) = If(dsRec("tb1_G0B314") >= w経過(88), "○", "△")


                    GETUERRW(56, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1246")
                    GETUERRW(140, OUTCNT) = Val(dsRec("tb1_G0B321")).ToString("#,0")
                    GETUERRW(224, OUTCNT) = Val(w経過(90)).ToString("#,0")
                    GETUERRW(308, OUTCNT) = If(dsRec("tb1_G0B321") >= w経過(90), "○", "△")

                    GETUERRW(57, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1247")
                    GETUERRW(141, OUTCNT) = Val(dsRec("tb1_G0B323")).ToString("#,0")
                    GETUERRW(225, OUTCNT) = Val(w経過(92)).ToString("#,0")
                    GETUERRW(309, OUTCNT) = If(dsRec("tb1_G0B323") >= w経過(92), "○", "△")


                    GETUERRW(58, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1248")
                    GETUERRW(142, OUTCNT) = Val(dsRec("tb1_G0B315")).ToString("#,0")
                    GETUERRW(226, OUTCNT) = Val(w経過(94)).ToString("#,0")
                    GETUERRW(310, OUTCNT) = If(dsRec("tb1_G0B315") >= w経過(94), "○", "△")

                    GETUERRW(59, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1249")
                    GETUERRW(143, OUTCNT) = Val(dsRec("tb1_G0B316")).ToString("#,0")
                    GETUERRW(227, OUTCNT) = Val(w経過(96)).ToString("#,0")
                    GETUERRW(311, OUTCNT) = If(dsRec("tb1_G0B316") >= w経過(96), "○", "△")


                    GETUERRW(60, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1250")
                    GETUERRW(144, OUTCNT) = Val(dsRec("tb1_G0B317")).ToString("#,0")
                    GETUERRW(228, OUTCNT) = Val(w経過(98)).ToString("#,0")
                    GETUERRW(312, OUTCNT) = If(dsRec("tb1_G0B317") >= w経過(98), "○", "△")

                    GETUERRW(61, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1253")
                    GETUERRW(145, OUTCNT) = Val(dsRec("tb1_G0B259")).ToString("#,0")
                    GETUERRW(229, OUTCNT) = Val(w経過(100)).ToString("#,0")
                    GETUERRW(313, OUTCNT) = If(dsRec("tb1_G0B259") >= w経過(100), "○", "△")


                    GETUERRW(62, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1255")
                    GETUERRW(146, OUTCNT) = Val(dsRec("tb1_G0B256")).ToString("#,0")
                    GETUERRW(230, OUTCNT) = Val(w経過(102)).ToString("#,0")
                    ' Here the mark is blanked together with the code in April of the NENDO year,
                    ' so that month shows no ○ or △ for EGB1255.
                    GETUERRW(314, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", If(dsRec("tb1_G0B256") >= w経過(102), "○", "△"))

                    ' From here the usual pattern resumes: in April of the NENDO year only the
                    ' code is blanked, and the mark is still written.
                    GETUERRW(63, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1256")
                    GETUERRW(147, OUTCNT) = Val(dsRec("tb1_G0B260")).ToString("#,0")
                    GETUERRW(231, OUTCNT) = Val(w経過(104)).ToString("#,0")
                    GETUERRW(315, OUTCNT) = If(dsRec("tb1_G0B260") >= w経過(104), "○", "△")

                    GETUERRW(64, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1257")
                    GETUERRW(148, OUTCNT) = Val(dsRec("tb1_G0B257")).ToString("#,0")
                    GETUERRW(232, OUTCNT) = Val(w経過(106)).ToString("#,0")
                    GETUERRW(316, OUTCNT) = If(dsRec("tb1_G0B257") >= w経過(106), "○", "△")


                    ' EGB1259 in slot 65 is the last check. Its mark at 317 is the highest slot
                    ' this function writes, so slots 318 to 400 of the column keep their defaults.
                    GETUERRW(65, OUTCNT) = If(youbi2 = youbi And youbi3 = "04", "", "EGB1259")
                    GETUERRW(149, OUTCNT) = Val(dsRec("tb1_G0B473")).ToString("#,0")
                    GETUERRW(233, OUTCNT) = Val(w経過(108)).ToString("#,0")
                    GETUERRW(317, OUTCNT) = If(dsRec("tb1_G0B473") >= w経過(108), "○", "△")

                End While
            End If

            ' Dispose and clear the reader on the normal path so the Finally block does not
            ' dispose it a second time. On an exception, the Finally block disposes it.
            dsRec.Dispose() : dsRec = Nothing

        Catch ex As Exception
            ' The message gains the function name, and the original exception is kept as
            ' InnerException.
            Throw New Exception("CHKGB12_31 " & ex.Message, ex)
        Finally
            ' The Finally block runs on both paths. After a normal finish dsRec is already
            ' Nothing, so this does nothing. After an exception it disposes the reader that
            ' ExecuteSql2 opened.
            If dsRec IsNot Nothing Then
                dsRec.Dispose()
            End If
        End Try

        ' This line is reached only when the Try block finishes without an exception, including
        ' the case where no row matched and nothing was appended.
        CHKGB12_31 = True

    End Function

#End Region
End Class
