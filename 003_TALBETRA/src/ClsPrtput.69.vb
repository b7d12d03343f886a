' Rebuilds the work tables JISYFINP1 and JISYFINP2 from the key rows of JISY08F31 that match the
' year, TCD and insurer selection held in shared fields. Both methods follow the same path. Each
' clears its target table, reads NENDO/TCD/HCD keys with one filtered select, and then inserts one
' row per key. In that row the first fifteen data columns are null and the other 150 are zero. The
' two methods differ only in target table and column prefix (J1 versus J2), so a change to the
' filter or column layout in one usually needs the same change in the other. Each returns True
' when it finishes and reports failure by throwing an exception tagged with its own name.
Imports System.Data.Odbc

Partial Public Class ClsPrtput
    ''' <summary>
    ''' g選択 chooses how insurers are picked: 0 takes only the HCD held in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes
    ''' every HCD whose 保険者マスタ row has SEL = 1. Any other value makes both branches of the filter
    ''' false, so the table is just emptied and the method still returns True.
    ''' </summary>
    Public Function J07031FS1(ByVal g選択 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever handed back a
        ' reader that needs disposing.
        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String
        Dim sql1 As String
        Dim InsSql As String
        ' Stays False until every insert has run. Every exception is rethrown, so in practice the
        ' function either returns True or throws and never returns False.
        Dim retBool As Boolean = False

        J07031FS1 = retBool


        ' Has no where clause, so it removes every row, including rows for other years or TCD
        ' values. After a call the table holds only the keys chosen by this call.
        sql = "delete from JISYFINP1;"

        ' Only the three key columns are read; every data column of the new rows is filled with
        ' constants below, not copied from JISY08F31.
        sql1 = "select "
        sql1 = sql1 & " tb1.NENDO as tb1_NENDO"

        sql1 = sql1 & ",tb1.TCD as tb1_TCD"
        sql1 = sql1 & ",tb1.HCD as tb1_HCD"
        ' Only rows with DIV = 1 and HCD from 1 to 887 qualify; the literal 001 is the number 1,
        ' so leading zeros have no effect.
        sql1 = sql1 & " from JISY08F31 as tb1"
        ' The shared fields and g選択 are spliced in as text: gﾈﾝﾄﾞ is quoted as a string, while
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ go in unquoted. With g選択 = 0 the SQL reads "(tb1.HCD =
        ' <gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ> and 0 = 0) or (... and 0= 1)", so only the first branch can hold and
        ' exactly one HCD is kept. With g選択 = 1 the first branch becomes "1 = 0" and the subquery
        ' decides. A pair with no 保険者マスタ row gives NULL there, which never equals 1, so that row
        ' is dropped; the filter expects at most one master row per TCD/HCD pair.
        sql1 = sql1 & "  where " &
                      "tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
                      " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
                      "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & g選択.ToString & " = 0) " _
                      & "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " _
                      & " and   " & g選択.ToString & "= 1" _
                      & ")" _
                      & ")" _
                      & "  and  tb1.HCD between 001 and 887" _
                      & "  and  tb1.DIV = 1"

        Try

            ' The delete runs before the select. If the select or any insert throws, the deleted
            ' rows are not restored by this method. The same -1 second argument is passed to every
            ' db call here.
            db.ExecuteSql(sql, -1)

            ' The reader stays open for the whole loop while each insert runs through
            ' db.ExecuteSql.
            myReader = db.ExecuteSql2(sql1, -1)

            ' When no key row matches, the loop is skipped, the table stays empty from the delete,
            ' and the method still returns True.
            If myReader.HasRows = True Then

                ' One insert statement is built and executed per key row, so the row count of
                ' JISYFINP1 equals the number of rows the select returned.
                Do While myReader.Read()


                    ' The column list is rebuilt from scratch on every pass even though it never
                    ' changes; only the three key values differ between rows.
                    InsSql = "insert into JISYFINP1("


                    ' Key columns come first and take the reader's NENDO, TCD and HCD values in
                    ' this order.
                    InsSql = InsSql & "  NENDO"

                    InsSql = InsSql & " ,TCD"
                    InsSql = InsSql & " ,HCD"
                    ' J101001 to J101015 form the only block that receives null; every later
                    ' column is set to 0.
                    InsSql = InsSql & " ,J101001"
                    InsSql = InsSql & " ,J101002"
                    InsSql = InsSql & " ,J101003"
                    InsSql = InsSql & " ,J101004"
                    InsSql = InsSql & " ,J101005"
                    InsSql = InsSql & " ,J101006"
                    InsSql = InsSql & " ,J101007"
                    InsSql = InsSql & " ,J101008"
                    InsSql = InsSql & " ,J101009"
                    InsSql = InsSql & " ,J101010"
                    InsSql = InsSql & " ,J101011"
                    InsSql = InsSql & " ,J101012"
                    InsSql = InsSql & " ,J101013"
                    InsSql = InsSql & " ,J101014"
                    InsSql = InsSql & " ,J101015"
                    ' From here through J116115 there are ten blocks of fifteen columns, J1011xx
                    ' to J1019xx and then J1161xx. That makes 150 columns, each paired in order
                    ' with one ",0" in the values list.
                    InsSql = InsSql & " ,J101101"
                    InsSql = InsSql & " ,J101102"
                    InsSql = InsSql & " ,J101103"
                    InsSql = InsSql & " ,J101104"
                    InsSql = InsSql & " ,J101105"
                    InsSql = InsSql & " ,J101106"
                    InsSql = InsSql & " ,J101107"
                    InsSql = InsSql & " ,J101108"
                    InsSql = InsSql & " ,J101109"
                    InsSql = InsSql & " ,J101110"
                    InsSql = InsSql & " ,J101111"
                    InsSql = InsSql & " ,J101112"
                    InsSql = InsSql & " ,J101113"
                    InsSql = InsSql & " ,J101114"
                    InsSql = InsSql & " ,J101115"
                    InsSql = InsSql & " ,J101201"
                    InsSql = InsSql & " ,J101202"
                    InsSql = InsSql & " ,J101203"
                    InsSql = InsSql & " ,J101204"
                    InsSql = InsSql & " ,J101205"
                    InsSql = InsSql & " ,J101206"
                    InsSql = InsSql & " ,J101207"
                    InsSql = InsSql & " ,J101208"
                    InsSql = InsSql & " ,J101209"
                    InsSql = InsSql & " ,J101210"
                    InsSql = InsSql & " ,J101211"
                    InsSql = InsSql & " ,J101212"
                    InsSql = InsSql & " ,J101213"
                    InsSql = InsSql & " ,J101214"
                    InsSql = InsSql & " ,J101215"
                    InsSql = InsSql & " ,J101301"
                    InsSql = InsSql & " ,J101302"
                    InsSql = InsSql & " ,J101303"
                    InsSql = InsSql & " ,J101304"
                    InsSql = InsSql & " ,J101305"
                    InsSql = InsSql & " ,J101306"
                    InsSql = InsSql & " ,J101307"
                    InsSql = InsSql & " ,J101308"
                    InsSql = InsSql & " ,J101309"
                    InsSql = InsSql & " ,J101310"
                    InsSql = InsSql & " ,J101311"
                    InsSql = InsSql & " ,J101312"
                    InsSql = InsSql & " ,J101313"
                    InsSql = InsSql & " ,J101314"
                    InsSql = InsSql & " ,J101315"
                    InsSql = InsSql & " ,J101401"
                    InsSql = InsSql & " ,J101402"
                    InsSql = InsSql & " ,J101403"
                    InsSql = InsSql & " ,J101404"
                    InsSql = InsSql & " ,J101405"
                    InsSql = InsSql & " ,J101406"
                    InsSql = InsSql & " ,J101407"
                    InsSql = InsSql & " ,J101408"
                    InsSql = InsSql & " ,J101409"
                    InsSql = InsSql & " ,J101410"
                    InsSql = InsSql & " ,J101411"
                    InsSql = InsSql & " ,J101412"
                    InsSql = InsSql & " ,J101413"
                    InsSql = InsSql & " ,J101414"
                    InsSql = InsSql & " ,J101415"
                    InsSql = InsSql & " ,J101501"
                    InsSql = InsSql & " ,J101502"
                    InsSql = InsSql & " ,J101503"
                    InsSql = InsSql & " ,J101504"
                    InsSql = InsSql & " ,J101505"
                    InsSql = InsSql & " ,J101506"
                    InsSql = InsSql & " ,J101507"
                    InsSql = InsSql & " ,J101508"
                    InsSql = InsSql & " ,J101509"
                    InsSql = InsSql & " ,J101510"
                    InsSql = InsSql & " ,J101511"
                    InsSql = InsSql & " ,J101512"
                    InsSql = InsSql & " ,J101513"
                    InsSql = InsSql & " ,J101514"
                    InsSql = InsSql & " ,J101515"
                    InsSql = InsSql & " ,J101601"
                    InsSql = InsSql & " ,J101602"
                    InsSql = InsSql & " ,J101603"
                    InsSql = InsSql & " ,J101604"
                    InsSql = InsSql & " ,J101605"
                    InsSql = InsSql & " ,J101606"
                    InsSql = InsSql & " ,J101607"
                    InsSql = InsSql & " ,J101608"
                    InsSql = InsSql & " ,J101609"
                    InsSql = InsSql & " ,J101610"
                    InsSql = InsSql & " ,J101611"
                    InsSql = InsSql & " ,J101612"
                    InsSql = InsSql & " ,J101613"
                    InsSql = InsSql & " ,J101614"
                    InsSql = InsSql & " ,J101615"
                    InsSql = InsSql & " ,J101701"
                    InsSql = InsSql & " ,J101702"
                    InsSql = InsSql & " ,J101703"
                    InsSql = InsSql & " ,J101704"
                    InsSql = InsSql & " ,J101705"
                    InsSql = InsSql & " ,J101706"
                    InsSql = InsSql & " ,J101707"
                    InsSql = InsSql & " ,J101708"
                    InsSql = InsSql & " ,J101709"
                    InsSql = InsSql & " ,J101710"
                    InsSql = InsSql & " ,J101711"
                    InsSql = InsSql & " ,J101712"
                    InsSql = InsSql & " ,J101713"
                    InsSql = InsSql & " ,J101714"
                    InsSql = InsSql & " ,J101715"
                    InsSql = InsSql & " ,J101801"
                    InsSql = InsSql & " ,J101802"
                    InsSql = InsSql & " ,J101803"
                    InsSql = InsSql & " ,J101804"
                    InsSql = InsSql & " ,J101805"
                    InsSql = InsSql & " ,J101806"
                    InsSql = InsSql & " ,J101807"
                    InsSql = InsSql & " ,J101808"
                    InsSql = InsSql & " ,J101809"
                    InsSql = InsSql & " ,J101810"
                    InsSql = InsSql & " ,J101811"
                    InsSql = InsSql & " ,J101812"
                    InsSql = InsSql & " ,J101813"
                    InsSql = InsSql & " ,J101814"
                    InsSql = InsSql & " ,J101815"
                    InsSql = InsSql & " ,J101901"
                    InsSql = InsSql & " ,J101902"
                    InsSql = InsSql & " ,J101903"
                    InsSql = InsSql & " ,J101904"
                    InsSql = InsSql & " ,J101905"
                    InsSql = InsSql & " ,J101906"
                    InsSql = InsSql & " ,J101907"
                    InsSql = InsSql & " ,J101908"
                    InsSql = InsSql & " ,J101909"
                    InsSql = InsSql & " ,J101910"
                    InsSql = InsSql & " ,J101911"
                    InsSql = InsSql & " ,J101912"
                    InsSql = InsSql & " ,J101913"
                    InsSql = InsSql & " ,J101914"
                    InsSql = InsSql & " ,J101915"
                    ' The J1161xx block breaks the J101 numbering but is the last block, so it
                    ' pairs with the final group of fifteen zeros.
                    InsSql = InsSql & " ,J116101"
                    InsSql = InsSql & " ,J116102"
                    InsSql = InsSql & " ,J116103"
                    InsSql = InsSql & " ,J116104"
                    InsSql = InsSql & " ,J116105"
                    InsSql = InsSql & " ,J116106"
                    InsSql = InsSql & " ,J116107"
                    InsSql = InsSql & " ,J116108"
                    InsSql = InsSql & " ,J116109"
                    InsSql = InsSql & " ,J116110"
                    InsSql = InsSql & " ,J116111"
                    InsSql = InsSql & " ,J116112"
                    InsSql = InsSql & " ,J116113"
                    InsSql = InsSql & " ,J116114"
                    InsSql = InsSql & " ,J116115"

                    ' The column list now holds 3 keys plus 165 data columns, 168 in all. The
                    ' values list below must give 168 values in the same order, or the insert
                    ' fails or shifts data into the wrong columns.
                    InsSql = InsSql & ")"
                    InsSql = InsSql & " values("

                    ' NENDO is written as a quoted literal and TCD and HCD as bare numbers,
                    ' matching how the select compared them. The where clause pins NENDO and TCD
                    ' by equality and bounds HCD with between, so none of the three can be null
                    ' here.
                    InsSql += " '" + myReader("tb1_NENDO") + "'"
                    InsSql += "," & myReader("tb1_TCD").ToString
                    InsSql += "," & myReader("tb1_HCD").ToString

                    ' These fifteen nulls pair one for one with J101001 to J101015.
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"

                    ' First zero group, paired with J101101 to J101115. Each following
                    ' blank-separated group of fifteen zeros maps to the next column block in the
                    ' same order as the column list.
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    ' Last zero group, paired with J116101 to J116115. Adding or removing a column
                    ' above needs a matching change in this count.
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    ' Closes the values list; at this point it holds 3 keys + 15 nulls + 150 zeros
                    ' = 168 entries.
                    InsSql = InsSql & ");"


                    ' Each row is written as soon as it is built. If one insert fails, rows
                    ' inserted before it stay in the table and the loop stops at the rethrow.
                    db.ExecuteSql(InsSql, -1)
                Loop

            End If

            ' Reached only after every insert has succeeded, including the case where the select
            ' found no rows.
            retBool = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception, so callers can tell FS1 from FS2 failures and still see the ODBC
            ' error.
            Throw New Exception("J07031FS1 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure. The reader is Nothing when the delete or ExecuteSql2
            ' threw before it was assigned.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' Because the catch always rethrows, this return is only reached with retBool set to True.
        Return retBool
    End Function
    ''' <summary>
    ''' Does the same work as J07031FS1 with the same filter and g選択 meaning, but fills JISYFINP2
    ''' with J2-prefixed columns. Called with the same g選択 and unchanged shared fields, both tables
    ''' receive the same set of NENDO/TCD/HCD keys.
    ''' </summary>
    Public Function J07031FS2(ByVal g選択 As Integer) As Boolean
        Dim myReader As OdbcDataReader = Nothing
        Dim sql As String
        Dim sql1 As String
        Dim InsSql As String
        ' As in FS1, this holds False only until the loop finishes; failures are reported by the
        ' rethrown exception, not by a False result.
        Dim retBool As Boolean = False

        J07031FS2 = retBool


        ' Empties all of JISYFINP2, whatever the year or TCD, so the table reflects only this
        ' call's keys afterward.
        sql = "delete from JISYFINP2;"

        sql1 = "select "
        sql1 = sql1 & " tb1.NENDO as tb1_NENDO"

        sql1 = sql1 & ",tb1.TCD as tb1_TCD"
        sql1 = sql1 & ",tb1.HCD as tb1_HCD"
        sql1 = sql1 & " from JISY08F31 as tb1"
        ' This filter text is identical to the one in J07031FS1, so the two must be changed
        ' together if both tables are to keep the same key set.
        sql1 = sql1 & "  where " &
                      "tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " &
                      " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
                      "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & g選択.ToString & " = 0) " _
                      & "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " _
                      & " and   " & g選択.ToString & "= 1" _
                      & ")" _
                      & ")" _
                      & "  and  tb1.HCD between 001 and 887" _
                      & "  and  tb1.DIV = 1"

        Try

            ' Runs before the select. A later failure leaves JISYFINP2 emptied or partly refilled,
            ' because this method does not restore deleted rows.
            db.ExecuteSql(sql, -1)

            ' The reader stays open across the inserts below, which run through db.ExecuteSql
            ' while it is being read.
            myReader = db.ExecuteSql2(sql1, -1)

            ' No matching keys leaves JISYFINP2 empty, and the method still returns True.
            If myReader.HasRows = True Then

                Do While myReader.Read()


                    ' One insert per key row; the statement text differs from FS1 only in table
                    ' name and column prefix.
                    InsSql = "insert into JISYFINP2("


                    InsSql = InsSql & "  NENDO"

                    InsSql = InsSql & " ,TCD"
                    InsSql = InsSql & " ,HCD"
                    ' J201001 to J201015 form the only block that is inserted as null.
                    InsSql = InsSql & " ,J201001"
                    InsSql = InsSql & " ,J201002"
                    InsSql = InsSql & " ,J201003"
                    InsSql = InsSql & " ,J201004"
                    InsSql = InsSql & " ,J201005"
                    InsSql = InsSql & " ,J201006"
                    InsSql = InsSql & " ,J201007"
                    InsSql = InsSql & " ,J201008"
                    InsSql = InsSql & " ,J201009"
                    InsSql = InsSql & " ,J201010"
                    InsSql = InsSql & " ,J201011"
                    InsSql = InsSql & " ,J201012"
                    InsSql = InsSql & " ,J201013"
                    InsSql = InsSql & " ,J201014"
                    InsSql = InsSql & " ,J201015"
                    ' J201101 through J216115 make ten blocks of fifteen columns, 150 in all, each
                    ' set to 0 by the values list below.
                    InsSql = InsSql & " ,J201101"
                    InsSql = InsSql & " ,J201102"
                    InsSql = InsSql & " ,J201103"
                    InsSql = InsSql & " ,J201104"
                    InsSql = InsSql & " ,J201105"
                    InsSql = InsSql & " ,J201106"
                    InsSql = InsSql & " ,J201107"
                    InsSql = InsSql & " ,J201108"
                    InsSql = InsSql & " ,J201109"
                    InsSql = InsSql & " ,J201110"
                    InsSql = InsSql & " ,J201111"
                    InsSql = InsSql & " ,J201112"
                    InsSql = InsSql & " ,J201113"
                    InsSql = InsSql & " ,J201114"
                    InsSql = InsSql & " ,J201115"
                    InsSql = InsSql & " ,J201201"
                    InsSql = InsSql & " ,J201202"
                    InsSql = InsSql & " ,J201203"
                    InsSql = InsSql & " ,J201204"
                    InsSql = InsSql & " ,J201205"
                    InsSql = InsSql & " ,J201206"
                    InsSql = InsSql & " ,J201207"
                    InsSql = InsSql & " ,J201208"
                    InsSql = InsSql & " ,J201209"
                    InsSql = InsSql & " ,J201210"
                    InsSql = InsSql & " ,J201211"
                    InsSql = InsSql & " ,J201212"
                    InsSql = InsSql & " ,J201213"
                    InsSql = InsSql & " ,J201214"
                    InsSql = InsSql & " ,J201215"
                    InsSql = InsSql & " ,J201301"
                    InsSql = InsSql & " ,J201302"
                    InsSql = InsSql & " ,J201303"
                    InsSql = InsSql & " ,J201304"
                    InsSql = InsSql & " ,J201305"
                    InsSql = InsSql & " ,J201306"
                    InsSql = InsSql & " ,J201307"
                    InsSql = InsSql & " ,J201308"
                    InsSql = InsSql & " ,J201309"
                    InsSql = InsSql & " ,J201310"
                    InsSql = InsSql & " ,J201311"
                    InsSql = InsSql & " ,J201312"
                    InsSql = InsSql & " ,J201313"
                    InsSql = InsSql & " ,J201314"
                    InsSql = InsSql & " ,J201315"
                    InsSql = InsSql & " ,J201401"
                    InsSql = InsSql & " ,J201402"
                    InsSql = InsSql & " ,J201403"
                    InsSql = InsSql & " ,J201404"
                    InsSql = InsSql & " ,J201405"
                    InsSql = InsSql & " ,J201406"
                    InsSql = InsSql & " ,J201407"
                    InsSql = InsSql & " ,J201408"
                    InsSql = InsSql & " ,J201409"
                    InsSql = InsSql & " ,J201410"
                    InsSql = InsSql & " ,J201411"
                    InsSql = InsSql & " ,J201412"
                    InsSql = InsSql & " ,J201413"
                    InsSql = InsSql & " ,J201414"
                    InsSql = InsSql & " ,J201415"
                    InsSql = InsSql & " ,J201501"
                    InsSql = InsSql & " ,J201502"
                    InsSql = InsSql & " ,J201503"
                    InsSql = InsSql & " ,J201504"
                    InsSql = InsSql & " ,J201505"
                    InsSql = InsSql & " ,J201506"
                    InsSql = InsSql & " ,J201507"
                    InsSql = InsSql & " ,J201508"
                    InsSql = InsSql & " ,J201509"
                    InsSql = InsSql & " ,J201510"
                    InsSql = InsSql & " ,J201511"
                    InsSql = InsSql & " ,J201512"
                    InsSql = InsSql & " ,J201513"
                    InsSql = InsSql & " ,J201514"
                    InsSql = InsSql & " ,J201515"
                    InsSql = InsSql & " ,J201601"
                    InsSql = InsSql & " ,J201602"
                    InsSql = InsSql & " ,J201603"
                    InsSql = InsSql & " ,J201604"
                    InsSql = InsSql & " ,J201605"
                    InsSql = InsSql & " ,J201606"
                    InsSql = InsSql & " ,J201607"
                    InsSql = InsSql & " ,J201608"
                    InsSql = InsSql & " ,J201609"
                    InsSql = InsSql & " ,J201610"
                    InsSql = InsSql & " ,J201611"
                    InsSql = InsSql & " ,J201612"
                    InsSql = InsSql & " ,J201613"
                    InsSql = InsSql & " ,J201614"
                    InsSql = InsSql & " ,J201615"
                    InsSql = InsSql & " ,J201701"
                    InsSql = InsSql & " ,J201702"
                    InsSql = InsSql & " ,J201703"
                    InsSql = InsSql & " ,J201704"
                    InsSql = InsSql & " ,J201705"
                    InsSql = InsSql & " ,J201706"
                    InsSql = InsSql & " ,J201707"
                    InsSql = InsSql & " ,J201708"
                    InsSql = InsSql & " ,J201709"
                    InsSql = InsSql & " ,J201710"
                    InsSql = InsSql & " ,J201711"
                    InsSql = InsSql & " ,J201712"
                    InsSql = InsSql & " ,J201713"
                    InsSql = InsSql & " ,J201714"
                    InsSql = InsSql & " ,J201715"
                    InsSql = InsSql & " ,J201801"
                    InsSql = InsSql & " ,J201802"
                    InsSql = InsSql & " ,J201803"
                    InsSql = InsSql & " ,J201804"
                    InsSql = InsSql & " ,J201805"
                    InsSql = InsSql & " ,J201806"
                    InsSql = InsSql & " ,J201807"
                    InsSql = InsSql & " ,J201808"
                    InsSql = InsSql & " ,J201809"
                    InsSql = InsSql & " ,J201810"
                    InsSql = InsSql & " ,J201811"
                    InsSql = InsSql & " ,J201812"
                    InsSql = InsSql & " ,J201813"
                    InsSql = InsSql & " ,J201814"
                    InsSql = InsSql & " ,J201815"
                    InsSql = InsSql & " ,J201901"
                    InsSql = InsSql & " ,J201902"
                    InsSql = InsSql & " ,J201903"
                    InsSql = InsSql & " ,J201904"
                    InsSql = InsSql & " ,J201905"
                    InsSql = InsSql & " ,J201906"
                    InsSql = InsSql & " ,J201907"
                    InsSql = InsSql & " ,J201908"
                    InsSql = InsSql & " ,J201909"
                    InsSql = InsSql & " ,J201910"
                    InsSql = InsSql & " ,J201911"
                    InsSql = InsSql & " ,J201912"
                    InsSql = InsSql & " ,J201913"
                    InsSql = InsSql & " ,J201914"
                    InsSql = InsSql & " ,J201915"
                    ' J2161xx is the last column block and pairs with the final zero group.
                    InsSql = InsSql & " ,J216101"
                    InsSql = InsSql & " ,J216102"
                    InsSql = InsSql & " ,J216103"
                    InsSql = InsSql & " ,J216104"
                    InsSql = InsSql & " ,J216105"
                    InsSql = InsSql & " ,J216106"
                    InsSql = InsSql & " ,J216107"
                    InsSql = InsSql & " ,J216108"
                    InsSql = InsSql & " ,J216109"
                    InsSql = InsSql & " ,J216110"
                    InsSql = InsSql & " ,J216111"
                    InsSql = InsSql & " ,J216112"
                    InsSql = InsSql & " ,J216113"
                    InsSql = InsSql & " ,J216114"
                    InsSql = InsSql & " ,J216115"

                    ' The column list holds 168 names, 3 keys and 165 data columns, and the values
                    ' below must match them one for one.
                    InsSql = InsSql & ")"
                    InsSql = InsSql & " values("

                    ' The where clause guarantees these three keys are non-null. NENDO is quoted
                    ' and TCD and HCD are bare numbers, the same form the select compared them in.
                    InsSql += " '" + myReader("tb1_NENDO") + "'"
                    InsSql += "," & myReader("tb1_TCD").ToString
                    InsSql += "," & myReader("tb1_HCD").ToString

                    ' Fifteen nulls, paired with J201001 to J201015.
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"
                    InsSql += ",null"

                    ' First of ten groups of fifteen zeros, paired in order with J2011xx through
                    ' J2019xx and then J2161xx.
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    ' Final zero group, paired with J216101 to J216115. Any column added or
                    ' removed above needs a matching change in this count.
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"
                    InsSql += ",0"

                    InsSql = InsSql & ");"


                    ' Executed per row as it is built; an error here stops the loop and keeps the
                    ' rows already inserted.
                    db.ExecuteSql(InsSql, -1)
                Loop

            End If

            retBool = True

        Catch ex As Exception
            ' Tags the error with this method's name and keeps the original exception as the inner
            ' exception.
            Throw New Exception("J07031FS2 " & ex.Message, ex)
        Finally
            ' Disposes the reader on every exit path. It is skipped only when the reader was never
            ' assigned because the delete or ExecuteSql2 threw first.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        ' Only reached with retBool set to True, because every failure leaves through the rethrow
        ' above.
        Return retBool
    End Function
End Class
