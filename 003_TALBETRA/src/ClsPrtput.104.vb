' Copies figures from JISY08F41 into JISYFINP1 for one NENDO and TCD, taken from gﾈﾝﾄﾞ and
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. A single joined query pairs each JISYFINP1 row with its JISY08F41 rows on NENDO,
' TCD and HCD. For every joined row, the DIV value (1 to 9) picks which slot of JISYFINP1 columns
' receives that row's J0010 to J0019 values. Each joined row becomes its own UPDATE, built as text
' and run through db.ExecuteSql while the reader from db.ExecuteSql2 is still being walked.
' Failures are rethrown with the method name prefixed, and the reader is disposed on every path.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Partial Public Class ClsPrtput

    ''' <summary>
    ''' Either returns True after every joined row has been written back or throws; the catch block
    ''' rethrows, so a False result never reaches the caller.
    ''' </summary>
    Public Function J07041FS5() As Boolean

        ' Set to True only after the read loop finishes without an exception.
        Dim returnCode As Boolean = False
        ' Declared outside the Try block so that Finally can dispose it. It stays Nothing if
        ' ExecuteSql2 throws before returning a reader.
        Dim odbcDR As OdbcDataReader = Nothing

        ' Columns are aliased with a tb1_ or tb2_ prefix so the key names shared by both tables
        ' can be read back by name without colliding. The JISYFINP1 columns follow the pattern
        ' J10, then a group digit pair 10 to 19, then a two-digit slot 01 to 15. The update below
        ' writes only slots 01 to 09, matching the DIV range.
        Dim SQL As String = "select "
        SQL += " tb1.NENDO as tb1_NENDO"
        SQL += ",tb1.TCD as tb1_TCD"
        SQL += ",tb1.HCD as tb1_HCD"
        SQL += ",tb1.J101001 as tb1_J101001"
        SQL += ",tb1.J101002 as tb1_J101002"
        SQL += ",tb1.J101003 as tb1_J101003"
        SQL += ",tb1.J101004 as tb1_J101004"
        SQL += ",tb1.J101005 as tb1_J101005"
        SQL += ",tb1.J101006 as tb1_J101006"
        SQL += ",tb1.J101007 as tb1_J101007"
        SQL += ",tb1.J101008 as tb1_J101008"
        SQL += ",tb1.J101009 as tb1_J101009"
        SQL += ",tb1.J101010 as tb1_J101010"
        SQL += ",tb1.J101011 as tb1_J101011"
        SQL += ",tb1.J101012 as tb1_J101012"
        SQL += ",tb1.J101013 as tb1_J101013"
        SQL += ",tb1.J101014 as tb1_J101014"
        SQL += ",tb1.J101015 as tb1_J101015"
        SQL += ",tb1.J101101 as tb1_J101101"
        SQL += ",tb1.J101102 as tb1_J101102"
        SQL += ",tb1.J101103 as tb1_J101103"
        SQL += ",tb1.J101104 as tb1_J101104"
        SQL += ",tb1.J101105 as tb1_J101105"
        SQL += ",tb1.J101106 as tb1_J101106"
        SQL += ",tb1.J101107 as tb1_J101107"
        SQL += ",tb1.J101108 as tb1_J101108"
        SQL += ",tb1.J101109 as tb1_J101109"
        SQL += ",tb1.J101110 as tb1_J101110"
        SQL += ",tb1.J101111 as tb1_J101111"
        SQL += ",tb1.J101112 as tb1_J101112"
        SQL += ",tb1.J101113 as tb1_J101113"
        SQL += ",tb1.J101114 as tb1_J101114"
        SQL += ",tb1.J101115 as tb1_J101115"
        SQL += ",tb1.J101201 as tb1_J101201"
        SQL += ",tb1.J101202 as tb1_J101202"
        SQL += ",tb1.J101203 as tb1_J101203"
        SQL += ",tb1.J101204 as tb1_J101204"
        SQL += ",tb1.J101205 as tb1_J101205"
        SQL += ",tb1.J101206 as tb1_J101206"
        SQL += ",tb1.J101207 as tb1_J101207"
        SQL += ",tb1.J101208 as tb1_J101208"
        SQL += ",tb1.J101209 as tb1_J101209"
        SQL += ",tb1.J101210 as tb1_J101210"
        SQL += ",tb1.J101211 as tb1_J101211"
        SQL += ",tb1.J101212 as tb1_J101212"
        SQL += ",tb1.J101213 as tb1_J101213"
        SQL += ",tb1.J101214 as tb1_J101214"
        SQL += ",tb1.J101215 as tb1_J101215"
        SQL += ",tb1.J101301 as tb1_J101301"
        SQL += ",tb1.J101302 as tb1_J101302"
        SQL += ",tb1.J101303 as tb1_J101303"
        SQL += ",tb1.J101304 as tb1_J101304"
        SQL += ",tb1.J101305 as tb1_J101305"
        SQL += ",tb1.J101306 as tb1_J101306"
        SQL += ",tb1.J101307 as tb1_J101307"
        SQL += ",tb1.J101308 as tb1_J101308"
        SQL += ",tb1.J101309 as tb1_J101309"
        SQL += ",tb1.J101310 as tb1_J101310"
        SQL += ",tb1.J101311 as tb1_J101311"
        SQL += ",tb1.J101312 as tb1_J101312"
        SQL += ",tb1.J101313 as tb1_J101313"
        SQL += ",tb1.J101314 as tb1_J101314"
        SQL += ",tb1.J101315 as tb1_J101315"
        SQL += ",tb1.J101401 as tb1_J101401"
        SQL += ",tb1.J101402 as tb1_J101402"
        SQL += ",tb1.J101403 as tb1_J101403"
        SQL += ",tb1.J101404 as tb1_J101404"
        SQL += ",tb1.J101405 as tb1_J101405"
        SQL += ",tb1.J101406 as tb1_J101406"
        SQL += ",tb1.J101407 as tb1_J101407"
        SQL += ",tb1.J101408 as tb1_J101408"
        SQL += ",tb1.J101409 as tb1_J101409"
        SQL += ",tb1.J101410 as tb1_J101410"
        SQL += ",tb1.J101411 as tb1_J101411"
        SQL += ",tb1.J101412 as tb1_J101412"
        SQL += ",tb1.J101413 as tb1_J101413"
        SQL += ",tb1.J101414 as tb1_J101414"
        SQL += ",tb1.J101415 as tb1_J101415"
        SQL += ",tb1.J101501 as tb1_J101501"
        SQL += ",tb1.J101502 as tb1_J101502"
        SQL += ",tb1.J101503 as tb1_J101503"
        SQL += ",tb1.J101504 as tb1_J101504"
        SQL += ",tb1.J101505 as tb1_J101505"
        SQL += ",tb1.J101506 as tb1_J101506"
        SQL += ",tb1.J101507 as tb1_J101507"
        SQL += ",tb1.J101508 as tb1_J101508"
        SQL += ",tb1.J101509 as tb1_J101509"
        SQL += ",tb1.J101510 as tb1_J101510"
        SQL += ",tb1.J101511 as tb1_J101511"
        SQL += ",tb1.J101512 as tb1_J101512"
        SQL += ",tb1.J101513 as tb1_J101513"
        SQL += ",tb1.J101514 as tb1_J101514"
        SQL += ",tb1.J101515 as tb1_J101515"
        SQL += ",tb1.J101601 as tb1_J101601"
        SQL += ",tb1.J101602 as tb1_J101602"
        SQL += ",tb1.J101603 as tb1_J101603"
        SQL += ",tb1.J101604 as tb1_J101604"
        SQL += ",tb1.J101605 as tb1_J101605"
        SQL += ",tb1.J101606 as tb1_J101606"
        SQL += ",tb1.J101607 as tb1_J101607"
        SQL += ",tb1.J101608 as tb1_J101608"
        SQL += ",tb1.J101609 as tb1_J101609"
        SQL += ",tb1.J101610 as tb1_J101610"
        SQL += ",tb1.J101611 as tb1_J101611"
        SQL += ",tb1.J101612 as tb1_J101612"
        SQL += ",tb1.J101613 as tb1_J101613"
        SQL += ",tb1.J101614 as tb1_J101614"
        SQL += ",tb1.J101615 as tb1_J101615"
        SQL += ",tb1.J101701 as tb1_J101701"
        SQL += ",tb1.J101702 as tb1_J101702"
        SQL += ",tb1.J101703 as tb1_J101703"
        SQL += ",tb1.J101704 as tb1_J101704"
        SQL += ",tb1.J101705 as tb1_J101705"
        SQL += ",tb1.J101706 as tb1_J101706"
        SQL += ",tb1.J101707 as tb1_J101707"
        SQL += ",tb1.J101708 as tb1_J101708"
        SQL += ",tb1.J101709 as tb1_J101709"
        SQL += ",tb1.J101710 as tb1_J101710"
        SQL += ",tb1.J101711 as tb1_J101711"
        SQL += ",tb1.J101712 as tb1_J101712"
        SQL += ",tb1.J101713 as tb1_J101713"
        SQL += ",tb1.J101714 as tb1_J101714"
        SQL += ",tb1.J101715 as tb1_J101715"
        SQL += ",tb1.J101801 as tb1_J101801"
        SQL += ",tb1.J101802 as tb1_J101802"
        SQL += ",tb1.J101803 as tb1_J101803"
        SQL += ",tb1.J101804 as tb1_J101804"
        SQL += ",tb1.J101805 as tb1_J101805"
        SQL += ",tb1.J101806 as tb1_J101806"
        SQL += ",tb1.J101807 as tb1_J101807"
        SQL += ",tb1.J101808 as tb1_J101808"
        SQL += ",tb1.J101809 as tb1_J101809"
        SQL += ",tb1.J101810 as tb1_J101810"
        SQL += ",tb1.J101811 as tb1_J101811"
        SQL += ",tb1.J101812 as tb1_J101812"
        SQL += ",tb1.J101813 as tb1_J101813"
        SQL += ",tb1.J101814 as tb1_J101814"
        SQL += ",tb1.J101815 as tb1_J101815"
        SQL += ",tb1.J101901 as tb1_J101901"
        SQL += ",tb1.J101902 as tb1_J101902"
        SQL += ",tb1.J101903 as tb1_J101903"
        SQL += ",tb1.J101904 as tb1_J101904"
        SQL += ",tb1.J101905 as tb1_J101905"
        SQL += ",tb1.J101906 as tb1_J101906"
        SQL += ",tb1.J101907 as tb1_J101907"
        SQL += ",tb1.J101908 as tb1_J101908"
        SQL += ",tb1.J101909 as tb1_J101909"
        SQL += ",tb1.J101910 as tb1_J101910"
        SQL += ",tb1.J101911 as tb1_J101911"
        SQL += ",tb1.J101912 as tb1_J101912"
        SQL += ",tb1.J101913 as tb1_J101913"
        SQL += ",tb1.J101914 as tb1_J101914"
        SQL += ",tb1.J101915 as tb1_J101915"
        ' From JISY08F41, only DIV and J0010 through J0019 are taken. J0010 to J0019 map in order
        ' onto the JISYFINP1 groups J1010 to J1019, with DIV supplying the slot.
        SQL += ",tb2.DIV as tb2_DIV"
        SQL += ",tb2.J0010 as tb2_J0010"
        SQL += ",tb2.J0011 as tb2_J0011"
        SQL += ",tb2.J0012 as tb2_J0012"
        SQL += ",tb2.J0013 as tb2_J0013"
        SQL += ",tb2.J0014 as tb2_J0014"
        SQL += ",tb2.J0015 as tb2_J0015"
        SQL += ",tb2.J0016 as tb2_J0016"
        SQL += ",tb2.J0017 as tb2_J0017"
        SQL += ",tb2.J0018 as tb2_J0018"
        SQL += ",tb2.J0019 as tb2_J0019"
        SQL += " from JISYFINP1 as tb1"
        ' The inner join leaves out JISYFINP1 rows that have no JISY08F41 counterpart, so those
        ' rows are not touched. A key with several DIV rows yields one joined row, and so one
        ' UPDATE, per DIV.
        SQL += " inner join JISY08F41 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Keeps DIV within the nine slots handled below. A DIV outside 1 to 9 would match no block
        ' and yield an UPDATE that only reassigns NENDO.
        SQL += " where tb2.DIV between 1 and 9"
        ' gﾈﾝﾄﾞ goes in as a quoted literal and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes in unquoted, so TCD is
        ' compared as a number. Ordering by DIV runs slot 1's update first. If one key had two
        ' rows with the same DIV, the row processed later would decide the stored values.
        SQL += " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " order by tb2.DIV;"

        Try
            ' The reader stays open for the whole loop, and every UPDATE is issued through
            ' db.ExecuteSql while it is still open.
            odbcDR = db.ExecuteSql2(SQL, -1)
            ' When no rows match, no statement is run and the method still returns True.
            If odbcDR.HasRows Then
                While odbcDR.Read()

                    ' NENDO is set to its own value first so that every assignment added later can
                    ' begin with a comma, whatever the DIV is.
                    Dim update As String = "UPDATE JISYFINP1 SET "
                    update += " NENDO =  " & "'" + odbcDR("tb1_NENDO") + "'"
                    '金額in
                    If odbcDR("tb2_DIV") = 1 Then update += ",J101001 =  " & "'" + odbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    ' For any DIV from 1 to 9, exactly one line in each of these nine-line blocks
                    ' fires, so each block adds one assignment to slot DIV. J0010 is written as a
                    ' quoted literal with embedded single quotes doubled. Because it falls before
                    ' nullPos, an empty J0010 stays as '' and is not turned into NULL.
                    If odbcDR("tb2_DIV") = 2 Then update += ",J101002 =  " & "'" + odbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If odbcDR("tb2_DIV") = 3 Then update += ",J101003 =  " & "'" + odbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If odbcDR("tb2_DIV") = 4 Then update += ",J101004 =  " & "'" + odbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If odbcDR("tb2_DIV") = 5 Then update += ",J101005 =  " & "'" + odbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If odbcDR("tb2_DIV") = 6 Then update += ",J101006 =  " & "'" + odbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If odbcDR("tb2_DIV") = 7 Then update += ",J101007 =  " & "'" + odbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If odbcDR("tb2_DIV") = 8 Then update += ",J101008 =  " & "'" + odbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    If odbcDR("tb2_DIV") = 9 Then update += ",J101009 =  " & "'" + odbcDR("tb2_J0010").ToString.Replace("'", "''") + "'"
                    ' Marks where the quoted text ends. The NULL repair after the blocks works
                    ' only on the text past this point, so a J0010 value that itself contains "=
                    ' ," cannot be rewritten by it.
                    Dim nullPos As Integer = update.Length
                    '比利in
                    If odbcDR("tb2_DIV") = 1 Then update += ",J101101 =  " + odbcDR("tb2_J0011").ToString
                    ' The next eight blocks append their values unquoted, as numbers. A DBNull
                    ' value's ToString is empty, which leaves "=  " with nothing after it; the
                    ' step after the blocks repairs that.
                    If odbcDR("tb2_DIV") = 2 Then update += ",J101102 =  " + odbcDR("tb2_J0011").ToString
                    If odbcDR("tb2_DIV") = 3 Then update += ",J101103 =  " + odbcDR("tb2_J0011").ToString
                    If odbcDR("tb2_DIV") = 4 Then update += ",J101104 =  " + odbcDR("tb2_J0011").ToString
                    If odbcDR("tb2_DIV") = 5 Then update += ",J101105 =  " + odbcDR("tb2_J0011").ToString
                    If odbcDR("tb2_DIV") = 6 Then update += ",J101106 =  " + odbcDR("tb2_J0011").ToString
                    If odbcDR("tb2_DIV") = 7 Then update += ",J101107 =  " + odbcDR("tb2_J0011").ToString
                    If odbcDR("tb2_DIV") = 8 Then update += ",J101108 =  " + odbcDR("tb2_J0011").ToString
                    If odbcDR("tb2_DIV") = 9 Then update += ",J101109 =  " + odbcDR("tb2_J0011").ToString
                    '支出額in
                    If odbcDR("tb2_DIV") = 1 Then update += ",J101201 =  " + odbcDR("tb2_J0012").ToString
                    ' J0012 goes to group J1012 in slot DIV; for example, DIV 7 writes J101207.
                    If odbcDR("tb2_DIV") = 2 Then update += ",J101202 =  " + odbcDR("tb2_J0012").ToString
                    If odbcDR("tb2_DIV") = 3 Then update += ",J101203 =  " + odbcDR("tb2_J0012").ToString
                    If odbcDR("tb2_DIV") = 4 Then update += ",J101204 =  " + odbcDR("tb2_J0012").ToString
                    If odbcDR("tb2_DIV") = 5 Then update += ",J101205 =  " + odbcDR("tb2_J0012").ToString
                    If odbcDR("tb2_DIV") = 6 Then update += ",J101206 =  " + odbcDR("tb2_J0012").ToString
                    If odbcDR("tb2_DIV") = 7 Then update += ",J101207 =  " + odbcDR("tb2_J0012").ToString
                    If odbcDR("tb2_DIV") = 8 Then update += ",J101208 =  " + odbcDR("tb2_J0012").ToString
                    If odbcDR("tb2_DIV") = 9 Then update += ",J101209 =  " + odbcDR("tb2_J0012").ToString
                    '貸付金in
                    If odbcDR("tb2_DIV") = 1 Then update += ",J101301 =  " + odbcDR("tb2_J0013").ToString
                    ' J0013 goes to group J1013 in slot DIV, in the same way as the blocks above.
                    If odbcDR("tb2_DIV") = 2 Then update += ",J101302 =  " + odbcDR("tb2_J0013").ToString
                    If odbcDR("tb2_DIV") = 3 Then update += ",J101303 =  " + odbcDR("tb2_J0013").ToString
                    If odbcDR("tb2_DIV") = 4 Then update += ",J101304 =  " + odbcDR("tb2_J0013").ToString
                    If odbcDR("tb2_DIV") = 5 Then update += ",J101305 =  " + odbcDR("tb2_J0013").ToString
                    If odbcDR("tb2_DIV") = 6 Then update += ",J101306 =  " + odbcDR("tb2_J0013").ToString
                    If odbcDR("tb2_DIV") = 7 Then update += ",J101307 =  " + odbcDR("tb2_J0013").ToString
                    If odbcDR("tb2_DIV") = 8 Then update += ",J101308 =  " + odbcDR("tb2_J0013").ToString
                    If odbcDR("tb2_DIV") = 9 Then update += ",J101309 =  " + odbcDR("tb2_J0013").ToString
                    '現金(当月)in
                    If odbcDR("tb2_DIV") = 1 Then update += ",J101401 =  " + odbcDR("tb2_J0014").ToString
                    ' J0014 goes to group J1014 in slot DIV.
                    If odbcDR("tb2_DIV") = 2 Then update += ",J101402 =  " + odbcDR("tb2_J0014").ToString
                    If odbcDR("tb2_DIV") = 3 Then update += ",J101403 =  " + odbcDR("tb2_J0014").ToString
                    If odbcDR("tb2_DIV") = 4 Then update += ",J101404 =  " + odbcDR("tb2_J0014").ToString
                    If odbcDR("tb2_DIV") = 5 Then update += ",J101405 =  " + odbcDR("tb2_J0014").ToString
                    If odbcDR("tb2_DIV") = 6 Then update += ",J101406 =  " + odbcDR("tb2_J0014").ToString
                    If odbcDR("tb2_DIV") = 7 Then update += ",J101407 =  " + odbcDR("tb2_J0014").ToString
                    If odbcDR("tb2_DIV") = 8 Then update += ",J101408 =  " + odbcDR("tb2_J0014").ToString
                    If odbcDR("tb2_DIV") = 9 Then update += ",J101409 =  " + odbcDR("tb2_J0014").ToString
                    '現金(翌月)in
                    If odbcDR("tb2_DIV") = 1 Then update += ",J101501 =  " + odbcDR("tb2_J0015").ToString
                    ' J0015 goes to group J1015 in slot DIV.
                    If odbcDR("tb2_DIV") = 2 Then update += ",J101502 =  " + odbcDR("tb2_J0015").ToString
                    If odbcDR("tb2_DIV") = 3 Then update += ",J101503 =  " + odbcDR("tb2_J0015").ToString
                    If odbcDR("tb2_DIV") = 4 Then update += ",J101504 =  " + odbcDR("tb2_J0015").ToString
                    If odbcDR("tb2_DIV") = 5 Then update += ",J101505 =  " + odbcDR("tb2_J0015").ToString
                    If odbcDR("tb2_DIV") = 6 Then update += ",J101506 =  " + odbcDR("tb2_J0015").ToString
                    If odbcDR("tb2_DIV") = 7 Then update += ",J101507 =  " + odbcDR("tb2_J0015").ToString
                    If odbcDR("tb2_DIV") = 8 Then update += ",J101508 =  " + odbcDR("tb2_J0015").ToString
                    If odbcDR("tb2_DIV") = 9 Then update += ",J101509 =  " + odbcDR("tb2_J0015").ToString
                    '入荷金額in
                    If odbcDR("tb2_DIV") = 1 Then update += ",J101601 =  " + odbcDR("tb2_J0016").ToString
                    ' J0016 goes to group J1016 in slot DIV.
                    If odbcDR("tb2_DIV") = 2 Then update += ",J101602 =  " + odbcDR("tb2_J0016").ToString
                    If odbcDR("tb2_DIV") = 3 Then update += ",J101603 =  " + odbcDR("tb2_J0016").ToString
                    If odbcDR("tb2_DIV") = 4 Then update += ",J101604 =  " + odbcDR("tb2_J0016").ToString
                    If odbcDR("tb2_DIV") = 5 Then update += ",J101605 =  " + odbcDR("tb2_J0016").ToString
                    If odbcDR("tb2_DIV") = 6 Then update += ",J101606 =  " + odbcDR("tb2_J0016").ToString
                    If odbcDR("tb2_DIV") = 7 Then update += ",J101607 =  " + odbcDR("tb2_J0016").ToString
                    If odbcDR("tb2_DIV") = 8 Then update += ",J101608 =  " + odbcDR("tb2_J0016").ToString
                    If odbcDR("tb2_DIV") = 9 Then update += ",J101609 =  " + odbcDR("tb2_J0016").ToString
                    '現金推定in
                    If odbcDR("tb2_DIV") = 1 Then update += ",J101701 =  " + odbcDR("tb2_J0017").ToString
                    ' J0017 goes to group J1017 in slot DIV.
                    If odbcDR("tb2_DIV") = 2 Then update += ",J101702 =  " + odbcDR("tb2_J0017").ToString
                    If odbcDR("tb2_DIV") = 3 Then update += ",J101703 =  " + odbcDR("tb2_J0017").ToString
                    If odbcDR("tb2_DIV") = 4 Then update += ",J101704 =  " + odbcDR("tb2_J0017").ToString
                    If odbcDR("tb2_DIV") = 5 Then update += ",J101705 =  " + odbcDR("tb2_J0017").ToString
                    If odbcDR("tb2_DIV") = 6 Then update += ",J101706 =  " + odbcDR("tb2_J0017").ToString
                    If odbcDR("tb2_DIV") = 7 Then update += ",J101707 =  " + odbcDR("tb2_J0017").ToString
                    If odbcDR("tb2_DIV") = 8 Then update += ",J101708 =  " + odbcDR("tb2_J0017").ToString
                    If odbcDR("tb2_DIV") = 9 Then update += ",J101709 =  " + odbcDR("tb2_J0017").ToString
                    '輸送用機器in
                    If odbcDR("tb2_DIV") = 1 Then update += ",J101801 =  " + odbcDR("tb2_J0018").ToString
                    ' J0018 goes to group J1018 in slot DIV.
                    If odbcDR("tb2_DIV") = 2 Then update += ",J101802 =  " + odbcDR("tb2_J0018").ToString
                    If odbcDR("tb2_DIV") = 3 Then update += ",J101803 =  " + odbcDR("tb2_J0018").ToString
                    If odbcDR("tb2_DIV") = 4 Then update += ",J101804 =  " + odbcDR("tb2_J0018").ToString
                    If odbcDR("tb2_DIV") = 5 Then update += ",J101805 =  " + odbcDR("tb2_J0018").ToString
                    If odbcDR("tb2_DIV") = 6 Then update += ",J101806 =  " + odbcDR("tb2_J0018").ToString
                    If odbcDR("tb2_DIV") = 7 Then update += ",J101807 =  " + odbcDR("tb2_J0018").ToString
                    If odbcDR("tb2_DIV") = 8 Then update += ",J101808 =  " + odbcDR("tb2_J0018").ToString
                    If odbcDR("tb2_DIV") = 9 Then update += ",J101809 =  " + odbcDR("tb2_J0018").ToString
                    '前年売上in
                    If odbcDR("tb2_DIV") = 1 Then update += ",J101901 =  " + odbcDR("tb2_J0019").ToString
                    ' J0019 goes to group J1019 in slot DIV. This is the last assignment, so if it
                    ' is empty, it is repaired only because of the comma appended in the next
                    ' step.
                    If odbcDR("tb2_DIV") = 2 Then update += ",J101902 =  " + odbcDR("tb2_J0019").ToString
                    If odbcDR("tb2_DIV") = 3 Then update += ",J101903 =  " + odbcDR("tb2_J0019").ToString
                    If odbcDR("tb2_DIV") = 4 Then update += ",J101904 =  " + odbcDR("tb2_J0019").ToString
                    If odbcDR("tb2_DIV") = 5 Then update += ",J101905 =  " + odbcDR("tb2_J0019").ToString
                    If odbcDR("tb2_DIV") = 6 Then update += ",J101906 =  " + odbcDR("tb2_J0019").ToString
                    If odbcDR("tb2_DIV") = 7 Then update += ",J101907 =  " + odbcDR("tb2_J0019").ToString
                    If odbcDR("tb2_DIV") = 8 Then update += ",J101908 =  " + odbcDR("tb2_J0019").ToString
                    ' Trace for DIV 3 with J0011 NULL and J0012 = 5: the text past nullPos starts
                    ' ",J101103 =  ,J101203 =  5". The repair appends a comma, turns each "=  ,"
                    ' into "=  NULL,", and TrimEnd then strips the trailing comma, giving
                    ' ",J101103 =  NULL,J101203 =  5,..." with nothing after the final value.
                    If odbcDR("tb2_DIV") = 9 Then update += ",J101909 =  " + odbcDR("tb2_J0019").ToString

                    ' A NULL source value renders as an empty string, so its assignment gets the NULL literal.
                    update = update.Substring(0, nullPos) & (update.Substring(nullPos) & ",").Replace("=  ,", "=  NULL,").TrimEnd(","c)
                    ' The WHERE clause uses tb1's NENDO, TCD and HCD, so the UPDATE targets the
                    ' very JISYFINP1 row the joined row came from. NENDO is quoted, while TCD and
                    ' HCD are inserted unquoted, as in the select filter.
                    update += " where NENDO = " & "'" & odbcDR("tb1_NENDO") & "'" & " and TCD = " & odbcDR("tb1_TCD") & " and HCD = " & odbcDR("tb1_HCD") & ";"

                    'Update実行
                    db.ExecuteSql(update, -1)

                End While
            End If

            ' Reached only after every row's UPDATE has run without throwing. Nothing in this
            ' method undoes updates that were already run if a later one fails.
            returnCode = True

        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as
            ' InnerException, so the caller sees which step failed.
            Throw New Exception("J07041FS5 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure. The Nothing check covers the case where
            ' ExecuteSql2 failed before a reader was assigned.
            If odbcDR IsNot Nothing Then odbcDR.Dispose()

        End Try

        ' Always True when this line is reached, because every failure leaves through the rethrow
        ' above.
        Return returnCode

    End Function

End Class
