' Rebuilds two work tables, JISYFINP1 and JISYFINP2, so that each holds one placeholder row for
' every key picked from JISY08F21D. Each method first empties its table. It then reads the NENDO,
' TCD and HCD of the matching JISY08F21D rows and inserts one row per key, with the first 15 data
' columns set to null and the other 150 set to 0. Both methods pick rows with the same filter,
' driven by the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and by the mode argument g選択.
' All SQL goes through the shared db object, and each method touches only its own table, so
' neither relies on the other having run.
Imports System.Data.Odbc



Partial Public Class ClsPrtput


    ''' <summary>
    ''' Rebuilds JISYFINP1 for the current selection. With g選択 = 0 it keeps only the single HCD held
    ''' in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With g選択 = 1 it keeps every HCD whose 保険者マスタ row has SEL = 1. Any other
    ''' value matches no rows, so the table is only emptied. Returns True once every statement has
    ''' run; a database error is rethrown instead.
    ''' </summary>
    Public Function J07023FS1(g選択 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can dispose it. It stays Nothing if the
        ' delete or the select throws.
        Dim dr As OdbcDataReader = Nothing
        ' Becomes True only after the delete, the select and every insert have succeeded. The
        ' Catch rethrows, so the failure path never hands False back to the caller.
        Dim rtn As Boolean = False


        ' The delete is built apart from the select because it must run first and on its own.
        Dim sql0 As String

        ' Clearing first makes each call a full rebuild. Rows left from an earlier selection
        ' (another NENDO, TCD or mode) are gone even when the new selection finds nothing.
        sql0 = "delete from JISYFINP1;"

        ' Only the three key columns are read. They are aliased with a tb1_ prefix and read back
        ' by those aliases in the insert loop, so renaming an alias means changing the dr(...)
        ' lookups below as well.
        Dim sqlS As String = "select "
        sqlS += " tb1.NENDO as tb1_NENDO"
        sqlS += ",tb1.TCD as tb1_TCD"
        sqlS += ",tb1.HCD as tb1_HCD"
        sqlS += " from JISY08F21D as tb1"

        ' gﾈﾝﾄﾞ is compared as a quoted string literal, while TCD and HCD below are compared as
        ' bare numbers produced by ToString.
        sqlS += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' The same TCD filter applies in both modes, so g選択 = 1 never reaches HCDs of another TCD.
        sqlS += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' g選択 is spliced in as a literal so the database evaluates the mode. With g選択 = 0 the
        ' clause becomes (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and 0 = 0) or (... and 0 = 1), which keeps one HCD.
        ' With g選択 = 1 the first branch is false, and a row stays only when the 保険者マスタ row with
        ' the same TCD and HCD has SEL = 1. A missing master row gives a null SEL, which does not
        ' equal 1, so that HCD is dropped.
        sqlS += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & g選択.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & g選択.ToString & "= 1))"
        ' The range applies in both modes. For example, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 350 with g選択 = 0 yields no
        ' rows, and the table ends up empty. The literal 001 is the number 1.
        sqlS += "  and  tb1.HCD between 001 and 299"
        ' Only DIV = 1 rows are copied. Rows of the same key with any other DIV never produce a
        ' placeholder.
        sqlS += "  and  tb1.DIV = 1"


        ' The delete, the select and all inserts share this one Try, so any of them failing ends
        ' in the same wrapped exception.
        Try

            ' The delete runs before the select. If the select or a later insert fails, the table
            ' is left empty or holds only the rows inserted so far.
            db.ExecuteSql(sql0, -1)

            ' The reader stays open while the loop issues one insert per row through
            ' db.ExecuteSql.
            dr = db.ExecuteSql2(sqlS, -1)

            ' With no matching rows the loop is skipped and the method still returns True, leaving
            ' JISYFINP1 empty.
            If dr.HasRows Then
                ' Each source row yields exactly one insert, so JISYFINP1 gets as many rows as the
                ' select returned.
                While dr.Read()

                    Dim sql0i As String

                    ' The column list and the values list are matched only by position: 3 keys
                    ' plus 165 data columns, against 3 key values plus 15 nulls plus 150 zeros.
                    ' Adding or removing an entry on one side without the other shifts every later
                    ' value or makes the insert fail.
                    sql0i = "insert into JISYFINP1("

                    ' Key columns copied unchanged from the JISY08F21D row.
                    sql0i += "  NENDO"
                    sql0i += " ,TCD"
                    sql0i += " ,HCD"

                    ' First data group, J101001 to J101015: 15 columns that receive the nulls
                    ' below.
                    sql0i += " ,J101001"
                    sql0i += " ,J101002"
                    sql0i += " ,J101003"
                    sql0i += " ,J101004"
                    sql0i += " ,J101005"
                    sql0i += " ,J101006"
                    sql0i += " ,J101007"
                    sql0i += " ,J101008"
                    sql0i += " ,J101009"
                    sql0i += " ,J101010"
                    sql0i += " ,J101011"
                    sql0i += " ,J101012"
                    sql0i += " ,J101013"
                    sql0i += " ,J101014"
                    sql0i += " ,J101015"

                    ' Nine groups, J101101 to J101915, follow. Each has a group digit 1 to 9 and
                    ' item numbers 01 to 15, giving 9 × 15 = 135 columns, all set to 0.
                    sql0i += " ,J101101"
                    sql0i += " ,J101102"
                    sql0i += " ,J101103"
                    sql0i += " ,J101104"
                    sql0i += " ,J101105"
                    sql0i += " ,J101106"
                    sql0i += " ,J101107"
                    sql0i += " ,J101108"
                    sql0i += " ,J101109"
                    sql0i += " ,J101110"
                    sql0i += " ,J101111"
                    sql0i += " ,J101112"
                    sql0i += " ,J101113"
                    sql0i += " ,J101114"
                    sql0i += " ,J101115"
                    sql0i += " ,J101201"
                    sql0i += " ,J101202"
                    sql0i += " ,J101203"
                    sql0i += " ,J101204"
                    sql0i += " ,J101205"
                    sql0i += " ,J101206"
                    sql0i += " ,J101207"
                    sql0i += " ,J101208"
                    sql0i += " ,J101209"
                    sql0i += " ,J101210"
                    sql0i += " ,J101211"
                    sql0i += " ,J101212"
                    sql0i += " ,J101213"
                    sql0i += " ,J101214"
                    sql0i += " ,J101215"
                    sql0i += " ,J101301"
                    sql0i += " ,J101302"
                    sql0i += " ,J101303"
                    sql0i += " ,J101304"
                    sql0i += " ,J101305"
                    sql0i += " ,J101306"
                    sql0i += " ,J101307"
                    sql0i += " ,J101308"
                    sql0i += " ,J101309"
                    sql0i += " ,J101310"
                    sql0i += " ,J101311"
                    sql0i += " ,J101312"
                    sql0i += " ,J101313"
                    sql0i += " ,J101314"
                    sql0i += " ,J101315"
                    sql0i += " ,J101401"
                    sql0i += " ,J101402"
                    sql0i += " ,J101403"
                    sql0i += " ,J101404"
                    sql0i += " ,J101405"
                    sql0i += " ,J101406"
                    sql0i += " ,J101407"
                    sql0i += " ,J101408"
                    sql0i += " ,J101409"
                    sql0i += " ,J101410"
                    sql0i += " ,J101411"
                    sql0i += " ,J101412"
                    sql0i += " ,J101413"
                    sql0i += " ,J101414"
                    sql0i += " ,J101415"
                    sql0i += " ,J101501"
                    sql0i += " ,J101502"
                    sql0i += " ,J101503"
                    sql0i += " ,J101504"
                    sql0i += " ,J101505"
                    sql0i += " ,J101506"
                    sql0i += " ,J101507"
                    sql0i += " ,J101508"
                    sql0i += " ,J101509"
                    sql0i += " ,J101510"
                    sql0i += " ,J101511"
                    sql0i += " ,J101512"
                    sql0i += " ,J101513"
                    sql0i += " ,J101514"
                    sql0i += " ,J101515"
                    sql0i += " ,J101601"
                    sql0i += " ,J101602"
                    sql0i += " ,J101603"
                    sql0i += " ,J101604"
                    sql0i += " ,J101605"
                    sql0i += " ,J101606"
                    sql0i += " ,J101607"
                    sql0i += " ,J101608"
                    sql0i += " ,J101609"
                    sql0i += " ,J101610"
                    sql0i += " ,J101611"
                    sql0i += " ,J101612"
                    sql0i += " ,J101613"
                    sql0i += " ,J101614"
                    sql0i += " ,J101615"
                    sql0i += " ,J101701"
                    sql0i += " ,J101702"
                    sql0i += " ,J101703"
                    sql0i += " ,J101704"
                    sql0i += " ,J101705"
                    sql0i += " ,J101706"
                    sql0i += " ,J101707"
                    sql0i += " ,J101708"
                    sql0i += " ,J101709"
                    sql0i += " ,J101710"
                    sql0i += " ,J101711"
                    sql0i += " ,J101712"
                    sql0i += " ,J101713"
                    sql0i += " ,J101714"
                    sql0i += " ,J101715"
                    sql0i += " ,J101801"
                    sql0i += " ,J101802"
                    sql0i += " ,J101803"
                    sql0i += " ,J101804"
                    sql0i += " ,J101805"
                    sql0i += " ,J101806"
                    sql0i += " ,J101807"
                    sql0i += " ,J101808"
                    sql0i += " ,J101809"
                    sql0i += " ,J101810"
                    sql0i += " ,J101811"
                    sql0i += " ,J101812"
                    sql0i += " ,J101813"
                    sql0i += " ,J101814"
                    sql0i += " ,J101815"
                    sql0i += " ,J101901"
                    sql0i += " ,J101902"
                    sql0i += " ,J101903"
                    sql0i += " ,J101904"
                    sql0i += " ,J101905"
                    sql0i += " ,J101906"
                    sql0i += " ,J101907"
                    sql0i += " ,J101908"
                    sql0i += " ,J101909"
                    sql0i += " ,J101910"
                    sql0i += " ,J101911"
                    sql0i += " ,J101912"
                    sql0i += " ,J101913"
                    sql0i += " ,J101914"
                    sql0i += " ,J101915"


                    ' Last group, J116101 to J116115: 15 more zero columns. With the 135 above
                    ' they make up the 150 zero values.
                    sql0i += " ,J116101"
                    sql0i += " ,J116102"
                    sql0i += " ,J116103"
                    sql0i += " ,J116104"
                    sql0i += " ,J116105"
                    sql0i += " ,J116106"
                    sql0i += " ,J116107"
                    sql0i += " ,J116108"
                    sql0i += " ,J116109"
                    sql0i += " ,J116110"
                    sql0i += " ,J116111"
                    sql0i += " ,J116112"
                    sql0i += " ,J116113"
                    sql0i += " ,J116114"
                    sql0i += " ,J116115"

                    ' Closing the column list here makes 168 columns in all, which the values
                    ' below must match one for one.
                    sql0i += ")"
                    sql0i += " values("
                    ' NENDO is written back quoted, as in the select. TCD and HCD go in unquoted
                    ' through ToString.
                    sql0i += " '" + dr("tb1_NENDO") + "'"
                    sql0i += "," + dr("tb1_TCD").ToString()
                    sql0i += "," + dr("tb1_HCD").ToString()


                    ' These 15 nulls line up with J101001 to J101015.
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"


                    ' Zeros start here at J101101. This run has 134 values and the run after the
                    ' blank lines has 16. Because every value is 0, the runs need not follow the
                    ' column groups; only the total of 150 must match.
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"


                    ' The remaining 16 zeros cover J101915 and J116101 to J116115.
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"


                    ' The trailing semicolon ends the single statement sent by db.ExecuteSql.
                    sql0i += ");"


                    ' Runs once per source row. A failure here stops the loop, and the rows
                    ' already inserted stay in JISYFINP1.
                    db.ExecuteSql(sql0i, -1)

                End While
            End If


            ' Reached only when every statement above ran without an exception, including the case
            ' of zero rows.
            rtn = True


        Catch ex As Exception

            ' The method name is put in front of the message so a caller that runs both methods
            ' can tell which one failed. The original exception is kept as the inner exception.
            Throw New Exception("J07023FS1 " & ex.Message, ex)

        Finally
            ' Runs on success and on failure. dr is Nothing when the delete or ExecuteSql2 threw,
            ' hence the check.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        ' In practice only True reaches this line, because the Catch always rethrows.
        Return rtn

    End Function

    ''' <summary>
    ''' Same flow and filter as J07023FS1, but rebuilds JISYFINP2 with columns J201001 to J201915
    ''' and J216101 to J216115. Calling both methods with the same g選択 and unchanged shared values
    ''' puts the same NENDO, TCD and HCD keys in both tables.
    ''' </summary>
    Public Function J07023FS2(g選択 As Integer) As Boolean

        ' Disposed in the Finally block, and Nothing if the delete or the select throws before it
        ' is assigned.
        Dim dr As OdbcDataReader = Nothing
        Dim rtn As Boolean = False


        Dim sql0 As String

        ' Only JISYFINP2 is emptied. JISYFINP1 keeps whatever J07023FS1 last wrote.
        sql0 = "delete from JISYFINP2;"

        Dim sqlS As String = "select "
        sqlS += " tb1.NENDO as tb1_NENDO"
        sqlS += ",tb1.TCD as tb1_TCD"
        sqlS += ",tb1.HCD as tb1_HCD"
        sqlS += " from JISY08F21D as tb1"

        sqlS += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        sqlS += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' Identical to the filter in J07023FS1. A change to the selection rules has to be made in
        ' both methods for the two tables to keep matching keys.
        sqlS += "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & g選択.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & g選択.ToString & "= 1))"
        sqlS += "  and  tb1.HCD between 001 and 299"
        ' As in J07023FS1, the HCD range and DIV = 1 hold in both modes.
        sqlS += "  and  tb1.DIV = 1"


        Try

            ' Runs before the select, so a later failure leaves JISYFINP2 empty or partly filled.
            db.ExecuteSql(sql0, -1)

            dr = db.ExecuteSql2(sqlS, -1)

            ' With no matching rows, JISYFINP2 stays empty and the method still returns True.
            If dr.HasRows Then
                While dr.Read()

                    Dim sql0i As String

                    ' Same positional layout as JISYFINP1: 3 keys and 165 data columns, filled by
                    ' 3 key values, 15 nulls and 150 zeros.
                    sql0i = "insert into JISYFINP2("

                    sql0i += "  NENDO"
                    sql0i += " ,TCD"
                    sql0i += " ,HCD"


                    ' J201001 to J201015 receive the nulls.
                    sql0i += " ,J201001"
                    sql0i += " ,J201002"
                    sql0i += " ,J201003"
                    sql0i += " ,J201004"
                    sql0i += " ,J201005"
                    sql0i += " ,J201006"
                    sql0i += " ,J201007"
                    sql0i += " ,J201008"
                    sql0i += " ,J201009"
                    sql0i += " ,J201010"
                    sql0i += " ,J201011"
                    sql0i += " ,J201012"
                    sql0i += " ,J201013"
                    sql0i += " ,J201014"
                    sql0i += " ,J201015"
                    ' Nine groups, J201101 to J201915: 135 columns, all set to 0.
                    sql0i += " ,J201101"
                    sql0i += " ,J201102"
                    sql0i += " ,J201103"
                    sql0i += " ,J201104"
                    sql0i += " ,J201105"
                    sql0i += " ,J201106"
                    sql0i += " ,J201107"
                    sql0i += " ,J201108"
                    sql0i += " ,J201109"
                    sql0i += " ,J201110"
                    sql0i += " ,J201111"
                    sql0i += " ,J201112"
                    sql0i += " ,J201113"
                    sql0i += " ,J201114"
                    sql0i += " ,J201115"
                    sql0i += " ,J201201"
                    sql0i += " ,J201202"
                    sql0i += " ,J201203"
                    sql0i += " ,J201204"
                    sql0i += " ,J201205"
                    sql0i += " ,J201206"
                    sql0i += " ,J201207"
                    sql0i += " ,J201208"
                    sql0i += " ,J201209"
                    sql0i += " ,J201210"
                    sql0i += " ,J201211"
                    sql0i += " ,J201212"
                    sql0i += " ,J201213"
                    sql0i += " ,J201214"
                    sql0i += " ,J201215"
                    sql0i += " ,J201301"
                    sql0i += " ,J201302"
                    sql0i += " ,J201303"
                    sql0i += " ,J201304"
                    sql0i += " ,J201305"
                    sql0i += " ,J201306"
                    sql0i += " ,J201307"
                    sql0i += " ,J201308"
                    sql0i += " ,J201309"
                    sql0i += " ,J201310"
                    sql0i += " ,J201311"
                    sql0i += " ,J201312"
                    sql0i += " ,J201313"
                    sql0i += " ,J201314"
                    sql0i += " ,J201315"
                    sql0i += " ,J201401"
                    sql0i += " ,J201402"
                    sql0i += " ,J201403"
                    sql0i += " ,J201404"
                    sql0i += " ,J201405"
                    sql0i += " ,J201406"
                    sql0i += " ,J201407"
                    sql0i += " ,J201408"
                    sql0i += " ,J201409"
                    sql0i += " ,J201410"
                    sql0i += " ,J201411"
                    sql0i += " ,J201412"
                    sql0i += " ,J201413"
                    sql0i += " ,J201414"
                    sql0i += " ,J201415"
                    sql0i += " ,J201501"
                    sql0i += " ,J201502"
                    sql0i += " ,J201503"
                    sql0i += " ,J201504"
                    sql0i += " ,J201505"
                    sql0i += " ,J201506"
                    sql0i += " ,J201507"
                    sql0i += " ,J201508"
                    sql0i += " ,J201509"
                    sql0i += " ,J201510"
                    sql0i += " ,J201511"
                    sql0i += " ,J201512"
                    sql0i += " ,J201513"
                    sql0i += " ,J201514"
                    sql0i += " ,J201515"
                    sql0i += " ,J201601"
                    sql0i += " ,J201602"
                    sql0i += " ,J201603"
                    sql0i += " ,J201604"
                    sql0i += " ,J201605"
                    sql0i += " ,J201606"
                    sql0i += " ,J201607"
                    sql0i += " ,J201608"
                    sql0i += " ,J201609"
                    sql0i += " ,J201610"
                    sql0i += " ,J201611"
                    sql0i += " ,J201612"
                    sql0i += " ,J201613"
                    sql0i += " ,J201614"
                    sql0i += " ,J201615"
                    sql0i += " ,J201701"
                    sql0i += " ,J201702"
                    sql0i += " ,J201703"
                    sql0i += " ,J201704"
                    sql0i += " ,J201705"
                    sql0i += " ,J201706"
                    sql0i += " ,J201707"
                    sql0i += " ,J201708"
                    sql0i += " ,J201709"
                    sql0i += " ,J201710"
                    sql0i += " ,J201711"
                    sql0i += " ,J201712"
                    sql0i += " ,J201713"
                    sql0i += " ,J201714"
                    sql0i += " ,J201715"
                    sql0i += " ,J201801"
                    sql0i += " ,J201802"
                    sql0i += " ,J201803"
                    sql0i += " ,J201804"
                    sql0i += " ,J201805"
                    sql0i += " ,J201806"
                    sql0i += " ,J201807"
                    sql0i += " ,J201808"
                    sql0i += " ,J201809"
                    sql0i += " ,J201810"
                    sql0i += " ,J201811"
                    sql0i += " ,J201812"
                    sql0i += " ,J201813"
                    sql0i += " ,J201814"
                    sql0i += " ,J201815"
                    sql0i += " ,J201901"
                    sql0i += " ,J201902"
                    sql0i += " ,J201903"
                    sql0i += " ,J201904"
                    sql0i += " ,J201905"
                    sql0i += " ,J201906"
                    sql0i += " ,J201907"
                    sql0i += " ,J201908"
                    sql0i += " ,J201909"
                    sql0i += " ,J201910"
                    sql0i += " ,J201911"
                    sql0i += " ,J201912"
                    sql0i += " ,J201913"
                    sql0i += " ,J201914"
                    sql0i += " ,J201915"


                    ' J216101 to J216115: the last 15 zero columns.
                    sql0i += " ,J216101"
                    sql0i += " ,J216102"
                    sql0i += " ,J216103"
                    sql0i += " ,J216104"
                    sql0i += " ,J216105"
                    sql0i += " ,J216106"
                    sql0i += " ,J216107"
                    sql0i += " ,J216108"
                    sql0i += " ,J216109"
                    sql0i += " ,J216110"
                    sql0i += " ,J216111"
                    sql0i += " ,J216112"
                    sql0i += " ,J216113"
                    sql0i += " ,J216114"
                    sql0i += " ,J216115"


                    ' 168 columns in all; the values below must match them position by position.
                    sql0i += ")"
                    sql0i += " values("
                    ' Keys copied as in J07023FS1: NENDO quoted, TCD and HCD as bare numbers.
                    sql0i += " '" + dr("tb1_NENDO") + "'"
                    sql0i += "," + dr("tb1_TCD").ToString()
                    sql0i += "," + dr("tb1_HCD").ToString()


                    ' These 15 nulls line up with J201001 to J201015.
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"
                    sql0i += ",null"


                    ' Here the zeros are split into runs of 132 and 18 instead of 134 and 16 as in
                    ' J07023FS1. Only the total of 150 matters for lining up with the columns.
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"


                    ' The final 18 zeros cover J201913 to J201915 and J216101 to J216115.
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"
                    sql0i += ",0"


                    sql0i += ");"


                    ' One insert per source row. If one fails, the loop stops and earlier rows
                    ' remain in JISYFINP2.
                    db.ExecuteSql(sql0i, -1)

                End While
            End If


            ' Set only after the delete, the select and all inserts completed.
            rtn = True


        Catch ex As Exception

            ' The prefix names this method, so the message can be told apart from a J07023FS1
            ' failure. The original exception is kept as the inner exception.
            Throw New Exception("J07023FS2 " & ex.Message, ex)

        Finally
            ' The reader is closed on both paths; the check covers the case where it was never
            ' assigned.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        ' As in J07023FS1, only True arrives here, because errors leave through the rethrow.
        Return rtn

    End Function

End Class
