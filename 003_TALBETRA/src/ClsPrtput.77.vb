' Reads one joined result for the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ from the summary
' table JISYFINP1 and the divisional table JISY08F111, then turns each joined row into its own
' UPDATE of the summary row it matched. The select goes through db.ExecuteSql2, and the reader it
' returns stays open while every update goes through db.ExecuteSql. Inside the loop, the statement
' text is built in a fixed order: a fixed NENDO assignment, the quoted J0010 clause, nine bare
' numeric clauses, a pass that writes NULL into empty numeric assignments, and finally the WHERE
' key. The class-level year and TCD values must be set before the call, because they are placed
' directly into the select text.
Partial Public Class ClsPrtput

    ''' <summary>
    ''' For year gﾈﾝﾄﾞ and TCD gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, copies each division's figures from JISY08F111 into
    ''' the division-numbered columns of the matching JISYFINP1 rows. Returns True once every row
    ''' has been processed, including when nothing matches and no update is sent. Any failure is
    ''' rethrown rather than reported as False.
    ''' </summary>
    Public Function J07032FS5() As Boolean
        ' Assigning to the function name sets the value returned when the function ends without an
        ' explicit Return. Here the Try block exits only through Return True or through the
        ' rethrow in Catch.
        J07032FS5 = False
        ' Starting at Nothing lets the Finally block tell whether ExecuteSql2 ever returned a
        ' reader. If the select itself throws, the test there skips Dispose instead of calling it
        ' on an unset variable.
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing

        ' The select is built by plain string concatenation, one column per statement, and sent in
        ' a single call. No parameters are used, so both filter values end up as literal text
        ' inside the query.
        Dim wkSQL_Seibi As String
        ' The trailing space after select, the leading space on the first column and the leading
        ' comma on every later column keep the list well formed. Each piece adds its own
        ' separator, so a column can be removed without editing its neighbours.
        wkSQL_Seibi = "select "
        ' Both tables carry NENDO, TCD and HCD, so every selected column gets a tb1_ or tb2_
        ' alias. The loop reads fields by these alias names, so renaming an alias here means
        ' changing the matching .Item lookup below.
        wkSQL_Seibi = wkSQL_Seibi & " tb1.NENDO as tb1_NENDO"
        ' TCD and HCD come from the summary side of the join. The join condition makes them equal
        ' to the divisional row's values, so reading them through the tb1 alias gives the same key
        ' the divisional row was matched on.
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.TCD as tb1_TCD"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.HCD as tb1_HCD"
        ' The J10 columns come in ten blocks of fifteen, J1010xx through J1019xx. The block's
        ' fourth digit matches the last digit of the source field J0010 to J0019, and the
        ' two-digit suffix runs from 01 to 15. This first block is the one that tb2_J0010 is
        ' copied into.
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101001 as tb1_J101001"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101002 as tb1_J101002"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101003 as tb1_J101003"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101004 as tb1_J101004"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101005 as tb1_J101005"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101006 as tb1_J101006"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101007 as tb1_J101007"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101008 as tb1_J101008"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101009 as tb1_J101009"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101010 as tb1_J101010"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101011 as tb1_J101011"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101012 as tb1_J101012"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101013 as tb1_J101013"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101014 as tb1_J101014"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101015 as tb1_J101015"
        ' Second block, J1011xx. Its suffixes 01 to 09 are the targets for tb2_J0011, so a row
        ' with DIV 7 writes J101107.
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101101 as tb1_J101101"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101102 as tb1_J101102"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101103 as tb1_J101103"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101104 as tb1_J101104"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101105 as tb1_J101105"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101106 as tb1_J101106"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101107 as tb1_J101107"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101108 as tb1_J101108"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101109 as tb1_J101109"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101110 as tb1_J101110"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101111 as tb1_J101111"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101112 as tb1_J101112"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101113 as tb1_J101113"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101114 as tb1_J101114"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101115 as tb1_J101115"
        ' Third block, J1012xx, paired with tb2_J0012. A row with DIV 2 lands in J101202.
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101201 as tb1_J101201"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101202 as tb1_J101202"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101203 as tb1_J101203"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101204 as tb1_J101204"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101205 as tb1_J101205"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101206 as tb1_J101206"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101207 as tb1_J101207"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101208 as tb1_J101208"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101209 as tb1_J101209"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101210 as tb1_J101210"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101211 as tb1_J101211"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101212 as tb1_J101212"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101213 as tb1_J101213"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101214 as tb1_J101214"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101215 as tb1_J101215"
        ' Fourth block, J1013xx, paired with tb2_J0013. A row with DIV 9 lands in J101309.
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101301 as tb1_J101301"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101302 as tb1_J101302"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101303 as tb1_J101303"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101304 as tb1_J101304"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101305 as tb1_J101305"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101306 as tb1_J101306"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101307 as tb1_J101307"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101308 as tb1_J101308"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101309 as tb1_J101309"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101310 as tb1_J101310"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101311 as tb1_J101311"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101312 as tb1_J101312"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101313 as tb1_J101313"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101314 as tb1_J101314"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101315 as tb1_J101315"
        ' Fifth block, J1014xx, paired with tb2_J0014. A row with DIV 1 lands in J101401.
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101401 as tb1_J101401"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101402 as tb1_J101402"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101403 as tb1_J101403"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101404 as tb1_J101404"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101405 as tb1_J101405"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101406 as tb1_J101406"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101407 as tb1_J101407"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101408 as tb1_J101408"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101409 as tb1_J101409"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101410 as tb1_J101410"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101411 as tb1_J101411"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101412 as tb1_J101412"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101413 as tb1_J101413"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101414 as tb1_J101414"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101415 as tb1_J101415"
        ' Sixth block, J1015xx, paired with tb2_J0015. A row with DIV 5 lands in J101505.
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101501 as tb1_J101501"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101502 as tb1_J101502"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101503 as tb1_J101503"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101504 as tb1_J101504"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101505 as tb1_J101505"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101506 as tb1_J101506"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101507 as tb1_J101507"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101508 as tb1_J101508"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101509 as tb1_J101509"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101510 as tb1_J101510"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101511 as tb1_J101511"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101512 as tb1_J101512"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101513 as tb1_J101513"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101514 as tb1_J101514"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101515 as tb1_J101515"
        ' Seventh block, J1016xx, paired with tb2_J0016. A row with DIV 6 lands in J101606.
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101601 as tb1_J101601"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101602 as tb1_J101602"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101603 as tb1_J101603"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101604 as tb1_J101604"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101605 as tb1_J101605"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101606 as tb1_J101606"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101607 as tb1_J101607"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101608 as tb1_J101608"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101609 as tb1_J101609"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101610 as tb1_J101610"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101611 as tb1_J101611"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101612 as tb1_J101612"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101613 as tb1_J101613"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101614 as tb1_J101614"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101615 as tb1_J101615"
        ' Eighth block, J1017xx, paired with tb2_J0017. A row with DIV 4 lands in J101704.
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101701 as tb1_J101701"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101702 as tb1_J101702"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101703 as tb1_J101703"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101704 as tb1_J101704"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101705 as tb1_J101705"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101706 as tb1_J101706"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101707 as tb1_J101707"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101708 as tb1_J101708"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101709 as tb1_J101709"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101710 as tb1_J101710"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101711 as tb1_J101711"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101712 as tb1_J101712"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101713 as tb1_J101713"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101714 as tb1_J101714"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101715 as tb1_J101715"
        ' Ninth block, J1018xx, paired with tb2_J0018. A row with DIV 8 lands in J101808.
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101801 as tb1_J101801"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101802 as tb1_J101802"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101803 as tb1_J101803"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101804 as tb1_J101804"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101805 as tb1_J101805"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101806 as tb1_J101806"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101807 as tb1_J101807"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101808 as tb1_J101808"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101809 as tb1_J101809"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101810 as tb1_J101810"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101811 as tb1_J101811"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101812 as tb1_J101812"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101813 as tb1_J101813"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101814 as tb1_J101814"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101815 as tb1_J101815"
        ' Last block, J1019xx, paired with tb2_J0019. These are the final assignments in each
        ' update's SET list, so a row with DIV 3 ends its list with J101903.
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101901 as tb1_J101901"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101902 as tb1_J101902"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101903 as tb1_J101903"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101904 as tb1_J101904"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101905 as tb1_J101905"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101906 as tb1_J101906"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101907 as tb1_J101907"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101908 as tb1_J101908"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101909 as tb1_J101909"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101910 as tb1_J101910"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101911 as tb1_J101911"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101912 as tb1_J101912"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101913 as tb1_J101913"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101914 as tb1_J101914"
        wkSQL_Seibi = wkSQL_Seibi & ",tb1.J101915 as tb1_J101915"
        ' tb2_DIV picks the target column suffix, and tb2_J0010 through tb2_J0019 are the ten
        ' values copied for that division.
        wkSQL_Seibi = wkSQL_Seibi & ",tb2.DIV as tb2_DIV"
        ' The divisional table's own NENDO, TCD and HCD are not selected. The join guarantees they
        ' equal the tb1 values already in the column list, so selecting them again would add
        ' nothing the loop needs.
        wkSQL_Seibi = wkSQL_Seibi & ",tb2.J0010 as tb2_J0010"
        wkSQL_Seibi = wkSQL_Seibi & ",tb2.J0011 as tb2_J0011"
        wkSQL_Seibi = wkSQL_Seibi & ",tb2.J0012 as tb2_J0012"
        wkSQL_Seibi = wkSQL_Seibi & ",tb2.J0013 as tb2_J0013"
        wkSQL_Seibi = wkSQL_Seibi & ",tb2.J0014 as tb2_J0014"
        wkSQL_Seibi = wkSQL_Seibi & ",tb2.J0015 as tb2_J0015"
        wkSQL_Seibi = wkSQL_Seibi & ",tb2.J0016 as tb2_J0016"
        wkSQL_Seibi = wkSQL_Seibi & ",tb2.J0017 as tb2_J0017"
        wkSQL_Seibi = wkSQL_Seibi & ",tb2.J0018 as tb2_J0018"
        ' No comma follows the last alias, and the next piece starts with a space. The column list
        ' therefore closes cleanly before the from keyword.
        wkSQL_Seibi = wkSQL_Seibi & ",tb2.J0019 as tb2_J0019"
        ' tb1 is the table that the loop later updates. The reader therefore stays open on the
        ' same table that db.ExecuteSql writes to while the rows are being walked.
        wkSQL_Seibi = wkSQL_Seibi & " from JISYFINP1 as tb1"
        ' Each joined row pairs one summary row with one divisional row for the same NENDO, TCD
        ' and HCD, and yields one UPDATE of that summary row. A summary row with no divisional row
        ' is not returned, so its division columns keep whatever they held before.
        wkSQL_Seibi = wkSQL_Seibi & " inner join JISY08F111 as tb2 on" & _
        " tb1.NENDO =  tb2.NENDO and" & _
        " tb1.TCD =  tb2.TCD and" & _
        " tb1.HCD =  tb2.HCD"
        ' Only divisions 1 through 9 are fetched, because the summary has exactly nine division
        ' columns per source field. The branches below cover just this range, so widening it would
        ' need new target columns and branches.
        wkSQL_Seibi = wkSQL_Seibi & " where tb2.DIV between 1 and 9"
        ' NENDO is compared as text and TCD as a number, and HCD is not filtered. Every HCD under
        ' the chosen year and TCD is therefore refreshed in one call.
        wkSQL_Seibi = wkSQL_Seibi & " and tb1.NENDO = '" & gﾈﾝﾄﾞ & "'" _
        & " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' Different divisions write different columns, so they do not overwrite one another. Order
        ' only matters when one key has more than one row for the same DIV; then the row read last
        ' decides the stored values.
        wkSQL_Seibi = wkSQL_Seibi & " order by tb2.DIV;"

        ' The Try covers both the select and every update. A failure at any step therefore reaches
        ' the same Catch, which wraps it, and the same Finally, which releases the reader.
        Try

            ' The finished select runs through the class's db object, which returns the reader the
            ' loop walks forward one row at a time. Its second argument, -1, is the same one
            ' passed to ExecuteSql for each update below.
            dbReader = db.ExecuteSql2(wkSQL_Seibi, -1)

            ' With no matching rows, the loop is skipped and the function still returns True, so
            ' an empty source is not treated as an error.
            If dbReader.HasRows = True Then

                ' Declared once outside the loop and overwritten at the start of every row. Only
                ' the last statement built remains in it after the loop ends.
                Dim wkIns As String

                ' Inside this block, .Read and .Item refer to dbReader. Every field lookup below
                ' therefore reads the current row of the joined result, addressed by its alias.
                With dbReader
                    ' Each source row is turned into its own statement and sent before the next
                    ' row is read. Nothing is collected for a later batch.
                    Do While .Read()
                        ' The statement text is rebuilt from scratch for every row, so nothing
                        ' from the previous division carries over.
                        wkIns = "UPDATE JISYFINP1 SET "
                        ' NENDO is set to its own value so the SET list is never empty. It also
                        ' means every clause after it can start with a comma, without tracking
                        ' which one comes first.
                        wkIns = wkIns + (" NENDO =  " & ("'" + Replace(.Item("tb1_NENDO").ToString, "'", "''") + "'"))

                        ' Target column names follow one pattern: "J10", then the last digit of
                        ' the source field, then "0", then the division number. For example, a row
                        ' with DIV 3 sends J0010 to J101003, J0014 to J101403 and J0019 to
                        ' J101903. The query limits DIV to 1..9, so exactly one branch in each of
                        ' the ten blocks below fires. Every statement therefore sets ten columns:
                        ' NENDO plus one value per source field. The field returns an Object, so
                        ' comparing it with an integer literal depends on late binding being
                        ' allowed.
                        If .Item("tb2_DIV") = 1 Then
                            ' Only the J0010 value is written as a quoted text literal, with
                            ' single quotes doubled. This keeps a quote inside the value from
                            ' ending the literal early.
                            wkIns = wkIns + (",J101001 =  " & ("'" + Replace(.Item("tb2_J0010").ToString, "'", "''") + "'"))
                        End If
                        ' The checks are separate If statements rather than ElseIf. Each of the
                        ' nine tests runs for every row, and the tb2_DIV field is fetched again
                        ' for each one. Only the DIV range in the query keeps the number of
                        ' matches at one, so an added branch must keep its own distinct DIV value.
                        If .Item("tb2_DIV") = 2 Then
                            wkIns = wkIns + (",J101002 =  " & ("'" + Replace(.Item("tb2_J0010").ToString, "'", "''") + "'"))
                        End If
                        If .Item("tb2_DIV") = 3 Then
                            wkIns = wkIns + (",J101003 =  " & ("'" + Replace(.Item("tb2_J0010").ToString, "'", "''") + "'"))
                        End If
                        If .Item("tb2_DIV") = 4 Then
                            wkIns = wkIns + (",J101004 =  " & ("'" + Replace(.Item("tb2_J0010").ToString, "'", "''") + "'"))
                        End If
                        If .Item("tb2_DIV") = 5 Then
                            wkIns = wkIns + (",J101005 =  " & ("'" + Replace(.Item("tb2_J0010").ToString, "'", "''") + "'"))
                        End If
                        If .Item("tb2_DIV") = 6 Then
                            wkIns = wkIns + (",J101006 =  " & ("'" + Replace(.Item("tb2_J0010").ToString, "'", "''") + "'"))
                        End If
                        If .Item("tb2_DIV") = 7 Then
                            wkIns = wkIns + (",J101007 =  " & ("'" + Replace(.Item("tb2_J0010").ToString, "'", "''") + "'"))
                        End If
                        If .Item("tb2_DIV") = 8 Then
                            wkIns = wkIns + (",J101008 =  " & ("'" + Replace(.Item("tb2_J0010").ToString, "'", "''") + "'"))
                        End If
                        If .Item("tb2_DIV") = 9 Then
                            wkIns = wkIns + (",J101009 =  " & ("'" + Replace(.Item("tb2_J0010").ToString, "'", "''") + "'"))
                        End If

                        ' nullPos marks where the numeric clauses begin, after the NENDO and
                        ' quoted J0010 assignments. The NULL pass below rewrites only the text
                        ' from this position on. An empty J0010 therefore stays as the quoted
                        ' empty string '' instead of becoming NULL, because it sits before the
                        ' mark.
                        Dim nullPos As Integer = wkIns.Length
                        ' From here on, the value's ToString text goes into the statement
                        ' unquoted, so it has to read as a SQL numeric literal. For example, a
                        ' value of 1234 becomes ",J101101 =  1234".
                        If .Item("tb2_DIV") = 1 Then
                            ' A DBNull value's ToString is an empty string. An empty J0011 with
                            ' DIV 1 therefore leaves ",J101101 =  " with nothing after the two
                            ' spaces, and that gap is filled later by the NULL pass once all nine
                            ' numeric clauses are in place.
                            wkIns = wkIns _
                                + ",J101101 =  " + .Item("tb2_J0011").ToString
                        End If
                        If .Item("tb2_DIV") = 2 Then
                            wkIns = wkIns _
                                + ",J101102 =  " + .Item("tb2_J0011").ToString
                        End If
                        If .Item("tb2_DIV") = 3 Then
                            wkIns = wkIns _
                                + ",J101103 =  " + .Item("tb2_J0011").ToString
                        End If
                        If .Item("tb2_DIV") = 4 Then
                            wkIns = wkIns _
                                + ",J101104 =  " + .Item("tb2_J0011").ToString
                        End If
                        If .Item("tb2_DIV") = 5 Then
                            wkIns = wkIns _
                                + ",J101105 =  " + .Item("tb2_J0011").ToString
                        End If
                        If .Item("tb2_DIV") = 6 Then
                            wkIns = wkIns _
                                + ",J101106 =  " + .Item("tb2_J0011").ToString
                        End If
                        If .Item("tb2_DIV") = 7 Then
                            wkIns = wkIns _
                                + ",J101107 =  " + .Item("tb2_J0011").ToString
                        End If
                        If .Item("tb2_DIV") = 8 Then
                            wkIns = wkIns _
                                + ",J101108 =  " + .Item("tb2_J0011").ToString
                        End If
                        If .Item("tb2_DIV") = 9 Then
                            wkIns = wkIns _
                                + ",J101109 =  " + .Item("tb2_J0011").ToString
                        End If

                        ' J0012 goes to column J1012 followed by the two-digit division. With DIV
                        ' 4 and a value of 250, the text grows by ",J101204 =  250".
                        If .Item("tb2_DIV") = 1 Then
                            wkIns = wkIns _
                                + ",J101201 =  " + .Item("tb2_J0012").ToString
                        End If
                        If .Item("tb2_DIV") = 2 Then
                            wkIns = wkIns _
                                + ",J101202 =  " + .Item("tb2_J0012").ToString
                        End If
                        If .Item("tb2_DIV") = 3 Then
                            wkIns = wkIns _
                                + ",J101203 =  " + .Item("tb2_J0012").ToString
                        End If
                        If .Item("tb2_DIV") = 4 Then
                            wkIns = wkIns _
                                + ",J101204 =  " + .Item("tb2_J0012").ToString
                        End If
                        If .Item("tb2_DIV") = 5 Then
                            wkIns = wkIns _
                                + ",J101205 =  " + .Item("tb2_J0012").ToString
                        End If
                        If .Item("tb2_DIV") = 6 Then
                            wkIns = wkIns _
                                + ",J101206 =  " + .Item("tb2_J0012").ToString
                        End If
                        If .Item("tb2_DIV") = 7 Then
                            wkIns = wkIns _
                                + ",J101207 =  " + .Item("tb2_J0012").ToString
                        End If
                        If .Item("tb2_DIV") = 8 Then
                            wkIns = wkIns _
                                + ",J101208 =  " + .Item("tb2_J0012").ToString
                        End If
                        If .Item("tb2_DIV") = 9 Then
                            wkIns = wkIns _
                                + ",J101209 =  " + .Item("tb2_J0012").ToString
                        End If

                        ' J0013 goes to J1013 plus the division. With DIV 6 and a value of 0, the
                        ' clause becomes ",J101306 =  0". The NULL pass leaves it alone because a
                        ' digit, not a comma or the end of the string, follows the two spaces.
                        If .Item("tb2_DIV") = 1 Then
                            wkIns = wkIns _
                                + ",J101301 =  " + .Item("tb2_J0013").ToString
                        End If
                        If .Item("tb2_DIV") = 2 Then
                            wkIns = wkIns _
                                + ",J101302 =  " + .Item("tb2_J0013").ToString
                        End If
                        If .Item("tb2_DIV") = 3 Then
                            wkIns = wkIns _
                                + ",J101303 =  " + .Item("tb2_J0013").ToString
                        End If
                        If .Item("tb2_DIV") = 4 Then
                            wkIns = wkIns _
                                + ",J101304 =  " + .Item("tb2_J0013").ToString
                        End If
                        If .Item("tb2_DIV") = 5 Then
                            wkIns = wkIns _
                                + ",J101305 =  " + .Item("tb2_J0013").ToString
                        End If
                        If .Item("tb2_DIV") = 6 Then
                            wkIns = wkIns _
                                + ",J101306 =  " + .Item("tb2_J0013").ToString
                        End If
                        If .Item("tb2_DIV") = 7 Then
                            wkIns = wkIns _
                                + ",J101307 =  " + .Item("tb2_J0013").ToString
                        End If
                        If .Item("tb2_DIV") = 8 Then
                            wkIns = wkIns _
                                + ",J101308 =  " + .Item("tb2_J0013").ToString
                        End If
                        If .Item("tb2_DIV") = 9 Then
                            wkIns = wkIns _
                                + ",J101309 =  " + .Item("tb2_J0013").ToString
                        End If

                        ' J0014 goes to J1014 plus the division, so a row with DIV 8 adds a
                        ' J101408 assignment. The text placed after the spaces is exactly what the
                        ' value's ToString returns, with no quoting or escaping.
                        If .Item("tb2_DIV") = 1 Then
                            wkIns = wkIns _
                                + ",J101401 =  " + .Item("tb2_J0014").ToString
                        End If
                        If .Item("tb2_DIV") = 2 Then
                            wkIns = wkIns _
                                + ",J101402 =  " + .Item("tb2_J0014").ToString
                        End If
                        If .Item("tb2_DIV") = 3 Then
                            wkIns = wkIns _
                                + ",J101403 =  " + .Item("tb2_J0014").ToString
                        End If
                        If .Item("tb2_DIV") = 4 Then
                            wkIns = wkIns _
                                + ",J101404 =  " + .Item("tb2_J0014").ToString
                        End If
                        If .Item("tb2_DIV") = 5 Then
                            wkIns = wkIns _
                                + ",J101405 =  " + .Item("tb2_J0014").ToString
                        End If
                        If .Item("tb2_DIV") = 6 Then
                            wkIns = wkIns _
                                + ",J101406 =  " + .Item("tb2_J0014").ToString
                        End If
                        If .Item("tb2_DIV") = 7 Then
                            wkIns = wkIns _
                                + ",J101407 =  " + .Item("tb2_J0014").ToString
                        End If
                        If .Item("tb2_DIV") = 8 Then
                            wkIns = wkIns _
                                + ",J101408 =  " + .Item("tb2_J0014").ToString
                        End If
                        If .Item("tb2_DIV") = 9 Then
                            wkIns = wkIns _
                                + ",J101409 =  " + .Item("tb2_J0014").ToString
                        End If

                        ' J0015 goes to J1015 plus the division. If J0015 and J0016 are both empty
                        ' for DIV 5, the text reads ",J101505 =  ,J101605 =  ". The NULL pass
                        ' turns both into "=  NULL", because each match only looks ahead at the
                        ' following comma and does not consume it.
                        If .Item("tb2_DIV") = 1 Then
                            wkIns = wkIns _
                                + ",J101501 =  " + .Item("tb2_J0015").ToString
                        End If
                        If .Item("tb2_DIV") = 2 Then
                            wkIns = wkIns _
                                + ",J101502 =  " + .Item("tb2_J0015").ToString
                        End If
                        If .Item("tb2_DIV") = 3 Then
                            wkIns = wkIns _
                                + ",J101503 =  " + .Item("tb2_J0015").ToString
                        End If
                        If .Item("tb2_DIV") = 4 Then
                            wkIns = wkIns _
                                + ",J101504 =  " + .Item("tb2_J0015").ToString
                        End If
                        If .Item("tb2_DIV") = 5 Then
                            wkIns = wkIns _
                                + ",J101505 =  " + .Item("tb2_J0015").ToString
                        End If
                        If .Item("tb2_DIV") = 6 Then
                            wkIns = wkIns _
                                + ",J101506 =  " + .Item("tb2_J0015").ToString
                        End If
                        If .Item("tb2_DIV") = 7 Then
                            wkIns = wkIns _
                                + ",J101507 =  " + .Item("tb2_J0015").ToString
                        End If
                        If .Item("tb2_DIV") = 8 Then
                            wkIns = wkIns _
                                + ",J101508 =  " + .Item("tb2_J0015").ToString
                        End If
                        If .Item("tb2_DIV") = 9 Then
                            wkIns = wkIns _
                                + ",J101509 =  " + .Item("tb2_J0015").ToString
                        End If

                        ' J0016 goes to J1016 plus the division, so a row with DIV 2 adds a
                        ' J101602 assignment. Like every numeric clause, it starts with a comma
                        ' and the same "=  " spacing that the NULL pattern searches for.
                        If .Item("tb2_DIV") = 1 Then
                            wkIns = wkIns _
                                + ",J101601 =  " + .Item("tb2_J0016").ToString
                        End If
                        If .Item("tb2_DIV") = 2 Then
                            wkIns = wkIns _
                                + ",J101602 =  " + .Item("tb2_J0016").ToString
                        End If
                        If .Item("tb2_DIV") = 3 Then
                            wkIns = wkIns _
                                + ",J101603 =  " + .Item("tb2_J0016").ToString
                        End If
                        If .Item("tb2_DIV") = 4 Then
                            wkIns = wkIns _
                                + ",J101604 =  " + .Item("tb2_J0016").ToString
                        End If
                        If .Item("tb2_DIV") = 5 Then
                            wkIns = wkIns _
                                + ",J101605 =  " + .Item("tb2_J0016").ToString
                        End If
                        If .Item("tb2_DIV") = 6 Then
                            wkIns = wkIns _
                                + ",J101606 =  " + .Item("tb2_J0016").ToString
                        End If
                        If .Item("tb2_DIV") = 7 Then
                            wkIns = wkIns _
                                + ",J101607 =  " + .Item("tb2_J0016").ToString
                        End If
                        If .Item("tb2_DIV") = 8 Then
                            wkIns = wkIns _
                                + ",J101608 =  " + .Item("tb2_J0016").ToString
                        End If
                        If .Item("tb2_DIV") = 9 Then
                            wkIns = wkIns _
                                + ",J101609 =  " + .Item("tb2_J0016").ToString
                        End If

                        ' J0017 goes to J1017 plus the division. Editing the spacing around the
                        ' equals sign in any of these clauses would stop the NULL pass from
                        ' recognising an empty value there, and the statement would be sent with a
                        ' bare "=".
                        If .Item("tb2_DIV") = 1 Then
                            wkIns = wkIns _
                                + ",J101701 =  " + .Item("tb2_J0017").ToString
                        End If
                        If .Item("tb2_DIV") = 2 Then
                            wkIns = wkIns _
                                + ",J101702 =  " + .Item("tb2_J0017").ToString
                        End If
                        If .Item("tb2_DIV") = 3 Then
                            wkIns = wkIns _
                                + ",J101703 =  " + .Item("tb2_J0017").ToString
                        End If
                        If .Item("tb2_DIV") = 4 Then
                            wkIns = wkIns _
                                + ",J101704 =  " + .Item("tb2_J0017").ToString
                        End If
                        If .Item("tb2_DIV") = 5 Then
                            wkIns = wkIns _
                                + ",J101705 =  " + .Item("tb2_J0017").ToString
                        End If
                        If .Item("tb2_DIV") = 6 Then
                            wkIns = wkIns _
                                + ",J101706 =  " + .Item("tb2_J0017").ToString
                        End If
                        If .Item("tb2_DIV") = 7 Then
                            wkIns = wkIns _
                                + ",J101707 =  " + .Item("tb2_J0017").ToString
                        End If
                        If .Item("tb2_DIV") = 8 Then
                            wkIns = wkIns _
                                + ",J101708 =  " + .Item("tb2_J0017").ToString
                        End If
                        If .Item("tb2_DIV") = 9 Then
                            wkIns = wkIns _
                                + ",J101709 =  " + .Item("tb2_J0017").ToString
                        End If

                        ' J0018 goes to J1018 plus the division, so a row with DIV 9 adds a
                        ' J101809 assignment. It is followed only by the J0019 clause.
                        If .Item("tb2_DIV") = 1 Then
                            wkIns = wkIns _
                                + ",J101801 =  " + .Item("tb2_J0018").ToString
                        End If
                        If .Item("tb2_DIV") = 2 Then
                            wkIns = wkIns _
                                + ",J101802 =  " + .Item("tb2_J0018").ToString
                        End If
                        If .Item("tb2_DIV") = 3 Then
                            wkIns = wkIns _
                                + ",J101803 =  " + .Item("tb2_J0018").ToString
                        End If
                        If .Item("tb2_DIV") = 4 Then
                            wkIns = wkIns _
                                + ",J101804 =  " + .Item("tb2_J0018").ToString
                        End If
                        If .Item("tb2_DIV") = 5 Then
                            wkIns = wkIns _
                                + ",J101805 =  " + .Item("tb2_J0018").ToString
                        End If
                        If .Item("tb2_DIV") = 6 Then
                            wkIns = wkIns _
                                + ",J101806 =  " + .Item("tb2_J0018").ToString
                        End If
                        If .Item("tb2_DIV") = 7 Then
                            wkIns = wkIns _
                                + ",J101807 =  " + .Item("tb2_J0018").ToString
                        End If
                        If .Item("tb2_DIV") = 8 Then
                            wkIns = wkIns _
                                + ",J101808 =  " + .Item("tb2_J0018").ToString
                        End If
                        If .Item("tb2_DIV") = 9 Then
                            wkIns = wkIns _
                                + ",J101809 =  " + .Item("tb2_J0018").ToString
                        End If

                        ' This block closes the SET list, so an empty J0019 is caught by the
                        ' end-of-string side of the pattern. For example, ",J101901 =  " at the
                        ' very end becomes ",J101901 =  NULL". The WHERE key is appended only
                        ' after the NULL pass, and that order is what lets the end-of-string match
                        ' work.
                        If .Item("tb2_DIV") = 1 Then
                            wkIns = wkIns _
                                + ",J101901 =  " + .Item("tb2_J0019").ToString
                        End If
                        If .Item("tb2_DIV") = 2 Then
                            wkIns = wkIns _
                                + ",J101902 =  " + .Item("tb2_J0019").ToString
                        End If
                        If .Item("tb2_DIV") = 3 Then
                            wkIns = wkIns _
                                + ",J101903 =  " + .Item("tb2_J0019").ToString
                        End If
                        If .Item("tb2_DIV") = 4 Then
                            wkIns = wkIns _
                                + ",J101904 =  " + .Item("tb2_J0019").ToString
                        End If
                        If .Item("tb2_DIV") = 5 Then
                            wkIns = wkIns _
                                + ",J101905 =  " + .Item("tb2_J0019").ToString
                        End If
                        If .Item("tb2_DIV") = 6 Then
                            wkIns = wkIns _
                                + ",J101906 =  " + .Item("tb2_J0019").ToString
                        End If
                        If .Item("tb2_DIV") = 7 Then
                            wkIns = wkIns _
                                + ",J101907 =  " + .Item("tb2_J0019").ToString
                        End If
                        If .Item("tb2_DIV") = 8 Then
                            wkIns = wkIns _
                                + ",J101908 =  " + .Item("tb2_J0019").ToString
                        End If
                        If .Item("tb2_DIV") = 9 Then
                            wkIns = wkIns _
                                + ",J101909 =  " + .Item("tb2_J0019").ToString
                        End If

                        ' A numeric assignment left with no value is written as NULL.
                        wkIns = wkIns.Substring(0, nullPos) & System.Text.RegularExpressions.Regex.Replace(wkIns.Substring(nullPos), "=  (?=,|$)", "=  NULL")
                        ' The key is taken from the same joined row, so the update lands on the
                        ' summary row the values were joined to. NENDO is quoted with doubled
                        ' single quotes, as in the SET list, while TCD and HCD are written as
                        ' plain numbers to match how the select compares them.
                        wkIns = wkIns _
                            + (" where NENDO = '" & Replace(.Item("tb1_NENDO").ToString, "'", "''") & "'" _
                            & " and TCD = " & .Item("tb1_TCD") _
                            & " and HCD = " & .Item("tb1_HCD") _
                            & ";")

                        ' The finished update is sent before the loop reads the next row, while
                        ' dbReader is still open on the select. This method opens no transaction
                        ' itself, so updates already sent for earlier rows are not undone here
                        ' when a later one throws and control moves to Catch.
                        db.ExecuteSql(wkIns, -1)

                    Loop
                End With
            End If

            ' Reached after the last row, or straight after the HasRows test when the select
            ' returned nothing. True therefore means every fetched row produced an update that
            ' ExecuteSql accepted without throwing.
            Return True

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception, so callers can still see the underlying ODBC error.
            Throw New Exception("J07032FS5 " + ex.Message, ex)
        Finally
            ' Runs whether the loop finishes or throws, so the reader is released even when an
            ' update fails partway through.
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try

    End Function

End Class
