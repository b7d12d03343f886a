' Rebuilds the work tables JISYFINP1 and JISYFINP2 from the JISY09F21 keys that match the global
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ together with the g選択 argument. Each method
' empties its own table, runs one select over JISY09F21 (with a correlated lookup into 保険者マスタ when
' g選択 is 1) and inserts one row per selected NENDO/TCD/HCD key. In each inserted row the first
' block of 15 value columns is null and the other 150 are zero. The two methods use the same
' select text and differ only in target table, column prefix (J1 versus J2) and error-message
' prefix, so the globals must be set before either is called. Neither method calls the other, and
' each either returns True or throws.
Option Explicit On

Partial Public Class ClsPrtput

       ''' <summary>
       ''' Clears JISYFINP1 and refills it with one row per JISY09F21 key chosen by the globals and
       ''' g選択. g選択 is not a bound parameter: its decimal text is pasted into the SQL and compared
       ''' with the literals 0 and 1. A value of 0 keeps only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1
       ''' keeps every HCD whose 保険者マスタ row has SEL = 1. Any other value, such as 2, makes both
       ''' branches false, so the table ends up empty and the method still returns True.
       ''' </summary>
       Public Function J08021FS1(ByVal g選択 As Integer) As Boolean
           ' Declared outside the Try and set to Nothing so that the Finally block can test it; if
           ' ExecuteSql2 throws before assigning it, Finally sees Nothing and skips Dispose.
           Dim reader As Odbc.OdbcDataReader = Nothing
           ' Starts False, but the only Return follows either the assignment of True or a rethrow
           ' in Catch, so a caller never receives False.
           Dim ret As Boolean = False

           ' The delete has no WHERE clause, so afterwards the table holds only what this call
           ' inserts, and rows for other NENDO or TCD values from earlier calls are removed as
           ' well.
           Dim DelSQLstr As String = "delete from JISYFINP1;"

           ' The three key columns are aliased with a tb1_ prefix because the insert loop reads
           ' them back through .Item by exactly those alias names; renaming an alias means
           ' changing the matching .Item lookup.
           Dim strSQL As String = "select "
           strSQL &= " tb1.NENDO as tb1_NENDO"
           strSQL &= ",tb1.TCD as tb1_TCD"
           strSQL &= ",tb1.HCD as tb1_HCD"
           strSQL &= " from JISY09F21 as tb1"
           ' gﾈﾝﾄﾞ is wrapped in single quotes and compared as text, while the two numeric globals
           ' and g選択 go in unquoted. The subquery looks up SEL by the row's own TCD and HCD; when
           ' no 保険者マスタ row matches, it yields NULL, NULL = 1 is not true, and that HCD is skipped.
           ' The between test and DIV = 1 sit outside the OR group, so they bind both branches.
           ' For example, with g選択 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 250, 250 is below 300 and nothing is
           ' selected. Between is inclusive, so 300 and 887 themselves qualify.
           strSQL &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
               & " and " _
               & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
               & " and " _
               & " (" _
               & "(" _
               & "tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " _
               & " and " _
               & "  " & g選択.ToString() & " = " & "0" _
               & ") or (" _
               & " (select SEL from 保険者マスタ where " _
               & " TCD = tb1.TCD" _
               & "  and " _
               & " HCD = tb1.HCD)" _
               & "  = " & "1" _
               & "  and " _
               & "  " & g選択.ToString() & "= " & "1" _
               & ")" _
               & ")" _
               & "  and " _
               & " tb1.HCD between " & "300" & " and " & "887" _
               & "  and " _
               & " tb1.DIV = " & "1"


           ' The delete, the select and every insert run inside this Try, so a failure in any of
           ' them goes to the Catch below.
           Try

               ' The delete runs before the select, so if the select or a later insert throws,
               ' JISYFINP1 keeps only the rows inserted up to that point; this method issues no
               ' rollback.
               db.ExecuteSql(DelSQLstr, -1)

               ' The reader stays open for the whole loop, while each insert is sent separately
               ' through db.ExecuteSql.
               reader = db.ExecuteSql2(strSQL, -1)

               With reader

                   ' When the select returns nothing, the loop is skipped, the table stays empty
                   ' after the delete, and the method still reaches ret = True.
                   If .HasRows = True Then

                       ' Each selected row produces exactly one insert, and the select has no
                       ' DISTINCT. Two JISY09F21 rows with the same NENDO, TCD and HCD therefore
                       ' lead to two inserts, and whether the second one succeeds depends on the
                       ' keys defined for JISYFINP1.
                       While .Read

                           ' The statement is rebuilt from scratch on every pass because only the
                           ' three key values change between rows; the column list and the
                           ' null/zero tail are the same each time.
                           Dim InsSQLstr As String = "insert into JISYFINP1("

                           ' The column names here must line up position by position with the
                           ' values below. The layout is three keys, then 165 J1 columns: ten
                           ' blocks J1010xx to J1019xx of 15 each, plus J1161xx. Any column added
                           ' here needs a value at the same position.
                           InsSQLstr &= "  NENDO"
                           InsSQLstr &= " ,TCD"
                           InsSQLstr &= " ,HCD"
                           ' J101001 through J101015 form the only block that receives null
                           ' instead of zero.
                           InsSQLstr &= " ,J101001"
                           InsSQLstr &= " ,J101002"
                           InsSQLstr &= " ,J101003"
                           InsSQLstr &= " ,J101004"
                           InsSQLstr &= " ,J101005"
                           InsSQLstr &= " ,J101006"
                           InsSQLstr &= " ,J101007"
                           InsSQLstr &= " ,J101008"
                           InsSQLstr &= " ,J101009"
                           InsSQLstr &= " ,J101010"
                           InsSQLstr &= " ,J101011"
                           InsSQLstr &= " ,J101012"
                           InsSQLstr &= " ,J101013"
                           InsSQLstr &= " ,J101014"
                           InsSQLstr &= " ,J101015"
                           ' From this column onward every column receives 0; this is the first of
                           ' nine blocks of 15, J1011xx through J1019xx.
                           InsSQLstr &= " ,J101101"
                           InsSQLstr &= " ,J101102"
                           InsSQLstr &= " ,J101103"
                           InsSQLstr &= " ,J101104"
                           InsSQLstr &= " ,J101105"
                           InsSQLstr &= " ,J101106"
                           InsSQLstr &= " ,J101107"
                           InsSQLstr &= " ,J101108"
                           InsSQLstr &= " ,J101109"
                           InsSQLstr &= " ,J101110"
                           InsSQLstr &= " ,J101111"
                           InsSQLstr &= " ,J101112"
                           InsSQLstr &= " ,J101113"
                           InsSQLstr &= " ,J101114"
                           InsSQLstr &= " ,J101115"
                           InsSQLstr &= " ,J101201"
                           InsSQLstr &= " ,J101202"
                           InsSQLstr &= " ,J101203"
                           InsSQLstr &= " ,J101204"
                           InsSQLstr &= " ,J101205"
                           InsSQLstr &= " ,J101206"
                           InsSQLstr &= " ,J101207"
                           InsSQLstr &= " ,J101208"
                           InsSQLstr &= " ,J101209"
                           InsSQLstr &= " ,J101210"
                           InsSQLstr &= " ,J101211"
                           InsSQLstr &= " ,J101212"
                           InsSQLstr &= " ,J101213"
                           InsSQLstr &= " ,J101214"
                           InsSQLstr &= " ,J101215"
                           InsSQLstr &= " ,J101301"
                           InsSQLstr &= " ,J101302"
                           InsSQLstr &= " ,J101303"
                           InsSQLstr &= " ,J101304"
                           InsSQLstr &= " ,J101305"
                           InsSQLstr &= " ,J101306"
                           InsSQLstr &= " ,J101307"
                           InsSQLstr &= " ,J101308"
                           InsSQLstr &= " ,J101309"
                           InsSQLstr &= " ,J101310"
                           InsSQLstr &= " ,J101311"
                           InsSQLstr &= " ,J101312"
                           InsSQLstr &= " ,J101313"
                           InsSQLstr &= " ,J101314"
                           InsSQLstr &= " ,J101315"
                           InsSQLstr &= " ,J101401"
                           InsSQLstr &= " ,J101402"
                           InsSQLstr &= " ,J101403"
                           InsSQLstr &= " ,J101404"
                           InsSQLstr &= " ,J101405"
                           InsSQLstr &= " ,J101406"
                           InsSQLstr &= " ,J101407"
                           InsSQLstr &= " ,J101408"
                           InsSQLstr &= " ,J101409"
                           InsSQLstr &= " ,J101410"
                           InsSQLstr &= " ,J101411"
                           InsSQLstr &= " ,J101412"
                           InsSQLstr &= " ,J101413"
                           InsSQLstr &= " ,J101414"
                           InsSQLstr &= " ,J101415"
                           InsSQLstr &= " ,J101501"
                           InsSQLstr &= " ,J101502"
                           InsSQLstr &= " ,J101503"
                           InsSQLstr &= " ,J101504"
                           InsSQLstr &= " ,J101505"
                           InsSQLstr &= " ,J101506"
                           InsSQLstr &= " ,J101507"
                           InsSQLstr &= " ,J101508"
                           InsSQLstr &= " ,J101509"
                           InsSQLstr &= " ,J101510"
                           InsSQLstr &= " ,J101511"
                           InsSQLstr &= " ,J101512"
                           InsSQLstr &= " ,J101513"
                           InsSQLstr &= " ,J101514"
                           InsSQLstr &= " ,J101515"
                           InsSQLstr &= " ,J101601"
                           InsSQLstr &= " ,J101602"
                           InsSQLstr &= " ,J101603"
                           InsSQLstr &= " ,J101604"
                           InsSQLstr &= " ,J101605"
                           InsSQLstr &= " ,J101606"
                           InsSQLstr &= " ,J101607"
                           InsSQLstr &= " ,J101608"
                           InsSQLstr &= " ,J101609"
                           InsSQLstr &= " ,J101610"
                           InsSQLstr &= " ,J101611"
                           InsSQLstr &= " ,J101612"
                           InsSQLstr &= " ,J101613"
                           InsSQLstr &= " ,J101614"
                           InsSQLstr &= " ,J101615"
                           InsSQLstr &= " ,J101701"
                           InsSQLstr &= " ,J101702"
                           InsSQLstr &= " ,J101703"
                           InsSQLstr &= " ,J101704"
                           InsSQLstr &= " ,J101705"
                           InsSQLstr &= " ,J101706"
                           InsSQLstr &= " ,J101707"
                           InsSQLstr &= " ,J101708"
                           InsSQLstr &= " ,J101709"
                           InsSQLstr &= " ,J101710"
                           InsSQLstr &= " ,J101711"
                           InsSQLstr &= " ,J101712"
                           InsSQLstr &= " ,J101713"
                           InsSQLstr &= " ,J101714"
                           InsSQLstr &= " ,J101715"
                           InsSQLstr &= " ,J101801"
                           InsSQLstr &= " ,J101802"
                           InsSQLstr &= " ,J101803"
                           InsSQLstr &= " ,J101804"
                           InsSQLstr &= " ,J101805"
                           InsSQLstr &= " ,J101806"
                           InsSQLstr &= " ,J101807"
                           InsSQLstr &= " ,J101808"
                           InsSQLstr &= " ,J101809"
                           InsSQLstr &= " ,J101810"
                           InsSQLstr &= " ,J101811"
                           InsSQLstr &= " ,J101812"
                           InsSQLstr &= " ,J101813"
                           InsSQLstr &= " ,J101814"
                           InsSQLstr &= " ,J101815"
                           InsSQLstr &= " ,J101901"
                           InsSQLstr &= " ,J101902"
                           InsSQLstr &= " ,J101903"
                           InsSQLstr &= " ,J101904"
                           InsSQLstr &= " ,J101905"
                           InsSQLstr &= " ,J101906"
                           InsSQLstr &= " ,J101907"
                           InsSQLstr &= " ,J101908"
                           InsSQLstr &= " ,J101909"
                           InsSQLstr &= " ,J101910"
                           InsSQLstr &= " ,J101911"
                           InsSQLstr &= " ,J101912"
                           InsSQLstr &= " ,J101913"
                           InsSQLstr &= " ,J101914"
                           InsSQLstr &= " ,J101915"
                           ' The last block, J116101 through J116115, takes the final 15 zeros in
                           ' the values list.
                           InsSQLstr &= " ,J116101"
                           InsSQLstr &= " ,J116102"
                           InsSQLstr &= " ,J116103"
                           InsSQLstr &= " ,J116104"
                           InsSQLstr &= " ,J116105"
                           InsSQLstr &= " ,J116106"
                           InsSQLstr &= " ,J116107"
                           InsSQLstr &= " ,J116108"
                           InsSQLstr &= " ,J116109"
                           InsSQLstr &= " ,J116110"
                           InsSQLstr &= " ,J116111"
                           InsSQLstr &= " ,J116112"
                           InsSQLstr &= " ,J116113"
                           InsSQLstr &= " ,J116114"
                           InsSQLstr &= " ,J116115"
                           ' The column list is closed at 168 names: 3 keys plus 165 J1 columns.
                           InsSQLstr &= ")"

                           ' The values follow in the same order as the column list: three keys
                           ' from the reader, 15 nulls, then 150 zeros.
                           InsSQLstr &= " values("
                           ' NENDO is placed between single quotes as text, the same way the
                           ' select compares gﾈﾝﾄﾞ. TCD and HCD below are written bare through
                           ' ToString, matching their unquoted comparison in the select.
                           InsSQLstr += " '" + .Item("tb1_NENDO") + "'"
                           InsSQLstr &= "," & .Item("tb1_TCD").ToString()
                           InsSQLstr &= "," & .Item("tb1_HCD").ToString()
                           ' The first of 15 nulls, one each for J101001 to J101015. Worked count:
                           ' 165 value columns minus 15 nulls leaves the 150 zeros that follow.
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           ' This first zero goes to J101101, and zeros continue through J116115.
                           ' Each run of 15 zeros after this maps to one column block in list
                           ' order.
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           ' This zero starts the J1012xx block.
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           ' This zero starts the J1013xx block.
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           ' This zero starts the J1014xx block.
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           ' This zero starts the J1015xx block.
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           ' This zero starts the J1016xx block.
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           ' This zero starts the J1017xx block.
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           ' This zero starts the J1018xx block.
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           ' This zero starts the J1019xx block, the last of the J101 blocks.
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           ' This zero starts the final J1161xx block; with the 14 zeros after it,
                           ' the zero count reaches 150.
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           ' The closing parenthesis and semicolon end this row's statement; the
                           ' next pass starts a new string.
                           InsSQLstr &= ");"

                           ' Each row is inserted as soon as it is built. A failure here leaves
                           ' the loop part way through, with earlier rows already in the table.
                           db.ExecuteSql(InsSQLstr, -1)

                       End While

                   End If
               End With
               ' This is reached after the last row is inserted, or straight away when the select
               ' returned no rows.
               ret = True

           Catch ex As Exception
               ' The message is prefixed with the method name and the original exception is kept
               ' as the inner exception, so a caller that needs the ODBC error type must look at
               ' InnerException.
               Throw New Exception("J08021FS1 " & ex.Message, ex)
           Finally
               ' Runs on both the success and the exception path, so the reader is released even
               ' when Catch rethrows.
               If reader IsNot Nothing Then reader.Dispose()
           End Try

           ' Only True can come back here, because every failing path leaves by the Throw in
           ' Catch.
           Return ret
       End Function

       ''' <summary>
       ''' Clears JISYFINP2 and refills it with the same key set J08021FS1 writes into JISYFINP1,
       ''' because the select text is the same and reads the same globals. The behaviour of g選択 is
       ''' unchanged: 0 picks one HCD, 1 picks the SEL = 1 entries of 保険者マスタ, and other values give
       ''' an empty table. Calling both methods with the same g選択 and unchanged globals leaves the
       ''' two tables with matching NENDO/TCD/HCD rows.
       ''' </summary>
       Public Function J08021FS2(ByVal g選択 As Integer) As Boolean
           ' Set to Nothing up front, so the Finally test below only disposes a reader that
           ' ExecuteSql2 actually returned.
           Dim reader As Odbc.OdbcDataReader = Nothing
           ' As in J08021FS1, this value is overwritten with True before the only Return, so False
           ' never reaches the caller.
           Dim ret As Boolean = False

           ' Only JISYFINP2 is emptied here; JISYFINP1 is left as it is, so the two methods can be
           ' called in either order.
           Dim DelSQLstr As String = "delete from JISYFINP2;"

           ' The tb1_ aliases are the names the loop passes to .Item, so the select and the insert
           ' code must change together.
           Dim strSQL As String = "select "
           strSQL &= " tb1.NENDO as tb1_NENDO"
           strSQL &= ",tb1.TCD as tb1_TCD"
           strSQL &= ",tb1.HCD as tb1_HCD"
           strSQL &= " from JISY09F21 as tb1"
           ' The filter logic is explained at the J08021FS1 select. Any edit to this condition
           ' should be made in both places, or the two tables will hold different key sets for the
           ' same inputs.
           strSQL &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " _
               & " and " _
               & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
               & " and " _
               & " (" _
               & "(" _
               & "tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " _
               & " and " _
               & "  " & g選択.ToString() & " = " & "0" _
               & ") or (" _
               & " (select SEL from 保険者マスタ where " _
               & " TCD = tb1.TCD" _
               & "  and " _
               & " HCD = tb1.HCD)" _
               & "  = " & "1" _
               & "  and " _
               & "  " & g選択.ToString() & "= " & "1" _
               & ")" _
               & ")" _
               & "  and " _
               & " tb1.HCD between " & "300" & " and " & "887" _
               & "  and " _
               & " tb1.DIV = " & "1"


           ' Any exception from the delete, the select or an insert reaches the Catch below.
           Try

               ' Because the delete comes first, an exception later in the method leaves JISYFINP2
               ' holding only the rows written before it.
               db.ExecuteSql(DelSQLstr, -1)

               ' The reader is held open while the loop issues its inserts through the same db
               ' object.
               reader = db.ExecuteSql2(strSQL, -1)

               With reader

                   ' An empty result skips the loop entirely, and the method still sets ret =
                   ' True.
                   If .HasRows = True Then

                       ' One insert is issued per row read, and duplicate keys from the select are
                       ' not filtered out here.
                       While .Read

                           ' The statement is rebuilt on each pass; only the three key values
                           ' differ between rows.
                           Dim InsSQLstr As String = "insert into JISYFINP2("

                           ' The 168 names here pair off, in order, with the 168 values below: 3
                           ' keys, then 165 J2 columns in eleven blocks of 15.
                           InsSQLstr &= "  NENDO"
                           InsSQLstr &= " ,TCD"
                           InsSQLstr &= " ,HCD"
                           ' J201001 to J201015 form the block that receives null.
                           InsSQLstr &= " ,J201001"
                           InsSQLstr &= " ,J201002"
                           InsSQLstr &= " ,J201003"
                           InsSQLstr &= " ,J201004"
                           InsSQLstr &= " ,J201005"
                           InsSQLstr &= " ,J201006"
                           InsSQLstr &= " ,J201007"
                           InsSQLstr &= " ,J201008"
                           InsSQLstr &= " ,J201009"
                           InsSQLstr &= " ,J201010"
                           InsSQLstr &= " ,J201011"
                           InsSQLstr &= " ,J201012"
                           InsSQLstr &= " ,J201013"
                           InsSQLstr &= " ,J201014"
                           InsSQLstr &= " ,J201015"
                           ' All columns from J201101 onward receive 0.
                           InsSQLstr &= " ,J201101"
                           InsSQLstr &= " ,J201102"
                           InsSQLstr &= " ,J201103"
                           InsSQLstr &= " ,J201104"
                           InsSQLstr &= " ,J201105"
                           InsSQLstr &= " ,J201106"
                           InsSQLstr &= " ,J201107"
                           InsSQLstr &= " ,J201108"
                           InsSQLstr &= " ,J201109"
                           InsSQLstr &= " ,J201110"
                           InsSQLstr &= " ,J201111"
                           InsSQLstr &= " ,J201112"
                           InsSQLstr &= " ,J201113"
                           InsSQLstr &= " ,J201114"
                           InsSQLstr &= " ,J201115"
                           InsSQLstr &= " ,J201201"
                           InsSQLstr &= " ,J201202"
                           InsSQLstr &= " ,J201203"
                           InsSQLstr &= " ,J201204"
                           InsSQLstr &= " ,J201205"
                           InsSQLstr &= " ,J201206"
                           InsSQLstr &= " ,J201207"
                           InsSQLstr &= " ,J201208"
                           InsSQLstr &= " ,J201209"
                           InsSQLstr &= " ,J201210"
                           InsSQLstr &= " ,J201211"
                           InsSQLstr &= " ,J201212"
                           InsSQLstr &= " ,J201213"
                           InsSQLstr &= " ,J201214"
                           InsSQLstr &= " ,J201215"
                           InsSQLstr &= " ,J201301"
                           InsSQLstr &= " ,J201302"
                           InsSQLstr &= " ,J201303"
                           InsSQLstr &= " ,J201304"
                           InsSQLstr &= " ,J201305"
                           InsSQLstr &= " ,J201306"
                           InsSQLstr &= " ,J201307"
                           InsSQLstr &= " ,J201308"
                           InsSQLstr &= " ,J201309"
                           InsSQLstr &= " ,J201310"
                           InsSQLstr &= " ,J201311"
                           InsSQLstr &= " ,J201312"
                           InsSQLstr &= " ,J201313"
                           InsSQLstr &= " ,J201314"
                           InsSQLstr &= " ,J201315"
                           InsSQLstr &= " ,J201401"
                           InsSQLstr &= " ,J201402"
                           InsSQLstr &= " ,J201403"
                           InsSQLstr &= " ,J201404"
                           InsSQLstr &= " ,J201405"
                           InsSQLstr &= " ,J201406"
                           InsSQLstr &= " ,J201407"
                           InsSQLstr &= " ,J201408"
                           InsSQLstr &= " ,J201409"
                           InsSQLstr &= " ,J201410"
                           InsSQLstr &= " ,J201411"
                           InsSQLstr &= " ,J201412"
                           InsSQLstr &= " ,J201413"
                           InsSQLstr &= " ,J201414"
                           InsSQLstr &= " ,J201415"
                           InsSQLstr &= " ,J201501"
                           InsSQLstr &= " ,J201502"
                           InsSQLstr &= " ,J201503"
                           InsSQLstr &= " ,J201504"
                           InsSQLstr &= " ,J201505"
                           InsSQLstr &= " ,J201506"
                           InsSQLstr &= " ,J201507"
                           InsSQLstr &= " ,J201508"
                           InsSQLstr &= " ,J201509"
                           InsSQLstr &= " ,J201510"
                           InsSQLstr &= " ,J201511"
                           InsSQLstr &= " ,J201512"
                           InsSQLstr &= " ,J201513"
                           InsSQLstr &= " ,J201514"
                           InsSQLstr &= " ,J201515"
                           InsSQLstr &= " ,J201601"
                           InsSQLstr &= " ,J201602"
                           InsSQLstr &= " ,J201603"
                           InsSQLstr &= " ,J201604"
                           InsSQLstr &= " ,J201605"
                           InsSQLstr &= " ,J201606"
                           InsSQLstr &= " ,J201607"
                           InsSQLstr &= " ,J201608"
                           InsSQLstr &= " ,J201609"
                           InsSQLstr &= " ,J201610"
                           InsSQLstr &= " ,J201611"
                           InsSQLstr &= " ,J201612"
                           InsSQLstr &= " ,J201613"
                           InsSQLstr &= " ,J201614"
                           InsSQLstr &= " ,J201615"
                           InsSQLstr &= " ,J201701"
                           InsSQLstr &= " ,J201702"
                           InsSQLstr &= " ,J201703"
                           InsSQLstr &= " ,J201704"
                           InsSQLstr &= " ,J201705"
                           InsSQLstr &= " ,J201706"
                           InsSQLstr &= " ,J201707"
                           InsSQLstr &= " ,J201708"
                           InsSQLstr &= " ,J201709"
                           InsSQLstr &= " ,J201710"
                           InsSQLstr &= " ,J201711"
                           InsSQLstr &= " ,J201712"
                           InsSQLstr &= " ,J201713"
                           InsSQLstr &= " ,J201714"
                           InsSQLstr &= " ,J201715"
                           InsSQLstr &= " ,J201801"
                           InsSQLstr &= " ,J201802"
                           InsSQLstr &= " ,J201803"
                           InsSQLstr &= " ,J201804"
                           InsSQLstr &= " ,J201805"
                           InsSQLstr &= " ,J201806"
                           InsSQLstr &= " ,J201807"
                           InsSQLstr &= " ,J201808"
                           InsSQLstr &= " ,J201809"
                           InsSQLstr &= " ,J201810"
                           InsSQLstr &= " ,J201811"
                           InsSQLstr &= " ,J201812"
                           InsSQLstr &= " ,J201813"
                           InsSQLstr &= " ,J201814"
                           InsSQLstr &= " ,J201815"
                           InsSQLstr &= " ,J201901"
                           InsSQLstr &= " ,J201902"
                           InsSQLstr &= " ,J201903"
                           InsSQLstr &= " ,J201904"
                           InsSQLstr &= " ,J201905"
                           InsSQLstr &= " ,J201906"
                           InsSQLstr &= " ,J201907"
                           InsSQLstr &= " ,J201908"
                           InsSQLstr &= " ,J201909"
                           InsSQLstr &= " ,J201910"
                           InsSQLstr &= " ,J201911"
                           InsSQLstr &= " ,J201912"
                           InsSQLstr &= " ,J201913"
                           InsSQLstr &= " ,J201914"
                           InsSQLstr &= " ,J201915"
                           ' The J2161xx block is last and takes the final 15 zeros.
                           InsSQLstr &= " ,J216101"
                           InsSQLstr &= " ,J216102"
                           InsSQLstr &= " ,J216103"
                           InsSQLstr &= " ,J216104"
                           InsSQLstr &= " ,J216105"
                           InsSQLstr &= " ,J216106"
                           InsSQLstr &= " ,J216107"
                           InsSQLstr &= " ,J216108"
                           InsSQLstr &= " ,J216109"
                           InsSQLstr &= " ,J216110"
                           InsSQLstr &= " ,J216111"
                           InsSQLstr &= " ,J216112"
                           InsSQLstr &= " ,J216113"
                           InsSQLstr &= " ,J216114"
                           InsSQLstr &= " ,J216115"
                           ' The column list closes here, and the values list must have exactly
                           ' one value for each name above.
                           InsSQLstr &= ")"

                           ' Value order: the NENDO text, TCD, HCD, 15 nulls, then 150 zeros.
                           InsSQLstr &= " values("
                           ' NENDO is quoted as text, like gﾈﾝﾄﾞ in the select, while TCD and HCD
                           ' go in unquoted as numbers.
                           InsSQLstr += " '" + .Item("tb1_NENDO") + "'"
                           InsSQLstr &= "," & .Item("tb1_TCD").ToString()
                           InsSQLstr &= "," & .Item("tb1_HCD").ToString()
                           ' The first of the 15 nulls for J201001 to J201015.
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           InsSQLstr &= ",null"
                           ' The zeros begin here with J201101. Every 15 zeros after this fill one
                           ' block, in the order the columns are listed.
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           ' This zero starts the J2014xx block.
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           ' This zero starts the J2017xx block.
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           ' This zero starts the J2161xx block; the 14 zeros after it bring the
                           ' total to 150.
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           InsSQLstr &= ",0"
                           ' This ends the values list and the statement for the current row.
                           InsSQLstr &= ");"

                           ' If an insert fails here, the loop stops, rows already written stay in
                           ' JISYFINP2, and control goes to Catch.
                           db.ExecuteSql(InsSQLstr, -1)

                       End While

                   End If
               End With
               ' This is reached only when every selected row has been inserted, or when none were
               ' selected.
               ret = True

           Catch ex As Exception
               ' The J08021FS2 prefix tells callers which of the two table builds failed, and the
               ' original exception stays available as InnerException.
               Throw New Exception("J08021FS2 " & ex.Message, ex)
           Finally
               ' Releases the reader whether the method finishes normally or leaves through the
               ' rethrow.
               If reader IsNot Nothing Then reader.Dispose()
           End Try

           ' The value returned is always True, since every failure leaves through the Throw
           ' above.
           Return ret
       End Function
   End Class
